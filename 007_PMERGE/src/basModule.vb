Option Strict Off
Option Explicit On

Module basModule

    '==============================================================================
    '====== Never put any variable here unless u want to manage pb of scope ...  =
    '==============================================================================
    '-------------------------------------------------
    Public Const Version As String = "1.4"
    Public Const Level As String = "March 23, 2011"
    ''' <summary>
    ''' Evaluated when the module is first used, giving a range from 2001 to the current year.
    ''' </summary>
    Public CopyRightDate As String = "2001-" & Now.Year
    ''' <summary>
    ''' Parts are joined with CR LF pairs so each shows on its own line when displayed.
    ''' </summary>
    Public PRIVARAAdress As String = "Example Software Ltd." & Chr(13) & Chr(10) & "100 Main Street" & Chr(13) & Chr(10) & _
                                 "Springfield, ST 00000 USA " & Chr(13) & Chr(10) & "Fax:(555) 010-0100" & Chr(13) & Chr(10) & _
                                 "Telephone: (555) 010-0200" & Chr(13) & Chr(10) & "E-mail: support@company.example"
    ''' <summary>
    ''' Same CR LF joining, giving three display lines.
    ''' </summary>
    Public GUIDescription As String = "Graphical User Interface" & Chr(13) & Chr(10) & "For updates and more information, please visit:" & Chr(13) & Chr(10) & "http://www.company.example"
    '-------------------------------------------------

End Module
