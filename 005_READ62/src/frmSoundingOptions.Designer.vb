<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoundingOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoundingOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SoundingFileFormat = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BrowseSounding = New System.Windows.Forms.Button()
        Me.SoundingFileBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.WindDirectionNo = New System.Windows.Forms.RadioButton()
        Me.WindDirectionYes = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.WindSpeedNo = New System.Windows.Forms.RadioButton()
        Me.WindSpeedYes = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TemperatureNo = New System.Windows.Forms.RadioButton()
        Me.TemperatureYes = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HeightNo = New System.Windows.Forms.RadioButton()
        Me.HeightYes = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TopPressureBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ErrorChecker = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SoundingFileFormat)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.BrowseSounding)
        Me.GroupBox1.Controls.Add(Me.SoundingFileBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(623, 93)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sounding file"
        '
        'SoundingFileFormat
        '
        Me.SoundingFileFormat.FormattingEnabled = True
        Me.SoundingFileFormat.Items.AddRange(New Object() {"", "TD-6201 format", "NCDC FSL format"})
        Me.SoundingFileFormat.Location = New System.Drawing.Point(263, 59)
        Me.SoundingFileFormat.Name = "SoundingFileFormat"
        Me.SoundingFileFormat.Size = New System.Drawing.Size(243, 21)
        Me.SoundingFileFormat.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(199, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Format of NCDC input sounding data file:"
        '
        'BrowseSounding
        '
        Me.BrowseSounding.Location = New System.Drawing.Point(533, 19)
        Me.BrowseSounding.Name = "BrowseSounding"
        Me.BrowseSounding.Size = New System.Drawing.Size(75, 23)
        Me.BrowseSounding.TabIndex = 26
        Me.BrowseSounding.Text = "Browse"
        Me.BrowseSounding.UseVisualStyleBackColor = True
        '
        'SoundingFileBox
        '
        Me.SoundingFileBox.Location = New System.Drawing.Point(112, 22)
        Me.SoundingFileBox.Name = "SoundingFileBox"
        Me.SoundingFileBox.Size = New System.Drawing.Size(394, 20)
        Me.SoundingFileBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Sounding file:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 184)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Missing data"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.WindDirectionNo)
        Me.Panel4.Controls.Add(Me.WindDirectionYes)
        Me.Panel4.Location = New System.Drawing.Point(520, 149)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(99, 24)
        Me.Panel4.TabIndex = 8
        '
        'WindDirectionNo
        '
        Me.WindDirectionNo.AutoSize = True
        Me.WindDirectionNo.Checked = True
        Me.WindDirectionNo.Location = New System.Drawing.Point(55, 5)
        Me.WindDirectionNo.Name = "WindDirectionNo"
        Me.WindDirectionNo.Size = New System.Drawing.Size(39, 17)
        Me.WindDirectionNo.TabIndex = 1
        Me.WindDirectionNo.TabStop = True
        Me.WindDirectionNo.Text = "No"
        Me.WindDirectionNo.UseVisualStyleBackColor = True
        '
        'WindDirectionYes
        '
        Me.WindDirectionYes.AutoSize = True
        Me.WindDirectionYes.Location = New System.Drawing.Point(6, 5)
        Me.WindDirectionYes.Name = "WindDirectionYes"
        Me.WindDirectionYes.Size = New System.Drawing.Size(43, 17)
        Me.WindDirectionYes.TabIndex = 0
        Me.WindDirectionYes.Text = "Yes"
        Me.WindDirectionYes.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.WindSpeedNo)
        Me.Panel3.Controls.Add(Me.WindSpeedYes)
        Me.Panel3.Location = New System.Drawing.Point(518, 110)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(99, 24)
        Me.Panel3.TabIndex = 8
        '
        'WindSpeedNo
        '
        Me.WindSpeedNo.AutoSize = True
        Me.WindSpeedNo.Checked = True
        Me.WindSpeedNo.Location = New System.Drawing.Point(55, 5)
        Me.WindSpeedNo.Name = "WindSpeedNo"
        Me.WindSpeedNo.Size = New System.Drawing.Size(39, 17)
        Me.WindSpeedNo.TabIndex = 1
        Me.WindSpeedNo.TabStop = True
        Me.WindSpeedNo.Text = "No"
        Me.WindSpeedNo.UseVisualStyleBackColor = True
        '
        'WindSpeedYes
        '
        Me.WindSpeedYes.AutoSize = True
        Me.WindSpeedYes.Location = New System.Drawing.Point(6, 5)
        Me.WindSpeedYes.Name = "WindSpeedYes"
        Me.WindSpeedYes.Size = New System.Drawing.Size(43, 17)
        Me.WindSpeedYes.TabIndex = 0
        Me.WindSpeedYes.Text = "Yes"
        Me.WindSpeedYes.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TemperatureNo)
        Me.Panel2.Controls.Add(Me.TemperatureYes)
        Me.Panel2.Location = New System.Drawing.Point(306, 149)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(99, 24)
        Me.Panel2.TabIndex = 8
        '
        'TemperatureNo
        '
        Me.TemperatureNo.AutoSize = True
        Me.TemperatureNo.Checked = True
        Me.TemperatureNo.Location = New System.Drawing.Point(55, 5)
        Me.TemperatureNo.Name = "TemperatureNo"
        Me.TemperatureNo.Size = New System.Drawing.Size(39, 17)
        Me.TemperatureNo.TabIndex = 1
        Me.TemperatureNo.TabStop = True
        Me.TemperatureNo.Text = "No"
        Me.TemperatureNo.UseVisualStyleBackColor = True
        '
        'TemperatureYes
        '
        Me.TemperatureYes.AutoSize = True
        Me.TemperatureYes.Location = New System.Drawing.Point(6, 5)
        Me.TemperatureYes.Name = "TemperatureYes"
        Me.TemperatureYes.Size = New System.Drawing.Size(43, 17)
        Me.TemperatureYes.TabIndex = 0
        Me.TemperatureYes.Text = "Yes"
        Me.TemperatureYes.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.HeightNo)
        Me.Panel1.Controls.Add(Me.HeightYes)
        Me.Panel1.Location = New System.Drawing.Point(306, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(99, 24)
        Me.Panel1.TabIndex = 7
        '
        'HeightNo
        '
        Me.HeightNo.AutoSize = True
        Me.HeightNo.Checked = True
        Me.HeightNo.Location = New System.Drawing.Point(55, 5)
        Me.HeightNo.Name = "HeightNo"
        Me.HeightNo.Size = New System.Drawing.Size(39, 17)
        Me.HeightNo.TabIndex = 1
        Me.HeightNo.TabStop = True
        Me.HeightNo.Text = "No"
        Me.HeightNo.UseVisualStyleBackColor = True
        '
        'HeightYes
        '
        Me.HeightYes.AutoSize = True
        Me.HeightYes.Location = New System.Drawing.Point(6, 5)
        Me.HeightYes.Name = "HeightYes"
        Me.HeightYes.Size = New System.Drawing.Size(43, 17)
        Me.HeightYes.TabIndex = 0
        Me.HeightYes.Text = "Yes"
        Me.HeightYes.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(439, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Wind direction"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(439, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Wind speed"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(229, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Temperature"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(229, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Height"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 52)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Height                = 9999." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Temperature      = 999.9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wind Direction   = 999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wind Speed       = 999  (999.9)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 26)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Eliminate level if one of the following " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is missing?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(599, 26)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.TopPressureBox)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(623, 93)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Top pressure"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(330, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "mb"
        '
        'TopPressureBox
        '
        Me.TopPressureBox.Location = New System.Drawing.Point(260, 61)
        Me.TopPressureBox.Name = "TopPressureBox"
        Me.TopPressureBox.Size = New System.Drawing.Size(67, 20)
        Me.TopPressureBox.TabIndex = 1
        Me.TopPressureBox.Text = "500"
        Me.TopPressureBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 39)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(230, 402)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 11
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(335, 402)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 10
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(335, 402)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 13
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(230, 402)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 12
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'ErrorChecker
        '
        Me.ErrorChecker.AutoSize = True
        Me.ErrorChecker.Checked = True
        Me.ErrorChecker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorChecker.Location = New System.Drawing.Point(12, 406)
        Me.ErrorChecker.Name = "ErrorChecker"
        Me.ErrorChecker.Size = New System.Drawing.Size(131, 17)
        Me.ErrorChecker.TabIndex = 14
        Me.ErrorChecker.Text = "Error checker enabled"
        Me.ErrorChecker.UseVisualStyleBackColor = True
        '
        'frmSoundingOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 437)
        Me.Controls.Add(Me.ErrorChecker)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonNext)
        Me.Name = "frmSoundingOptions"
        Me.Text = "Sounding file and processing specifications"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents BrowseSounding As System.Windows.Forms.Button
    Friend WithEvents SoundingFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SoundingFileFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TopPressureBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents HeightYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents WindDirectionNo As System.Windows.Forms.RadioButton
    Friend WithEvents WindDirectionYes As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents WindSpeedNo As System.Windows.Forms.RadioButton
    Friend WithEvents WindSpeedYes As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TemperatureNo As System.Windows.Forms.RadioButton
    Friend WithEvents TemperatureYes As System.Windows.Forms.RadioButton
    Friend WithEvents HeightNo As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorChecker As System.Windows.Forms.CheckBox
End Class
