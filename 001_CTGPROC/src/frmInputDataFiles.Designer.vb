<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputDataFiles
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox()
        Me.DataFilesTable = New CTGPROC.MyDataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataFilesTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(568, 26)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(82, 23)
        Me.BrowseButton.TabIndex = 38
        Me.BrowseButton.Text = "Browse"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(513, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Enter land use data file(s) by browsing or typing them in the table below and spe" & _
            "cify the file type from the list:"
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(213, 390)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 41
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(332, 390)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 40
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(332, 390)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 43
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(213, 390)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 42
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(12, 394)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 44
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'DataFilesTable
        '
        Me.DataFilesTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataFilesTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataFilesTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataFilesTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataFilesTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataFilesTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataFilesTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column1})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataFilesTable.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataFilesTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataFilesTable.Location = New System.Drawing.Point(12, 60)
        Me.DataFilesTable.Name = "DataFilesTable"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataFilesTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataFilesTable.RowHeadersWidth = 60
        Me.DataFilesTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataFilesTable.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataFilesTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataFilesTable.Size = New System.Drawing.Size(634, 293)
        Me.DataFilesTable.TabIndex = 37
        '
        'Column2
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "File type"
        Me.Column2.Items.AddRange(New Object() {"(CTG)      USGS CTG (compressed)", "(GEN)      Generic (no USGS translation is done)", "(NZGEN)    New Zealand Generic", "(GLAZNA)   USGS Global (Lambert Azimuthal) for North America", "(GLAZSA)   USGS Global (Lambert Azimuthal) for South America", "(GLAZEU)   USGS Global (Lambert Azimuthal) for Eurasia - Europe", "(GLAZAS)   USGS Global (Lambert Azimuthal) for Eurasia - Asia", "(GLAZAF)   USGS Global (Lambert Azimuthal) for Africa", "(GLAZAP)   USGS Global (Lambert Azimuthal) for Australia-Pacific", "(NLCD92)   National Land Cover Dataset 1992 Flat", "(NLCDTF)   National Land Cover Dataset 1992 GeoTIFF", "(NLCD01)   National Land Cover Dataset 2001 GeoTIFF", "(GLC2K)    Global Land Cover 2000 GeoTIFF", "(UMDGLC)   Univ. of Maryland Global Land Cover GeoTIFF", "(MODIS)    Boston Univ. Modis Global Land Cover"})
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.Width = 340
        '
        'Column1
        '
        Me.Column1.HeaderText = "Data file name(s)"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 250
        '
        'frmInputDataFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 434)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.DataFilesTable)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Name = "frmInputDataFiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Land Use data files"
        CType(Me.DataFilesTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents DataFilesTable As CTGPROC.MyDataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
