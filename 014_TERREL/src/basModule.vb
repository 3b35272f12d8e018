Option Explicit On
Option Strict On

Module basModule

    '************************************************************
    ' Purpose: This module contains all global variables
    '************************************************************


    'Important!!! Update the Version variable for each release
    Public Const Version As String = "1.9"
    ''' <summary>
    ''' Level is release-date text kept separate from Version; both must be edited by hand for each
    ''' release.
    ''' </summary>
    Public Const Level As String = "April 1, 2011"
    ''' <summary>
    ''' Computed once, when the module is first used. A run in 2024 gives "2001-2024".
    ''' </summary>
    Public CopyRightDate As String = "2001-" & CStr(Now.Year) 'This variable shows current year and does it automatically


    'Spreadsheet name GUI is reading from
    Public MSHEET As Integer

    'TERREL info
    Public PRIVARAAdress As String = "Sample Consulting Inc." & vbCrLf & _
                                    "100 Main street" & vbCrLf & _
                                    "Springfield, ST 00000 USA " & vbCrLf & _
                                    "Fax:(555) 555-0100" & vbCrLf & _
                                    "Telephone: (555) 555-0101" & vbCrLf & _
                                    "E-mail: support@company.example"

    Public GUIDescription As String = "Graphical User Interface" & vbCrLf & _
        "For updates and more information, please visit:" & vbCrLf & _
        "http://www.company.example"

End Module
