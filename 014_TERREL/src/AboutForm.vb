''' <summary>
''' The About box of every program: its name, basModule's version and release level, and the contacts.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "About " & Utils.AppName()
        AboutText.Text = Utils.AppName() & " " & GUIDescription & vbCrLf & vbCrLf & _
            "Version " & Version & ", Level " & Level & vbCrLf & _
            "Copyright " & CopyRightDate & vbCrLf & vbCrLf & PRIVARAAdress
    End Sub

End Class
