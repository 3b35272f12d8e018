<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLandUseOptions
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.WaterLUMinBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.WaterLUMaxBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MinFracOfCellBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LUDataNotFoundBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MinThresholdBox = New System.Windows.Forms.TextBox
        Me.UpdateSplitLUButton = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.WaterLUTable = New MAKEGEO.MyDataGridView
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SplitLUTable = New MAKEGEO.MyDataGridView
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InputLUTable = New MAKEGEO.MyDataGridView
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OutputLUTable = New MAKEGEO.MyDataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.WaterLUTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitLUTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputLUTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutputLUTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPrevious.Location = New System.Drawing.Point(217, 505)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 41
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = False
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonNext.Location = New System.Drawing.Point(336, 505)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 40
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = False
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(336, 505)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 43
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonOK.Location = New System.Drawing.Point(217, 505)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 42
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        Me.ButtonOK.Visible = False
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(21, 511)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 44
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonTerminate.Location = New System.Drawing.Point(336, 505)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(82, 23)
        Me.ButtonTerminate.TabIndex = 50
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = False
        Me.ButtonTerminate.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(306, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 26)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Range (inclusive) of output land use" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "categories assigned to water:"
        '
        'WaterLUMinBox
        '
        Me.WaterLUMinBox.Location = New System.Drawing.Point(501, 29)
        Me.WaterLUMinBox.Name = "WaterLUMinBox"
        Me.WaterLUMinBox.Size = New System.Drawing.Size(52, 20)
        Me.WaterLUMinBox.TabIndex = 53
        Me.WaterLUMinBox.Text = "50"
        Me.WaterLUMinBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(559, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "to"
        '
        'WaterLUMaxBox
        '
        Me.WaterLUMaxBox.Location = New System.Drawing.Point(581, 29)
        Me.WaterLUMaxBox.Name = "WaterLUMaxBox"
        Me.WaterLUMaxBox.Size = New System.Drawing.Size(52, 20)
        Me.WaterLUMaxBox.TabIndex = 55
        Me.WaterLUMaxBox.Text = "55"
        Me.WaterLUMaxBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(440, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Minimum fraction of cell covered by water required to define the dominant land use" & _
            " as water:"
        '
        'MinFracOfCellBox
        '
        Me.MinFracOfCellBox.Location = New System.Drawing.Point(581, 220)
        Me.MinFracOfCellBox.Name = "MinFracOfCellBox"
        Me.MinFracOfCellBox.Size = New System.Drawing.Size(52, 20)
        Me.MinFracOfCellBox.TabIndex = 58
        Me.MinFracOfCellBox.Text = "0.5"
        Me.MinFracOfCellBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(333, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Land use category assigned to cell when no land use data are found:"
        '
        'LUDataNotFoundBox
        '
        Me.LUDataNotFoundBox.Location = New System.Drawing.Point(581, 243)
        Me.LUDataNotFoundBox.Name = "LUDataNotFoundBox"
        Me.LUDataNotFoundBox.Size = New System.Drawing.Size(52, 20)
        Me.LUDataNotFoundBox.TabIndex = 60
        Me.LUDataNotFoundBox.Text = "55"
        Me.LUDataNotFoundBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 269)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(408, 13)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Minimum total fractional land use expected in a cell when land use data are avail" & _
            "able:"
        '
        'MinThresholdBox
        '
        Me.MinThresholdBox.Location = New System.Drawing.Point(581, 266)
        Me.MinThresholdBox.Name = "MinThresholdBox"
        Me.MinThresholdBox.Size = New System.Drawing.Size(52, 20)
        Me.MinThresholdBox.TabIndex = 62
        Me.MinThresholdBox.Text = "0.96"
        Me.MinThresholdBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UpdateSplitLUButton
        '
        Me.UpdateSplitLUButton.Location = New System.Drawing.Point(21, 381)
        Me.UpdateSplitLUButton.Name = "UpdateSplitLUButton"
        Me.UpdateSplitLUButton.Size = New System.Drawing.Size(59, 114)
        Me.UpdateSplitLUButton.TabIndex = 63
        Me.UpdateSplitLUButton.Text = "Update input Land Use ID's"
        Me.UpdateSplitLUButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(237, 352)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 13)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Input land use ID's below."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(237, 365)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(366, 13)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "(The sum of those proportions must be equal to 100% for each land use split)"
        '
        'WaterLUTable
        '
        Me.WaterLUTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.WaterLUTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.WaterLUTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.WaterLUTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WaterLUTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.WaterLUTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.WaterLUTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.WaterLUTable.DefaultCellStyle = DataGridViewCellStyle14
        Me.WaterLUTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.WaterLUTable.Location = New System.Drawing.Point(21, 294)
        Me.WaterLUTable.Name = "WaterLUTable"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WaterLUTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.WaterLUTable.RowHeadersWidth = 50
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.WaterLUTable.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.WaterLUTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.WaterLUTable.Size = New System.Drawing.Size(292, 55)
        Me.WaterLUTable.TabIndex = 65
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Input categories defined as water"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 220
        '
        'SplitLUTable
        '
        Me.SplitLUTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.SplitLUTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.SplitLUTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitLUTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SplitLUTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.SplitLUTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SplitLUTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SplitLUTable.DefaultCellStyle = DataGridViewCellStyle17
        Me.SplitLUTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.SplitLUTable.Enabled = False
        Me.SplitLUTable.Location = New System.Drawing.Point(86, 381)
        Me.SplitLUTable.Name = "SplitLUTable"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SplitLUTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.SplitLUTable.RowHeadersWidth = 50
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SplitLUTable.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.SplitLUTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SplitLUTable.Size = New System.Drawing.Size(564, 114)
        Me.SplitLUTable.TabIndex = 64
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Land Use ID to be split below"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "LU1 (%)"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "LU2 (%)"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "LU3 (%)"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'Column9
        '
        Me.Column9.HeaderText = "LU4 (%)"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 50
        '
        'Column10
        '
        Me.Column10.HeaderText = "LU5 (%)"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 50
        '
        'Column11
        '
        Me.Column11.HeaderText = "LU6 (%)"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 50
        '
        'Column12
        '
        Me.Column12.HeaderText = "LU7 (%)"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 48
        '
        'Column13
        '
        Me.Column13.HeaderText = "LU8 (%)"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 45
        '
        'InputLUTable
        '
        Me.InputLUTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.InputLUTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.InputLUTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InputLUTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.InputLUTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.InputLUTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InputLUTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.InputLUTable.DefaultCellStyle = DataGridViewCellStyle10
        Me.InputLUTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.InputLUTable.Location = New System.Drawing.Point(21, 99)
        Me.InputLUTable.Name = "InputLUTable"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.InputLUTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.InputLUTable.RowHeadersWidth = 50
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InputLUTable.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.InputLUTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.InputLUTable.Size = New System.Drawing.Size(629, 110)
        Me.InputLUTable.TabIndex = 56
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Input Land Use Categories"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "z0 (m)"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = "Albedo (0 to 1)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 55
        '
        'Column3
        '
        Me.Column3.HeaderText = "Bowen ratio"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 70
        '
        'Column4
        '
        Me.Column4.HeaderText = "Soil heat flux parameter"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'Column5
        '
        Me.Column5.HeaderText = "Anthropogenic heat flux (w/m^2)"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Leaf area index"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 50
        '
        'Column7
        '
        Me.Column7.HeaderText = "Output land use category"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 95
        '
        'OutputLUTable
        '
        Me.OutputLUTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.OutputLUTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.OutputLUTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.OutputLUTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OutputLUTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.OutputLUTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OutputLUTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OutputLUTable.DefaultCellStyle = DataGridViewCellStyle8
        Me.OutputLUTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.OutputLUTable.Location = New System.Drawing.Point(21, 12)
        Me.OutputLUTable.Name = "OutputLUTable"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OutputLUTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.OutputLUTable.RowHeadersWidth = 50
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.OutputLUTable.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.OutputLUTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OutputLUTable.Size = New System.Drawing.Size(262, 71)
        Me.OutputLUTable.TabIndex = 51
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Output Land Use Categories"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 190
        '
        'frmLandUseOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 540)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.WaterLUTable)
        Me.Controls.Add(Me.SplitLUTable)
        Me.Controls.Add(Me.UpdateSplitLUButton)
        Me.Controls.Add(Me.MinThresholdBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LUDataNotFoundBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MinFracOfCellBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.InputLUTable)
        Me.Controls.Add(Me.WaterLUMaxBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WaterLUMinBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OutputLUTable)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonNext)
        Me.Name = "frmLandUseOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Land Use data files"
        CType(Me.WaterLUTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitLUTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputLUTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutputLUTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents OutputLUTable As MAKEGEO.MyDataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WaterLUMinBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WaterLUMaxBox As System.Windows.Forms.TextBox
    Friend WithEvents InputLUTable As MAKEGEO.MyDataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MinFracOfCellBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LUDataNotFoundBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MinThresholdBox As System.Windows.Forms.TextBox
    Friend WithEvents UpdateSplitLUButton As System.Windows.Forms.Button
    Friend WithEvents SplitLUTable As MAKEGEO.MyDataGridView
    Friend WithEvents WaterLUTable As MAKEGEO.MyDataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
