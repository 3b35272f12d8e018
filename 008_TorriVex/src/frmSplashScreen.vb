''' <summary>
''' Splash form that, on first launch, waits three seconds, then opens the main form and closes,
''' unless a click on the picture has already done so.
''' </summary>
Public Class frmSplashScreen

    Private bClick As Boolean

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        bClick = False

        lblVersion.Text = "v1.8"
        lblLevel.Text = "October 27, 2010"

    End Sub

    ' The wait runs once the splash is on screen: a form appears only after its Load has returned.
    Private Sub frmSplashScreen_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' When shown again after the main form is up, the form stays until it is clicked.
        If Not bLoaded Then
            WAIT(3000)
            ' A click handled inside WAIT's DoEvents loop has already opened the main form and
            ' closed this one.
            If Not bClick Then
                Call frmMain.Show()
                Call Me.Close()
            End If
        End If

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        bClick = True
        If Not bLoaded Then Call frmMain.Show()
        Call Me.Close()

    End Sub

    Private Sub lblWebLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebLink.LinkClicked

        Call System.Diagnostics.Process.Start(Me.lblWebLink.Text)

    End Sub

End Class
