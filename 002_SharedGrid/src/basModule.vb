Module basModule
    Public Const Version As String = "1.6"
    Public Const Level As String = "March 23, 2011"
    ''' <summary>
    ''' Evaluated once when the module's fields initialize, using the clock's year at that moment.
    ''' </summary>
    Public CopyRightDate As String = "2001-" & Now.Year
    Public PRIVARAAdress As String = "Sample Engineering Co." & vbNewLine & _
    "100 Main street" & vbNewLine & _
    "Springfield, ST 00000 USA " & vbNewLine & _
    "Fax:(555) 555-0101" & vbNewLine & _
    "Telephone: (555) 555-0100" & vbNewLine & _
     "E-mail: support@company.example"

    Public GUIDescription As String = "Graphical User Interface" & vbNewLine & _
            "For updates and more information, please visit:" & vbNewLine & _
            "http://www.company.example"

End Module
