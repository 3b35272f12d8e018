Option Strict Off
Option Explicit On



Module basModule

    Public Const Version As String = "1.4"
    Public Const Level As String = "March 23, 2011"
    ''' <summary>
    ''' Worked out once when the module starts, ending in the current year.
    ''' </summary>
    Public CopyRightDate As String = "2001-" & CStr(Now.Year)
    Public PRIVARAAdress As String = "Sample Consulting Ltd." & vbCrLf & "1 Main Street" & vbCrLf & "Springfield, ST 00000 " & vbCrLf & "Fax:(555) 555-0100" & vbCrLf & "Telephone: (555) 555-0101" & vbCrLf & "E-mail: support@vendor.example"
    Public GUIDescription As String = "Graphical User Interface" & vbCrLf & "For updates and more information, please visit:" & vbCrLf & "http://www.vendor.example"

End Module
