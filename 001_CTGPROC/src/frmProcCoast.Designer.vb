<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcCoast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcCoast))
        Me.StationName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TimeZone = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BLNDataButton = New System.Windows.Forms.RadioButton
        Me.RawDataButton = New System.Windows.Forms.RadioButton
        Me.BrowseBLNFileButton = New System.Windows.Forms.Button
        Me.BrowseDataPointFileButton = New System.Windows.Forms.Button
        Me.BLNFileBox = New System.Windows.Forms.TextBox
        Me.DataPointFileBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.FillMarineCellsNo = New System.Windows.Forms.RadioButton
        Me.FillMarineCellsYes = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MarineLandUseValueBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ReplaceLandUseNo = New System.Windows.Forms.RadioButton
        Me.ReplaceLandUseYes = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StationName
        '
        Me.StationName.HeaderText = "Station File Name"
        Me.StationName.Name = "StationName"
        Me.StationName.Width = 380
        '
        'StationNumber
        '
        Me.StationNumber.HeaderText = "Station Number"
        Me.StationNumber.Name = "StationNumber"
        Me.StationNumber.Width = 110
        '
        'TimeZone
        '
        Me.TimeZone.HeaderText = "Time Zone      (Ex. UTC-0500)"
        Me.TimeZone.Name = "TimeZone"
        Me.TimeZone.Width = 130
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(252, 410)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrevious.TabIndex = 105
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(343, 410)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(77, 23)
        Me.ButtonCancel.TabIndex = 104
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(252, 409)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 103
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.BrowseBLNFileButton)
        Me.GroupBox1.Controls.Add(Me.BrowseDataPointFileButton)
        Me.GroupBox1.Controls.Add(Me.BLNFileBox)
        Me.GroupBox1.Controls.Add(Me.DataPointFileBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(644, 141)
        Me.GroupBox1.TabIndex = 107
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inputs/Outputs"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BLNDataButton)
        Me.Panel2.Controls.Add(Me.RawDataButton)
        Me.Panel2.Location = New System.Drawing.Point(203, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(309, 30)
        Me.Panel2.TabIndex = 11
        '
        'BLNDataButton
        '
        Me.BLNDataButton.AutoSize = True
        Me.BLNDataButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLNDataButton.Location = New System.Drawing.Point(105, 8)
        Me.BLNDataButton.Name = "BLNDataButton"
        Me.BLNDataButton.Size = New System.Drawing.Size(130, 17)
        Me.BLNDataButton.TabIndex = 11
        Me.BLNDataButton.Text = "Preprocessed BLN file"
        Me.BLNDataButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BLNDataButton.UseVisualStyleBackColor = True
        '
        'RawDataButton
        '
        Me.RawDataButton.AutoSize = True
        Me.RawDataButton.Checked = True
        Me.RawDataButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RawDataButton.Location = New System.Drawing.Point(7, 8)
        Me.RawDataButton.Name = "RawDataButton"
        Me.RawDataButton.Size = New System.Drawing.Size(71, 17)
        Me.RawDataButton.TabIndex = 12
        Me.RawDataButton.TabStop = True
        Me.RawDataButton.Text = "Raw data"
        Me.RawDataButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RawDataButton.UseVisualStyleBackColor = True
        '
        'BrowseBLNFileButton
        '
        Me.BrowseBLNFileButton.Location = New System.Drawing.Point(557, 88)
        Me.BrowseBLNFileButton.Name = "BrowseBLNFileButton"
        Me.BrowseBLNFileButton.Size = New System.Drawing.Size(81, 22)
        Me.BrowseBLNFileButton.TabIndex = 8
        Me.BrowseBLNFileButton.Text = "Browse"
        Me.BrowseBLNFileButton.UseVisualStyleBackColor = True
        '
        'BrowseDataPointFileButton
        '
        Me.BrowseDataPointFileButton.Location = New System.Drawing.Point(557, 62)
        Me.BrowseDataPointFileButton.Name = "BrowseDataPointFileButton"
        Me.BrowseDataPointFileButton.Size = New System.Drawing.Size(81, 22)
        Me.BrowseDataPointFileButton.TabIndex = 7
        Me.BrowseDataPointFileButton.Text = "Browse"
        Me.BrowseDataPointFileButton.UseVisualStyleBackColor = True
        '
        'BLNFileBox
        '
        Me.BLNFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLNFileBox.Location = New System.Drawing.Point(120, 90)
        Me.BLNFileBox.Name = "BLNFileBox"
        Me.BLNFileBox.Size = New System.Drawing.Size(416, 20)
        Me.BLNFileBox.TabIndex = 6
        '
        'DataPointFileBox
        '
        Me.DataPointFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataPointFileBox.Location = New System.Drawing.Point(120, 64)
        Me.DataPointFileBox.Name = "DataPointFileBox"
        Me.DataPointFileBox.Size = New System.Drawing.Size(416, 20)
        Me.DataPointFileBox.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Input BLN file name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data point file:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type of coastline data to process?"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel3)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.MarineLandUseValueBox)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox4.Location = New System.Drawing.Point(16, 165)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(640, 214)
        Me.GroupBox4.TabIndex = 110
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Values subsitution"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FillMarineCellsNo)
        Me.Panel3.Controls.Add(Me.FillMarineCellsYes)
        Me.Panel3.Location = New System.Drawing.Point(358, 122)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 22)
        Me.Panel3.TabIndex = 6
        '
        'FillMarineCellsNo
        '
        Me.FillMarineCellsNo.AutoSize = True
        Me.FillMarineCellsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillMarineCellsNo.Location = New System.Drawing.Point(65, 3)
        Me.FillMarineCellsNo.Name = "FillMarineCellsNo"
        Me.FillMarineCellsNo.Size = New System.Drawing.Size(39, 17)
        Me.FillMarineCellsNo.TabIndex = 1
        Me.FillMarineCellsNo.Text = "No"
        Me.FillMarineCellsNo.UseVisualStyleBackColor = True
        '
        'FillMarineCellsYes
        '
        Me.FillMarineCellsYes.AutoSize = True
        Me.FillMarineCellsYes.Checked = True
        Me.FillMarineCellsYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillMarineCellsYes.Location = New System.Drawing.Point(3, 3)
        Me.FillMarineCellsYes.Name = "FillMarineCellsYes"
        Me.FillMarineCellsYes.Size = New System.Drawing.Size(43, 17)
        Me.FillMarineCellsYes.TabIndex = 0
        Me.FillMarineCellsYes.TabStop = True
        Me.FillMarineCellsYes.Text = "Yes"
        Me.FillMarineCellsYes.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Fill empty marine grid cells with land use Marine land use type?"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(514, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MarineLandUseValueBox
        '
        Me.MarineLandUseValueBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarineLandUseValueBox.Location = New System.Drawing.Point(127, 163)
        Me.MarineLandUseValueBox.Name = "MarineLandUseValueBox"
        Me.MarineLandUseValueBox.Size = New System.Drawing.Size(45, 20)
        Me.MarineLandUseValueBox.TabIndex = 3
        Me.MarineLandUseValueBox.Text = "55"
        Me.MarineLandUseValueBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 166)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Marine land use type"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ReplaceLandUseNo)
        Me.Panel1.Controls.Add(Me.ReplaceLandUseYes)
        Me.Panel1.Location = New System.Drawing.Point(358, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(124, 22)
        Me.Panel1.TabIndex = 1
        '
        'ReplaceLandUseNo
        '
        Me.ReplaceLandUseNo.AutoSize = True
        Me.ReplaceLandUseNo.Checked = True
        Me.ReplaceLandUseNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplaceLandUseNo.Location = New System.Drawing.Point(65, 3)
        Me.ReplaceLandUseNo.Name = "ReplaceLandUseNo"
        Me.ReplaceLandUseNo.Size = New System.Drawing.Size(39, 17)
        Me.ReplaceLandUseNo.TabIndex = 1
        Me.ReplaceLandUseNo.TabStop = True
        Me.ReplaceLandUseNo.Text = "No"
        Me.ReplaceLandUseNo.UseVisualStyleBackColor = True
        '
        'ReplaceLandUseYes
        '
        Me.ReplaceLandUseYes.AutoSize = True
        Me.ReplaceLandUseYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReplaceLandUseYes.Location = New System.Drawing.Point(3, 3)
        Me.ReplaceLandUseYes.Name = "ReplaceLandUseYes"
        Me.ReplaceLandUseYes.Size = New System.Drawing.Size(43, 17)
        Me.ReplaceLandUseYes.TabIndex = 0
        Me.ReplaceLandUseYes.Text = "Yes"
        Me.ReplaceLandUseYes.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(329, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Replace land use type read from data file with Marine land use type?"
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(343, 410)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(77, 23)
        Me.ButtonTerminate.TabIndex = 111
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
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(12, 413)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 112
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'frmProcCoast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 445)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Name = "frmProcCoast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Coastline processing options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents StationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeZone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BrowseBLNFileButton As System.Windows.Forms.Button
    Friend WithEvents BrowseDataPointFileButton As System.Windows.Forms.Button
    Friend WithEvents BLNFileBox As System.Windows.Forms.TextBox
    Friend WithEvents DataPointFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReplaceLandUseNo As System.Windows.Forms.RadioButton
    Friend WithEvents ReplaceLandUseYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MarineLandUseValueBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RawDataButton As System.Windows.Forms.RadioButton
    Friend WithEvents BLNDataButton As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents FillMarineCellsNo As System.Windows.Forms.RadioButton
    Friend WithEvents FillMarineCellsYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
