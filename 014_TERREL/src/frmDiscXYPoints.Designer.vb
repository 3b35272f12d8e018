<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscXYPoints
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PeakMethodButton = New System.Windows.Forms.RadioButton
        Me.InterpolMethodButton = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.SearchRadiusBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.RecInputFileBox = New System.Windows.Forms.TextBox
        Me.BrowseXYFile = New System.Windows.Forms.Button
        Me.RecOutputfileBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DataXYTable = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox
        CType(Me.DataXYTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(339, 383)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 51
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(230, 383)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 50
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(339, 383)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(82, 23)
        Me.ButtonTerminate.TabIndex = 48
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(230, 383)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 49
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Method for obtaining elevations at each (X,Y):"
        '
        'PeakMethodButton
        '
        Me.PeakMethodButton.AutoSize = True
        Me.PeakMethodButton.Checked = True
        Me.PeakMethodButton.Location = New System.Drawing.Point(338, 13)
        Me.PeakMethodButton.Name = "PeakMethodButton"
        Me.PeakMethodButton.Size = New System.Drawing.Size(50, 17)
        Me.PeakMethodButton.TabIndex = 53
        Me.PeakMethodButton.TabStop = True
        Me.PeakMethodButton.Text = "Peak"
        Me.PeakMethodButton.UseVisualStyleBackColor = True
        '
        'InterpolMethodButton
        '
        Me.InterpolMethodButton.AutoSize = True
        Me.InterpolMethodButton.Location = New System.Drawing.Point(394, 13)
        Me.InterpolMethodButton.Name = "InterpolMethodButton"
        Me.InterpolMethodButton.Size = New System.Drawing.Size(83, 17)
        Me.InterpolMethodButton.TabIndex = 54
        Me.InterpolMethodButton.Text = "Interpolation"
        Me.InterpolMethodButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 13)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Search radius about each (X,Y) for locating terrain peak:"
        '
        'SearchRadiusBox
        '
        Me.SearchRadiusBox.Location = New System.Drawing.Point(339, 43)
        Me.SearchRadiusBox.Name = "SearchRadiusBox"
        Me.SearchRadiusBox.Size = New System.Drawing.Size(65, 20)
        Me.SearchRadiusBox.TabIndex = 56
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(410, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "km"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(323, 26)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Load up a (X,Y) point file or enter points by hand in the table below:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(format a" & _
            "ccepted: csv, space or tab-delimited, calpuff input file)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'RecInputFileBox
        '
        Me.RecInputFileBox.Location = New System.Drawing.Point(338, 76)
        Me.RecInputFileBox.Name = "RecInputFileBox"
        Me.RecInputFileBox.ReadOnly = True
        Me.RecInputFileBox.Size = New System.Drawing.Size(239, 20)
        Me.RecInputFileBox.TabIndex = 60
        '
        'BrowseXYFile
        '
        Me.BrowseXYFile.Location = New System.Drawing.Point(583, 73)
        Me.BrowseXYFile.Name = "BrowseXYFile"
        Me.BrowseXYFile.Size = New System.Drawing.Size(71, 24)
        Me.BrowseXYFile.TabIndex = 61
        Me.BrowseXYFile.Text = "Browse"
        Me.BrowseXYFile.UseVisualStyleBackColor = True
        '
        'RecOutputfileBox
        '
        Me.RecOutputfileBox.Location = New System.Drawing.Point(177, 345)
        Me.RecOutputfileBox.Name = "RecOutputfileBox"
        Me.RecOutputfileBox.Size = New System.Drawing.Size(477, 20)
        Me.RecOutputfileBox.TabIndex = 63
        Me.RecOutputfileBox.Text = "xyout.dat"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 348)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Elevations will be written into  file:"
        '
        'DataXYTable
        '
        Me.DataXYTable.AllowDrop = True
        Me.DataXYTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataXYTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataXYTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataXYTable.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataXYTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataXYTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataXYTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataXYTable.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataXYTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataXYTable.EnableHeadersVisualStyles = False
        Me.DataXYTable.Location = New System.Drawing.Point(12, 121)
        Me.DataXYTable.Name = "DataXYTable"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataXYTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataXYTable.RowHeadersWidth = 60
        Me.DataXYTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataXYTable.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataXYTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataXYTable.Size = New System.Drawing.Size(642, 200)
        Me.DataXYTable.TabIndex = 58
        '
        'Column1
        '
        Me.Column1.HeaderText = "Receptor number"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 110
        '
        'Column2
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "X Coordinate (km)"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 110
        '
        'Column3
        '
        Me.Column3.HeaderText = "Y Coordinate (km)"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.HeaderText = "Terrain elevation (m)"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.HeaderText = "Height of elevated receptor (m)"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 135
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(12, 387)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 64
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'frmDiscXYPoints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 428)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.RecOutputfileBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BrowseXYFile)
        Me.Controls.Add(Me.RecInputFileBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DataXYTable)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SearchRadiusBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.InterpolMethodButton)
        Me.Controls.Add(Me.PeakMethodButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Name = "frmDiscXYPoints"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discrete elevations"
        CType(Me.DataXYTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PeakMethodButton As System.Windows.Forms.RadioButton
    Friend WithEvents InterpolMethodButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SearchRadiusBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataXYTable As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RecInputFileBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseXYFile As System.Windows.Forms.Button
    Friend WithEvents RecOutputfileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
End Class
