<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpeciesInfoPOSTUTIL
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
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.CopySpeciesButton = New System.Windows.Forms.Button
        Me.CopyToSpeciesToBeComputedTableButton = New System.Windows.Forms.Button
        Me.CopyToFileToBeScaledTableButon = New System.Windows.Forms.Button
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ErrorCheckerBox2 = New System.Windows.Forms.CheckBox
        Me.FileToBeScaledTable = New POSTUTIL.MyDataGridView
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SpeciesComboBox = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SpeciesToBecomputedTable = New POSTUTIL.MyDataGridView
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SpeciesToBeWrittenOutTable = New POSTUTIL.MyDataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SpeciesToBeProcessedTable = New POSTUTIL.MyDataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.FileToBeScaledTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeciesToBecomputedTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeciesToBeWrittenOutTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeciesToBeProcessedTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(396, 457)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext.TabIndex = 106
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(311, 457)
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
        Me.ButtonCancel.Location = New System.Drawing.Point(396, 456)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 104
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(310, 456)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 103
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 13)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Enter the species to be processed:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(509, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 13)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "Enter the species to be written out:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(34, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(682, 13)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Enter the name of the species to be computed and the scaling factors for each of " & _
            "the input species that combine them:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(34, 291)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(397, 26)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "Enter the scaling factors for each species in the concentration files. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A sp" & _
            "ecies concentration x  will be linearly transformed into Ax+b :"
        '
        'CopySpeciesButton
        '
        Me.CopySpeciesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopySpeciesButton.Location = New System.Drawing.Point(267, 68)
        Me.CopySpeciesButton.Name = "CopySpeciesButton"
        Me.CopySpeciesButton.Size = New System.Drawing.Size(204, 23)
        Me.CopySpeciesButton.TabIndex = 117
        Me.CopySpeciesButton.Text = "Copy selected species across -->"
        Me.CopySpeciesButton.UseVisualStyleBackColor = True
        '
        'CopyToSpeciesToBeComputedTableButton
        '
        Me.CopyToSpeciesToBeComputedTableButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyToSpeciesToBeComputedTableButton.Location = New System.Drawing.Point(24, 171)
        Me.CopyToSpeciesToBeComputedTableButton.Name = "CopyToSpeciesToBeComputedTableButton"
        Me.CopyToSpeciesToBeComputedTableButton.Size = New System.Drawing.Size(94, 68)
        Me.CopyToSpeciesToBeComputedTableButton.TabIndex = 118
        Me.CopyToSpeciesToBeComputedTableButton.Text = "Update input species names"
        Me.CopyToSpeciesToBeComputedTableButton.UseVisualStyleBackColor = True
        '
        'CopyToFileToBeScaledTableButon
        '
        Me.CopyToFileToBeScaledTableButon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyToFileToBeScaledTableButon.Location = New System.Drawing.Point(24, 330)
        Me.CopyToFileToBeScaledTableButon.Name = "CopyToFileToBeScaledTableButon"
        Me.CopyToFileToBeScaledTableButon.Size = New System.Drawing.Size(94, 75)
        Me.CopyToFileToBeScaledTableButon.TabIndex = 119
        Me.CopyToFileToBeScaledTableButon.Text = "Update concentration file and input sppecies names"
        Me.CopyToFileToBeScaledTableButon.UseVisualStyleBackColor = True
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(396, 457)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTerminate.TabIndex = 120
        Me.ButtonTerminate.Text = "Terminate"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ErrorCheckerBox2
        '
        Me.ErrorCheckerBox2.AutoSize = True
        Me.ErrorCheckerBox2.Checked = True
        Me.ErrorCheckerBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerBox2.Location = New System.Drawing.Point(24, 460)
        Me.ErrorCheckerBox2.Name = "ErrorCheckerBox2"
        Me.ErrorCheckerBox2.Size = New System.Drawing.Size(153, 17)
        Me.ErrorCheckerBox2.TabIndex = 121
        Me.ErrorCheckerBox2.Text = "Enable Form Error Checker"
        Me.ErrorCheckerBox2.UseVisualStyleBackColor = True
        '
        'FileToBeScaledTable
        '
        Me.FileToBeScaledTable.AllowUserToDeleteRows = False
        Me.FileToBeScaledTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.FileToBeScaledTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FileToBeScaledTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.FileToBeScaledTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FileToBeScaledTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.SpeciesComboBox, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FileToBeScaledTable.DefaultCellStyle = DataGridViewCellStyle30
        Me.FileToBeScaledTable.Enabled = False
        Me.FileToBeScaledTable.Location = New System.Drawing.Point(124, 330)
        Me.FileToBeScaledTable.Name = "FileToBeScaledTable"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FileToBeScaledTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.FileToBeScaledTable.RowHeadersWidth = 50
        Me.FileToBeScaledTable.RowTemplate.DefaultCellStyle.Format = "N4"
        Me.FileToBeScaledTable.RowTemplate.DefaultCellStyle.NullValue = Nothing
        Me.FileToBeScaledTable.Size = New System.Drawing.Size(576, 107)
        Me.FileToBeScaledTable.TabIndex = 116
        '
        'Column9
        '
        Me.Column9.HeaderText = "Concentration file name"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 280
        '
        'SpeciesComboBox
        '
        Me.SpeciesComboBox.HeaderText = "Species name"
        Me.SpeciesComboBox.Name = "SpeciesComboBox"
        Me.SpeciesComboBox.ReadOnly = True
        Me.SpeciesComboBox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesComboBox.Width = 80
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Coefficient A"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Coefficient B"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'SpeciesToBecomputedTable
        '
        Me.SpeciesToBecomputedTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.SpeciesToBecomputedTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesToBecomputedTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.SpeciesToBecomputedTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SpeciesToBecomputedTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.NullValue = Nothing
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SpeciesToBecomputedTable.DefaultCellStyle = DataGridViewCellStyle32
        Me.SpeciesToBecomputedTable.Enabled = False
        Me.SpeciesToBecomputedTable.Location = New System.Drawing.Point(124, 171)
        Me.SpeciesToBecomputedTable.Name = "SpeciesToBecomputedTable"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesToBecomputedTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.SpeciesToBecomputedTable.RowHeadersWidth = 50
        DataGridViewCellStyle26.Format = "N2"
        Me.SpeciesToBecomputedTable.RowsDefaultCellStyle = DataGridViewCellStyle26
        Me.SpeciesToBecomputedTable.RowTemplate.DefaultCellStyle.Format = "N4"
        Me.SpeciesToBecomputedTable.RowTemplate.DefaultCellStyle.NullValue = Nothing
        Me.SpeciesToBecomputedTable.Size = New System.Drawing.Size(576, 107)
        Me.SpeciesToBecomputedTable.TabIndex = 114
        '
        'Column8
        '
        Me.Column8.HeaderText = "Species name to be computed"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 150
        '
        'Column2
        '
        DataGridViewCellStyle27.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle27
        Me.Column2.HeaderText = "Species 1"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 60
        '
        'Column3
        '
        DataGridViewCellStyle28.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle28
        Me.Column3.HeaderText = "Species 2"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle29.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle29
        Me.Column4.HeaderText = "Species 3"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle34.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column5.HeaderText = "Species 4"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 60
        '
        'Column6
        '
        DataGridViewCellStyle37.NullValue = Nothing
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle37
        Me.Column6.HeaderText = "Species 5"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "..."
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 70
        '
        'SpeciesToBeWrittenOutTable
        '
        Me.SpeciesToBeWrittenOutTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.SpeciesToBeWrittenOutTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesToBeWrittenOutTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.SpeciesToBeWrittenOutTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SpeciesToBeWrittenOutTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SpeciesToBeWrittenOutTable.DefaultCellStyle = DataGridViewCellStyle35
        Me.SpeciesToBeWrittenOutTable.Location = New System.Drawing.Point(545, 32)
        Me.SpeciesToBeWrittenOutTable.Name = "SpeciesToBeWrittenOutTable"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesToBeWrittenOutTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.SpeciesToBeWrittenOutTable.RowHeadersWidth = 50
        Me.SpeciesToBeWrittenOutTable.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SpeciesToBeWrittenOutTable.Size = New System.Drawing.Size(155, 93)
        Me.SpeciesToBeWrittenOutTable.TabIndex = 110
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Species name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'SpeciesToBeProcessedTable
        '
        Me.SpeciesToBeProcessedTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.SpeciesToBeProcessedTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesToBeProcessedTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.SpeciesToBeProcessedTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SpeciesToBeProcessedTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SpeciesToBeProcessedTable.DefaultCellStyle = DataGridViewCellStyle2
        Me.SpeciesToBeProcessedTable.Location = New System.Drawing.Point(24, 32)
        Me.SpeciesToBeProcessedTable.Name = "SpeciesToBeProcessedTable"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpeciesToBeProcessedTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.SpeciesToBeProcessedTable.RowHeadersWidth = 50
        Me.SpeciesToBeProcessedTable.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SpeciesToBeProcessedTable.Size = New System.Drawing.Size(168, 93)
        Me.SpeciesToBeProcessedTable.TabIndex = 108
        '
        'Column1
        '
        Me.Column1.HeaderText = "Species name"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 115
        '
        'frmSpeciesInfoPOSTUTIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 492)
        Me.Controls.Add(Me.ErrorCheckerBox2)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.CopyToFileToBeScaledTableButon)
        Me.Controls.Add(Me.CopyToSpeciesToBeComputedTableButton)
        Me.Controls.Add(Me.CopySpeciesButton)
        Me.Controls.Add(Me.FileToBeScaledTable)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SpeciesToBecomputedTable)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SpeciesToBeWrittenOutTable)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SpeciesToBeProcessedTable)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(801, 526)
        Me.Name = "frmSpeciesInfoPOSTUTIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Species Information"
        CType(Me.FileToBeScaledTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeciesToBecomputedTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeciesToBeWrittenOutTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeciesToBeProcessedTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SpeciesToBeProcessedTable As POSTUTIL.MyDataGridView
    Friend WithEvents SpeciesToBeWrittenOutTable As POSTUTIL.MyDataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SpeciesToBecomputedTable As POSTUTIL.MyDataGridView
    Friend WithEvents FileToBeScaledTable As POSTUTIL.MyDataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CopySpeciesButton As System.Windows.Forms.Button
    Friend WithEvents CopyToSpeciesToBeComputedTableButton As System.Windows.Forms.Button
    Friend WithEvents CopyToFileToBeScaledTableButon As System.Windows.Forms.Button
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpeciesComboBox As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents ErrorCheckerBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
