<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcOptions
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NoButton = New System.Windows.Forms.RadioButton()
        Me.YesButton = New System.Windows.Forms.RadioButton()
        Me.BrowsePrevTerFile = New System.Windows.Forms.Button()
        Me.PrevContFileBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SnowGridNoButton = New System.Windows.Forms.RadioButton()
        Me.SnowGridYesButton = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CreateCoordsPlotFileNo = New System.Windows.Forms.RadioButton()
        Me.CreateCoordsPlotFileYes = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.USGS_GlobalBox = New System.Windows.Forms.TextBox()
        Me.USGS_CTGBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataPercentageThresholdBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonTerminate = New System.Windows.Forms.Button()
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.BrowsePrevTerFile)
        Me.GroupBox2.Controls.Add(Me.PrevContFileBox)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(628, 103)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NoButton)
        Me.Panel1.Controls.Add(Me.YesButton)
        Me.Panel1.Location = New System.Drawing.Point(356, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(107, 31)
        Me.Panel1.TabIndex = 6
        '
        'NoButton
        '
        Me.NoButton.AutoSize = True
        Me.NoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoButton.Location = New System.Drawing.Point(58, 5)
        Me.NoButton.Name = "NoButton"
        Me.NoButton.Size = New System.Drawing.Size(39, 17)
        Me.NoButton.TabIndex = 7
        Me.NoButton.Text = "No"
        Me.NoButton.UseVisualStyleBackColor = True
        '
        'YesButton
        '
        Me.YesButton.AutoSize = True
        Me.YesButton.Checked = True
        Me.YesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YesButton.Location = New System.Drawing.Point(9, 5)
        Me.YesButton.Name = "YesButton"
        Me.YesButton.Size = New System.Drawing.Size(43, 17)
        Me.YesButton.TabIndex = 6
        Me.YesButton.TabStop = True
        Me.YesButton.Text = "Yes"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'BrowsePrevTerFile
        '
        Me.BrowsePrevTerFile.Location = New System.Drawing.Point(503, 62)
        Me.BrowsePrevTerFile.Name = "BrowsePrevTerFile"
        Me.BrowsePrevTerFile.Size = New System.Drawing.Size(89, 23)
        Me.BrowsePrevTerFile.TabIndex = 3
        Me.BrowsePrevTerFile.Text = "Browse"
        Me.BrowsePrevTerFile.UseVisualStyleBackColor = True
        '
        'PrevContFileBox
        '
        Me.PrevContFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevContFileBox.Location = New System.Drawing.Point(20, 62)
        Me.PrevContFileBox.Name = "PrevContFileBox"
        Me.PrevContFileBox.Size = New System.Drawing.Size(466, 20)
        Me.PrevContFileBox.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(253, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name of Continuation File from Previous Application:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(333, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Add new land use data to results from a previous ""lu.dat"" output file ?"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.USGS_GlobalBox)
        Me.GroupBox1.Controls.Add(Me.USGS_CTGBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(628, 200)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SnowGridNoButton)
        Me.Panel3.Controls.Add(Me.SnowGridYesButton)
        Me.Panel3.Location = New System.Drawing.Point(515, 94)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(107, 27)
        Me.Panel3.TabIndex = 9
        '
        'SnowGridNoButton
        '
        Me.SnowGridNoButton.AutoSize = True
        Me.SnowGridNoButton.Checked = True
        Me.SnowGridNoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SnowGridNoButton.Location = New System.Drawing.Point(58, 5)
        Me.SnowGridNoButton.Name = "SnowGridNoButton"
        Me.SnowGridNoButton.Size = New System.Drawing.Size(39, 17)
        Me.SnowGridNoButton.TabIndex = 7
        Me.SnowGridNoButton.TabStop = True
        Me.SnowGridNoButton.Text = "No"
        Me.SnowGridNoButton.UseVisualStyleBackColor = True
        '
        'SnowGridYesButton
        '
        Me.SnowGridYesButton.AutoSize = True
        Me.SnowGridYesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SnowGridYesButton.Location = New System.Drawing.Point(9, 5)
        Me.SnowGridYesButton.Name = "SnowGridYesButton"
        Me.SnowGridYesButton.Size = New System.Drawing.Size(43, 17)
        Me.SnowGridYesButton.TabIndex = 6
        Me.SnowGridYesButton.Text = "Yes"
        Me.SnowGridYesButton.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(490, 26)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Snow grids of USA SNODAS daily snow data can be resolved for CALMET and LU grids, so that " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "daily snow information can be used in MAKEGEO to cre" &
    "ate daily variable geo.dat. Process snow grids?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CreateCoordsPlotFileNo)
        Me.Panel2.Controls.Add(Me.CreateCoordsPlotFileYes)
        Me.Panel2.Location = New System.Drawing.Point(515, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(107, 27)
        Me.Panel2.TabIndex = 7
        '
        'CreateCoordsPlotFileNo
        '
        Me.CreateCoordsPlotFileNo.AutoSize = True
        Me.CreateCoordsPlotFileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateCoordsPlotFileNo.Location = New System.Drawing.Point(58, 5)
        Me.CreateCoordsPlotFileNo.Name = "CreateCoordsPlotFileNo"
        Me.CreateCoordsPlotFileNo.Size = New System.Drawing.Size(39, 17)
        Me.CreateCoordsPlotFileNo.TabIndex = 7
        Me.CreateCoordsPlotFileNo.Text = "No"
        Me.CreateCoordsPlotFileNo.UseVisualStyleBackColor = True
        '
        'CreateCoordsPlotFileYes
        '
        Me.CreateCoordsPlotFileYes.AutoSize = True
        Me.CreateCoordsPlotFileYes.Checked = True
        Me.CreateCoordsPlotFileYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateCoordsPlotFileYes.Location = New System.Drawing.Point(9, 5)
        Me.CreateCoordsPlotFileYes.Name = "CreateCoordsPlotFileYes"
        Me.CreateCoordsPlotFileYes.Size = New System.Drawing.Size(43, 17)
        Me.CreateCoordsPlotFileYes.TabIndex = 6
        Me.CreateCoordsPlotFileYes.TabStop = True
        Me.CreateCoordsPlotFileYes.Text = "Yes"
        Me.CreateCoordsPlotFileYes.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(476, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "(Note: For large domains, these files can become very large and may cause an incr" &
    "ease in run-time.)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(373, 26)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Create plot files of the coordinates of the center of each input land use ""cell"", " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "both before and after ap" &
    "plying the mesh density factor?"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(192, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "USGS Global (Lambert Azimuthal) data:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "USGS CTG data:"
        '
        'USGS_GlobalBox
        '
        Me.USGS_GlobalBox.Location = New System.Drawing.Point(229, 57)
        Me.USGS_GlobalBox.Name = "USGS_GlobalBox"
        Me.USGS_GlobalBox.Size = New System.Drawing.Size(40, 20)
        Me.USGS_GlobalBox.TabIndex = 2
        Me.USGS_GlobalBox.Text = "1"
        Me.USGS_GlobalBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'USGS_CTGBox
        '
        Me.USGS_CTGBox.Location = New System.Drawing.Point(229, 34)
        Me.USGS_CTGBox.Name = "USGS_CTGBox"
        Me.USGS_CTGBox.Size = New System.Drawing.Size(40, 20)
        Me.USGS_CTGBox.TabIndex = 1
        Me.USGS_CTGBox.Text = "1"
        Me.USGS_CTGBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mesh density for sampling input land use data:"
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(223, 372)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 7
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(342, 372)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 6
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(342, 372)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(223, 372)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.DataPercentageThresholdBox)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(12, 318)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(628, 35)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(383, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(210, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "% of the mean Number of data points/cells."
        '
        'DataPercentageThresholdBox
        '
        Me.DataPercentageThresholdBox.Location = New System.Drawing.Point(339, 9)
        Me.DataPercentageThresholdBox.Name = "DataPercentageThresholdBox"
        Me.DataPercentageThresholdBox.Size = New System.Drawing.Size(38, 20)
        Me.DataPercentageThresholdBox.TabIndex = 1
        Me.DataPercentageThresholdBox.Text = "75"
        Me.DataPercentageThresholdBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(315, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Insufficient Data Warning Reported if a Cell Contains Fewer Than"
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(342, 372)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(82, 23)
        Me.ButtonTerminate.TabIndex = 49
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(12, 376)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 50
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'frmProcOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 407)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmProcOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Processing options"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents BrowsePrevTerFile As System.Windows.Forms.Button
    Friend WithEvents PrevContFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataPercentageThresholdBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents NoButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesButton As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents USGS_GlobalBox As System.Windows.Forms.TextBox
    Friend WithEvents USGS_CTGBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents CreateCoordsPlotFileNo As System.Windows.Forms.RadioButton
    Friend WithEvents CreateCoordsPlotFileYes As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents SnowGridNoButton As System.Windows.Forms.RadioButton
    Friend WithEvents SnowGridYesButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
