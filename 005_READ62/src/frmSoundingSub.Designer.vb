<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoundingSub
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoundingSub))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.AltSoundingFileFormat = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.AltSoundingFileBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PressureLevelBox = New System.Windows.Forms.TextBox
        Me.HeightBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ExtrapolateToSurfaceNo = New System.Windows.Forms.RadioButton
        Me.ExtrapolateToSurfaceYes = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ExtrapolateToTopPressureNo = New System.Windows.Forms.RadioButton
        Me.ExtrapolateToTopPressureYes = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ErrorChecker = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AltSoundingFileFormat)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.BrowseButton)
        Me.GroupBox1.Controls.Add(Me.AltSoundingFileBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(623, 93)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Substitution"
        '
        'AltSoundingFileFormat
        '
        Me.AltSoundingFileFormat.FormattingEnabled = True
        Me.AltSoundingFileFormat.Items.AddRange(New Object() {"No substitue sounding data are used", "Delimiter between data in a sounding level is a slash (/)  and wind spee" & _
                    "d and direction are written as integers", "Delimiter between data in a sounding level is a comma (,) and all data are writte" & _
                    "n as reals (more significant digits)"})
        Me.AltSoundingFileFormat.Location = New System.Drawing.Point(146, 59)
        Me.AltSoundingFileFormat.Name = "AltSoundingFileFormat"
        Me.AltSoundingFileFormat.Size = New System.Drawing.Size(360, 21)
        Me.AltSoundingFileFormat.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Type of sounding data file:"
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(533, 19)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 26
        Me.BrowseButton.Text = "Browse"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'AltSoundingFileBox
        '
        Me.AltSoundingFileBox.Location = New System.Drawing.Point(146, 22)
        Me.AltSoundingFileBox.Name = "AltSoundingFileBox"
        Me.AltSoundingFileBox.Size = New System.Drawing.Size(360, 20)
        Me.AltSoundingFileBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 26)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Alternate sounding file:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(UP.DAT format)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.PressureLevelBox)
        Me.GroupBox2.Controls.Add(Me.HeightBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 269)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Repair"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(371, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "mb"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(401, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "m"
        '
        'PressureLevelBox
        '
        Me.PressureLevelBox.Location = New System.Drawing.Point(309, 107)
        Me.PressureLevelBox.Name = "PressureLevelBox"
        Me.PressureLevelBox.Size = New System.Drawing.Size(59, 20)
        Me.PressureLevelBox.TabIndex = 10
        Me.PressureLevelBox.Text = "850"
        '
        'HeightBox
        '
        Me.HeightBox.Location = New System.Drawing.Point(340, 243)
        Me.HeightBox.Name = "HeightBox"
        Me.HeightBox.Size = New System.Drawing.Size(59, 20)
        Me.HeightBox.TabIndex = 11
        Me.HeightBox.Text = "200"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(423, 52)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ExtrapolateToSurfaceNo)
        Me.Panel2.Controls.Add(Me.ExtrapolateToSurfaceYes)
        Me.Panel2.Location = New System.Drawing.Point(35, 169)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(99, 24)
        Me.Panel2.TabIndex = 8
        '
        'ExtrapolateToSurfaceNo
        '
        Me.ExtrapolateToSurfaceNo.AutoSize = True
        Me.ExtrapolateToSurfaceNo.Checked = True
        Me.ExtrapolateToSurfaceNo.Location = New System.Drawing.Point(55, 5)
        Me.ExtrapolateToSurfaceNo.Name = "ExtrapolateToSurfaceNo"
        Me.ExtrapolateToSurfaceNo.Size = New System.Drawing.Size(39, 17)
        Me.ExtrapolateToSurfaceNo.TabIndex = 1
        Me.ExtrapolateToSurfaceNo.TabStop = True
        Me.ExtrapolateToSurfaceNo.Text = "No"
        Me.ExtrapolateToSurfaceNo.UseVisualStyleBackColor = True
        '
        'ExtrapolateToSurfaceYes
        '
        Me.ExtrapolateToSurfaceYes.AutoSize = True
        Me.ExtrapolateToSurfaceYes.Location = New System.Drawing.Point(6, 5)
        Me.ExtrapolateToSurfaceYes.Name = "ExtrapolateToSurfaceYes"
        Me.ExtrapolateToSurfaceYes.Size = New System.Drawing.Size(43, 17)
        Me.ExtrapolateToSurfaceYes.TabIndex = 0
        Me.ExtrapolateToSurfaceYes.Text = "Yes"
        Me.ExtrapolateToSurfaceYes.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ExtrapolateToTopPressureNo)
        Me.Panel1.Controls.Add(Me.ExtrapolateToTopPressureYes)
        Me.Panel1.Location = New System.Drawing.Point(35, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(99, 24)
        Me.Panel1.TabIndex = 7
        '
        'ExtrapolateToTopPressureNo
        '
        Me.ExtrapolateToTopPressureNo.AutoSize = True
        Me.ExtrapolateToTopPressureNo.Checked = True
        Me.ExtrapolateToTopPressureNo.Location = New System.Drawing.Point(55, 5)
        Me.ExtrapolateToTopPressureNo.Name = "ExtrapolateToTopPressureNo"
        Me.ExtrapolateToTopPressureNo.Size = New System.Drawing.Size(39, 17)
        Me.ExtrapolateToTopPressureNo.TabIndex = 1
        Me.ExtrapolateToTopPressureNo.TabStop = True
        Me.ExtrapolateToTopPressureNo.Text = "No"
        Me.ExtrapolateToTopPressureNo.UseVisualStyleBackColor = True
        '
        'ExtrapolateToTopPressureYes
        '
        Me.ExtrapolateToTopPressureYes.AutoSize = True
        Me.ExtrapolateToTopPressureYes.Location = New System.Drawing.Point(6, 5)
        Me.ExtrapolateToTopPressureYes.Name = "ExtrapolateToTopPressureYes"
        Me.ExtrapolateToTopPressureYes.Size = New System.Drawing.Size(43, 17)
        Me.ExtrapolateToTopPressureYes.TabIndex = 0
        Me.ExtrapolateToTopPressureYes.Text = "Yes"
        Me.ExtrapolateToTopPressureYes.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(271, 39)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "- Wind speed and direction are constant with height" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Temperature gradie" & _
            "nt is constant with height" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Valid data must exist at heig" & _
            "hts up to the pressure level"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(211, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Extrapolate missing profile data to surface ?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Extrapolate missing profile data to top pressure level?"
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(333, 402)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTerminate.TabIndex = 110
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(248, 402)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrevious.TabIndex = 109
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(333, 401)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 108
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(247, 401)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 107
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ErrorChecker
        '
        Me.ErrorChecker.AutoSize = True
        Me.ErrorChecker.Checked = True
        Me.ErrorChecker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorChecker.Location = New System.Drawing.Point(9, 405)
        Me.ErrorChecker.Name = "ErrorChecker"
        Me.ErrorChecker.Size = New System.Drawing.Size(131, 17)
        Me.ErrorChecker.TabIndex = 111
        Me.ErrorChecker.Text = "Error checker enabled"
        Me.ErrorChecker.UseVisualStyleBackColor = True
        '
        'frmSoundingSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 437)
        Me.Controls.Add(Me.ErrorChecker)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Name = "frmSoundingSub"
        Me.Text = "Sounding repair and substitution"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents AltSoundingFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AltSoundingFileFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ExtrapolateToTopPressureYes As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ExtrapolateToSurfaceNo As System.Windows.Forms.RadioButton
    Friend WithEvents ExtrapolateToSurfaceYes As System.Windows.Forms.RadioButton
    Friend WithEvents ExtrapolateToTopPressureNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PressureLevelBox As System.Windows.Forms.TextBox
    Friend WithEvents HeightBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorChecker As System.Windows.Forms.CheckBox
End Class
