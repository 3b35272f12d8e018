<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStations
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.FileFormattedBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PrevStationsListBox = New System.Windows.Forms.CheckedListBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.PrevSurfFileBox = New System.Windows.Forms.TextBox
        Me.NoButton = New System.Windows.Forms.RadioButton
        Me.YesButton = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ReplaceButton = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.NoStationPressureButton = New System.Windows.Forms.RadioButton
        Me.YesStationPressureButton = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MetricUnitsButton = New System.Windows.Forms.RadioButton
        Me.EnglishUnitsButton = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.BrowseMetFiles = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.MetFileFormatBox = New System.Windows.Forms.ComboBox
        Me.StationListBox = New SMERGE.MyDataGridView()
        Me.StationName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TimeZone = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StationElev = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.StationListBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.FileFormattedBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PrevStationsListBox)
        Me.GroupBox1.Controls.Add(Me.BrowseButton)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PrevSurfFileBox)
        Me.GroupBox1.Controls.Add(Me.NoButton)
        Me.GroupBox1.Controls.Add(Me.YesButton)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(9, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Previous SURF.DAT"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(351, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Format of previous file:"
        '
        'FileFormattedBox
        '
        Me.FileFormattedBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FileFormattedBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileFormattedBox.FormattingEnabled = True
        Me.FileFormattedBox.Items.AddRange(New Object() {"Formatted", "Unformatted"})
        Me.FileFormattedBox.Location = New System.Drawing.Point(465, 78)
        Me.FileFormattedBox.Name = "FileFormattedBox"
        Me.FileFormattedBox.Size = New System.Drawing.Size(96, 21)
        Me.FileFormattedBox.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 26)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Select station(s) in previous SURF.DAT " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from list:"
        '
        'PrevStationsListBox
        '
        Me.PrevStationsListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevStationsListBox.FormattingEnabled = True
        Me.PrevStationsListBox.Location = New System.Drawing.Point(210, 78)
        Me.PrevStationsListBox.Name = "PrevStationsListBox"
        Me.PrevStationsListBox.Size = New System.Drawing.Size(124, 64)
        Me.PrevStationsListBox.TabIndex = 8
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(579, 43)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(101, 20)
        Me.BrowseButton.TabIndex = 5
        Me.BrowseButton.Text = "Browse"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Name of previous input SURF.DAT file:"
        '
        'PrevSurfFileBox
        '
        Me.PrevSurfFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevSurfFileBox.Location = New System.Drawing.Point(210, 43)
        Me.PrevSurfFileBox.Name = "PrevSurfFileBox"
        Me.PrevSurfFileBox.Size = New System.Drawing.Size(351, 20)
        Me.PrevSurfFileBox.TabIndex = 3
        '
        'NoButton
        '
        Me.NoButton.AutoSize = True
        Me.NoButton.Location = New System.Drawing.Point(280, 20)
        Me.NoButton.Name = "NoButton"
        Me.NoButton.Size = New System.Drawing.Size(41, 17)
        Me.NoButton.TabIndex = 2
        Me.NoButton.TabStop = True
        Me.NoButton.Text = "No"
        Me.NoButton.UseVisualStyleBackColor = True
        '
        'YesButton
        '
        Me.YesButton.AutoSize = True
        Me.YesButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.YesButton.Location = New System.Drawing.Point(210, 20)
        Me.YesButton.Name = "YesButton"
        Me.YesButton.Size = New System.Drawing.Size(46, 17)
        Me.YesButton.TabIndex = 1
        Me.YesButton.TabStop = True
        Me.YesButton.Text = "Yes"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Use a previous SURF.DAT file?"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ReplaceButton)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.BrowseMetFiles)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.MetFileFormatBox)
        Me.GroupBox2.Controls.Add(Me.StationListBox)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(13, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(688, 258)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Adding Surface stations"
        '
        'ReplaceButton
        '
        Me.ReplaceButton.Location = New System.Drawing.Point(583, 90)
        Me.ReplaceButton.Name = "ReplaceButton"
        Me.ReplaceButton.Size = New System.Drawing.Size(93, 23)
        Me.ReplaceButton.TabIndex = 42
        Me.ReplaceButton.Text = "Replace..."
        Me.ReplaceButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.NoStationPressureButton)
        Me.Panel2.Controls.Add(Me.YesStationPressureButton)
        Me.Panel2.Location = New System.Drawing.Point(276, 73)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(111, 26)
        Me.Panel2.TabIndex = 41
        '
        'NoStationPressureButton
        '
        Me.NoStationPressureButton.AutoSize = True
        Me.NoStationPressureButton.Checked = True
        Me.NoStationPressureButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoStationPressureButton.Location = New System.Drawing.Point(58, 5)
        Me.NoStationPressureButton.Name = "NoStationPressureButton"
        Me.NoStationPressureButton.Size = New System.Drawing.Size(39, 17)
        Me.NoStationPressureButton.TabIndex = 4
        Me.NoStationPressureButton.TabStop = True
        Me.NoStationPressureButton.Text = "No"
        Me.NoStationPressureButton.UseVisualStyleBackColor = True
        '
        'YesStationPressureButton
        '
        Me.YesStationPressureButton.AutoSize = True
        Me.YesStationPressureButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.YesStationPressureButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YesStationPressureButton.Location = New System.Drawing.Point(9, 5)
        Me.YesStationPressureButton.Name = "YesStationPressureButton"
        Me.YesStationPressureButton.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.YesStationPressureButton.Size = New System.Drawing.Size(43, 17)
        Me.YesStationPressureButton.TabIndex = 3
        Me.YesStationPressureButton.Text = "Yes"
        Me.YesStationPressureButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(246, 39)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Calculate missing station pressure " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from altimeter or sea level pressure?" &
            "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Only apply for format 1-3,8 and always true for 5-7)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.MetricUnitsButton)
        Me.Panel1.Controls.Add(Me.EnglishUnitsButton)
        Me.Panel1.Location = New System.Drawing.Point(512, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(163, 52)
        Me.Panel1.TabIndex = 39
        '
        'MetricUnitsButton
        '
        Me.MetricUnitsButton.AutoSize = True
        Me.MetricUnitsButton.Enabled = False
        Me.MetricUnitsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetricUnitsButton.Location = New System.Drawing.Point(9, 28)
        Me.MetricUnitsButton.Name = "MetricUnitsButton"
        Me.MetricUnitsButton.Size = New System.Drawing.Size(146, 17)
        Me.MetricUnitsButton.TabIndex = 4
        Me.MetricUnitsButton.Text = "All data are in Metric units"
        Me.MetricUnitsButton.UseVisualStyleBackColor = True
        '
        'EnglishUnitsButton
        '
        Me.EnglishUnitsButton.AutoSize = True
        Me.EnglishUnitsButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EnglishUnitsButton.Checked = True
        Me.EnglishUnitsButton.Enabled = False
        Me.EnglishUnitsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishUnitsButton.Location = New System.Drawing.Point(9, 5)
        Me.EnglishUnitsButton.Name = "EnglishUnitsButton"
        Me.EnglishUnitsButton.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.EnglishUnitsButton.Size = New System.Drawing.Size(151, 17)
        Me.EnglishUnitsButton.TabIndex = 3
        Me.EnglishUnitsButton.TabStop = True
        Me.EnglishUnitsButton.Text = "All data are in English units"
        Me.EnglishUnitsButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(365, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Format of input HUSWO file:"
        '
        'BrowseMetFiles
        '
        Me.BrowseMetFiles.Location = New System.Drawing.Point(481, 90)
        Me.BrowseMetFiles.Name = "BrowseMetFiles"
        Me.BrowseMetFiles.Size = New System.Drawing.Size(96, 23)
        Me.BrowseMetFiles.TabIndex = 37
        Me.BrowseMetFiles.Text = "Insert file(s)..."
        Me.BrowseMetFiles.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Type of station files:"
        '
        'MetFileFormatBox
        '
        Me.MetFileFormatBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetFileFormatBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetFileFormatBox.FormattingEnabled = True
        Me.MetFileFormatBox.Items.AddRange(New Object() {"CD144", "NCDC SAMSON", "NCDC HUSWO", "ISHWO", "TD3505", "TD9956", "Generic (.csv format)"})
        Me.MetFileFormatBox.Location = New System.Drawing.Point(115, 22)
        Me.MetFileFormatBox.Name = "MetFileFormatBox"
        Me.MetFileFormatBox.Size = New System.Drawing.Size(202, 21)
        Me.MetFileFormatBox.TabIndex = 1
        '
        'StationListBox
        '
        Me.StationListBox.AllowUserToResizeColumns = False
        Me.StationListBox.BackgroundColor = System.Drawing.SystemColors.Control
        Me.StationListBox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StationListBox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StationName, Me.StationNumber, Me.TimeZone, Me.StationElev})
        Me.StationListBox.Location = New System.Drawing.Point(11, 119)
        Me.StationListBox.Name = "StationListBox"
        Me.StationListBox.Size = New System.Drawing.Size(665, 133)
        Me.StationListBox.TabIndex = 0
        '
        'StationName
        '
        Me.StationName.HeaderText = "Station File Name"
        Me.StationName.Name = "StationName"
        Me.StationName.Width = 300
        '
        'StationNumber
        '
        Me.StationNumber.HeaderText = "Station Number ID"
        Me.StationNumber.Name = "StationNumber"
        Me.StationNumber.Width = 110
        '
        'TimeZone
        '
        Me.TimeZone.HeaderText = "Time Zone      (Ex. UTC-0500)"
        Me.TimeZone.Name = "TimeZone"
        Me.TimeZone.Width = 130
        '
        'StationElev
        '
        Me.StationElev.HeaderText = "Elevation (m)"
        Me.StationElev.Name = "StationElev"
        Me.StationElev.Width = 80
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(353, 440)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTerminate.TabIndex = 106
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(268, 440)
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
        Me.ButtonCancel.Location = New System.Drawing.Point(353, 439)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 104
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(267, 439)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 103
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'frmStations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 475)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmStations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Surface Stations"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.StationListBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NoButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrevSurfFileBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MetFileFormatBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrowseMetFiles As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PrevStationsListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FileFormattedBox As System.Windows.Forms.ComboBox
    Friend WithEvents StationListBox As MyDataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MetricUnitsButton As System.Windows.Forms.RadioButton
    Friend WithEvents EnglishUnitsButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents NoStationPressureButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesStationPressureButton As System.Windows.Forms.RadioButton
    Friend WithEvents ReplaceButton As System.Windows.Forms.Button
    Friend WithEvents StationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeZone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StationElev As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
