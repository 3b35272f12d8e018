<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXtraOptionsPOSTUTIL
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Browse2dMetfilesButton = New System.Windows.Forms.Button
        Me.BrwoseMet1dFileButton = New System.Windows.Forms.Button
        Me.BrowseCalmetFiles = New System.Windows.Forms.Button
        Me.Met2dFilesTable = New POSTUTIL.MyDataGridView
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label5 = New System.Windows.Forms.Label
        Me.Met1dFileTexBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CalmetFilesTable = New POSTUTIL.MyDataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TNH3Button = New System.Windows.Forms.RadioButton
        Me.NH3Button = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ConcentrationFileAloneButton = New System.Windows.Forms.RadioButton
        Me.MonthlyAverageConcentrationAloneButton = New System.Windows.Forms.RadioButton
        Me.BackgroundandConcentratiofileButton = New System.Windows.Forms.RadioButton
        Me.MonthlyaveragedAndFileConcentrationButton = New System.Windows.Forms.RadioButton
        Me.NoBackgroundUsedButton = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ALMApplicationButton = New System.Windows.Forms.RadioButton
        Me.OneSourceGroupButton = New System.Windows.Forms.RadioButton
        Me.AllCombinedSourcesButton = New System.Windows.Forms.RadioButton
        Me.BrowseBackgroundFileButton = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.MonthlyNH3Table = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BackgroundFileTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ErrorCheckerBox3 = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.Met2dFilesTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalmetFilesTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.MonthlyNH3Table, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(295, 499)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 13
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(400, 499)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(82, 23)
        Me.ButtonTerminate.TabIndex = 12
        Me.ButtonTerminate.Text = "Terminate"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(400, 499)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(295, 499)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Browse2dMetfilesButton)
        Me.GroupBox1.Controls.Add(Me.BrwoseMet1dFileButton)
        Me.GroupBox1.Controls.Add(Me.BrowseCalmetFiles)
        Me.GroupBox1.Controls.Add(Me.Met2dFilesTable)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Met1dFileTexBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CalmetFilesTable)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(338, 473)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Met files"
        '
        'Browse2dMetfilesButton
        '
        Me.Browse2dMetfilesButton.Location = New System.Drawing.Point(241, 314)
        Me.Browse2dMetfilesButton.Name = "Browse2dMetfilesButton"
        Me.Browse2dMetfilesButton.Size = New System.Drawing.Size(82, 23)
        Me.Browse2dMetfilesButton.TabIndex = 20
        Me.Browse2dMetfilesButton.Text = "Browse"
        Me.Browse2dMetfilesButton.UseVisualStyleBackColor = True
        '
        'BrwoseMet1dFileButton
        '
        Me.BrwoseMet1dFileButton.Location = New System.Drawing.Point(241, 219)
        Me.BrwoseMet1dFileButton.Name = "BrwoseMet1dFileButton"
        Me.BrwoseMet1dFileButton.Size = New System.Drawing.Size(82, 23)
        Me.BrwoseMet1dFileButton.TabIndex = 19
        Me.BrwoseMet1dFileButton.Text = "Browse"
        Me.BrwoseMet1dFileButton.UseVisualStyleBackColor = True
        '
        'BrowseCalmetFiles
        '
        Me.BrowseCalmetFiles.Location = New System.Drawing.Point(242, 17)
        Me.BrowseCalmetFiles.Name = "BrowseCalmetFiles"
        Me.BrowseCalmetFiles.Size = New System.Drawing.Size(82, 23)
        Me.BrowseCalmetFiles.TabIndex = 18
        Me.BrowseCalmetFiles.Text = "Browse"
        Me.BrowseCalmetFiles.UseVisualStyleBackColor = True
        '
        'Met2dFilesTable
        '
        Me.Met2dFilesTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Met2dFilesTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Met2dFilesTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Met2dFilesTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.Met2dFilesTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Met2dFilesTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Column2, Me.Column3})
        Me.Met2dFilesTable.Location = New System.Drawing.Point(9, 339)
        Me.Met2dFilesTable.Name = "Met2dFilesTable"
        Me.Met2dFilesTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Met2dFilesTable.Size = New System.Drawing.Size(314, 99)
        Me.Met2dFilesTable.TabIndex = 13
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Rel. Humidity file(s)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Temperature file(s)"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Air density file(s)"
        Me.Column3.Name = "Column3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 319)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Or enter the Met-2d file(s) name(s):"
        '
        'Met1dFileTexBox
        '
        Me.Met1dFileTexBox.Location = New System.Drawing.Point(10, 221)
        Me.Met1dFileTexBox.Name = "Met1dFileTexBox"
        Me.Met1dFileTexBox.Size = New System.Drawing.Size(216, 20)
        Me.Met1dFileTexBox.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 203)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(206, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Or enter the Met 1d data file name:"
        '
        'CalmetFilesTable
        '
        Me.CalmetFilesTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.CalmetFilesTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CalmetFilesTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalmetFilesTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.CalmetFilesTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CalmetFilesTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.CalmetFilesTable.Location = New System.Drawing.Point(10, 42)
        Me.CalmetFilesTable.Name = "CalmetFilesTable"
        Me.CalmetFilesTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CalmetFilesTable.Size = New System.Drawing.Size(314, 84)
        Me.CalmetFilesTable.TabIndex = 8
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "CALMET data file(s)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(199, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Enter the CALMET file(s) name(s):"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TNH3Button)
        Me.GroupBox2.Controls.Add(Me.NH3Button)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.BrowseBackgroundFileButton)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.MonthlyNH3Table)
        Me.GroupBox2.Controls.Add(Me.BackgroundFileTextBox)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(356, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(444, 473)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "HNO3/NO3 repartitioning"
        '
        'TNH3Button
        '
        Me.TNH3Button.AutoSize = True
        Me.TNH3Button.Location = New System.Drawing.Point(250, 400)
        Me.TNH3Button.Name = "TNH3Button"
        Me.TNH3Button.Size = New System.Drawing.Size(74, 17)
        Me.TNH3Button.TabIndex = 24
        Me.TNH3Button.TabStop = True
        Me.TNH3Button.Text = "Total NH3"
        Me.TNH3Button.UseVisualStyleBackColor = True
        '
        'NH3Button
        '
        Me.NH3Button.AutoSize = True
        Me.NH3Button.Location = New System.Drawing.Point(118, 400)
        Me.NH3Button.Name = "NH3Button"
        Me.NH3Button.Size = New System.Drawing.Size(93, 18)
        Me.NH3Button.TabIndex = 23
        Me.NH3Button.TabStop = True
        Me.NH3Button.Text = "Gaseous NH3"
        Me.NH3Button.UseCompatibleTextRendering = True
        Me.NH3Button.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ConcentrationFileAloneButton)
        Me.Panel2.Controls.Add(Me.MonthlyAverageConcentrationAloneButton)
        Me.Panel2.Controls.Add(Me.BackgroundandConcentratiofileButton)
        Me.Panel2.Controls.Add(Me.MonthlyaveragedAndFileConcentrationButton)
        Me.Panel2.Controls.Add(Me.NoBackgroundUsedButton)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(4, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(434, 223)
        Me.Panel2.TabIndex = 22
        '
        'ConcentrationFileAloneButton
        '
        Me.ConcentrationFileAloneButton.Location = New System.Drawing.Point(72, 110)
        Me.ConcentrationFileAloneButton.Name = "ConcentrationFileAloneButton"
        Me.ConcentrationFileAloneButton.Size = New System.Drawing.Size(286, 31)
        Me.ConcentrationFileAloneButton.TabIndex = 11
        Me.ConcentrationFileAloneButton.Text = "NH3 from background concentration file (listed above) will be used alone"
        Me.ConcentrationFileAloneButton.UseVisualStyleBackColor = True
        '
        'MonthlyAverageConcentrationAloneButton
        '
        Me.MonthlyAverageConcentrationAloneButton.Location = New System.Drawing.Point(72, 186)
        Me.MonthlyAverageConcentrationAloneButton.Name = "MonthlyAverageConcentrationAloneButton"
        Me.MonthlyAverageConcentrationAloneButton.Size = New System.Drawing.Size(286, 31)
        Me.MonthlyAverageConcentrationAloneButton.TabIndex = 10
        Me.MonthlyAverageConcentrationAloneButton.Text = "NH3 Monthly averaged background listed below will be used alone"
        Me.MonthlyAverageConcentrationAloneButton.UseVisualStyleBackColor = True
        '
        'BackgroundandConcentratiofileButton
        '
        Me.BackgroundandConcentratiofileButton.Location = New System.Drawing.Point(72, 73)
        Me.BackgroundandConcentratiofileButton.Name = "BackgroundandConcentratiofileButton"
        Me.BackgroundandConcentratiofileButton.Size = New System.Drawing.Size(286, 31)
        Me.BackgroundandConcentratiofileButton.TabIndex = 9
        Me.BackgroundandConcentratiofileButton.Text = "NH3 from background concentration file (listed above)  will be added to NH3 from " & _
            "concentration files"
        Me.BackgroundandConcentratiofileButton.UseVisualStyleBackColor = True
        '
        'MonthlyaveragedAndFileConcentrationButton
        '
        Me.MonthlyaveragedAndFileConcentrationButton.Location = New System.Drawing.Point(72, 147)
        Me.MonthlyaveragedAndFileConcentrationButton.Name = "MonthlyaveragedAndFileConcentrationButton"
        Me.MonthlyaveragedAndFileConcentrationButton.Size = New System.Drawing.Size(286, 31)
        Me.MonthlyaveragedAndFileConcentrationButton.TabIndex = 8
        Me.MonthlyaveragedAndFileConcentrationButton.Text = "NH3 Monthly averaged background listed below will be added to NH3 from concentrat" & _
            "ion files "
        Me.MonthlyaveragedAndFileConcentrationButton.UseVisualStyleBackColor = True
        '
        'NoBackgroundUsedButton
        '
        Me.NoBackgroundUsedButton.Checked = True
        Me.NoBackgroundUsedButton.Location = New System.Drawing.Point(72, 35)
        Me.NoBackgroundUsedButton.Name = "NoBackgroundUsedButton"
        Me.NoBackgroundUsedButton.Size = New System.Drawing.Size(286, 32)
        Me.NoBackgroundUsedButton.TabIndex = 7
        Me.NoBackgroundUsedButton.TabStop = True
        Me.NoBackgroundUsedButton.Text = "No background will be used. Only NH3 or TNH3 from the concentration files."
        Me.NoBackgroundUsedButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(212, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Select the input source of Ammonia:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ALMApplicationButton)
        Me.Panel1.Controls.Add(Me.OneSourceGroupButton)
        Me.Panel1.Controls.Add(Me.AllCombinedSourcesButton)
        Me.Panel1.Location = New System.Drawing.Point(118, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(195, 65)
        Me.Panel1.TabIndex = 21
        '
        'ALMApplicationButton
        '
        Me.ALMApplicationButton.AutoSize = True
        Me.ALMApplicationButton.Location = New System.Drawing.Point(16, 43)
        Me.ALMApplicationButton.Name = "ALMApplicationButton"
        Me.ALMApplicationButton.Size = New System.Drawing.Size(156, 17)
        Me.ALMApplicationButton.TabIndex = 3
        Me.ALMApplicationButton.Text = "ALM application in one step"
        Me.ALMApplicationButton.UseVisualStyleBackColor = True
        '
        'OneSourceGroupButton
        '
        Me.OneSourceGroupButton.AutoSize = True
        Me.OneSourceGroupButton.Location = New System.Drawing.Point(16, 23)
        Me.OneSourceGroupButton.Name = "OneSourceGroupButton"
        Me.OneSourceGroupButton.Size = New System.Drawing.Size(110, 17)
        Me.OneSourceGroupButton.TabIndex = 2
        Me.OneSourceGroupButton.Text = "One source group"
        Me.OneSourceGroupButton.UseVisualStyleBackColor = True
        '
        'AllCombinedSourcesButton
        '
        Me.AllCombinedSourcesButton.AutoSize = True
        Me.AllCombinedSourcesButton.Checked = True
        Me.AllCombinedSourcesButton.Location = New System.Drawing.Point(16, 3)
        Me.AllCombinedSourcesButton.Name = "AllCombinedSourcesButton"
        Me.AllCombinedSourcesButton.Size = New System.Drawing.Size(125, 17)
        Me.AllCombinedSourcesButton.TabIndex = 1
        Me.AllCombinedSourcesButton.TabStop = True
        Me.AllCombinedSourcesButton.Text = "All combined sources"
        Me.AllCombinedSourcesButton.UseVisualStyleBackColor = True
        '
        'BrowseBackgroundFileButton
        '
        Me.BrowseBackgroundFileButton.Location = New System.Drawing.Point(357, 103)
        Me.BrowseBackgroundFileButton.Name = "BrowseBackgroundFileButton"
        Me.BrowseBackgroundFileButton.Size = New System.Drawing.Size(82, 23)
        Me.BrowseBackgroundFileButton.TabIndex = 20
        Me.BrowseBackgroundFileButton.Text = "Browse"
        Me.BrowseBackgroundFileButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 359)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(401, 26)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Default monthly (12 values) background ammonia concentration (ppb)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "used fo" & _
            "r HNO3/NO3 partition (need to choose one or the other):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MonthlyNH3Table
        '
        Me.MonthlyNH3Table.AllowUserToAddRows = False
        Me.MonthlyNH3Table.AllowUserToDeleteRows = False
        Me.MonthlyNH3Table.AllowUserToResizeColumns = False
        Me.MonthlyNH3Table.AllowUserToResizeRows = False
        Me.MonthlyNH3Table.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MonthlyNH3Table.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.MonthlyNH3Table.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MonthlyNH3Table.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.Format = "N3"
        DataGridViewCellStyle19.NullValue = "0"
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MonthlyNH3Table.DefaultCellStyle = DataGridViewCellStyle19
        Me.MonthlyNH3Table.Location = New System.Drawing.Point(9, 423)
        Me.MonthlyNH3Table.MultiSelect = False
        Me.MonthlyNH3Table.Name = "MonthlyNH3Table"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.NullValue = "rt"
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MonthlyNH3Table.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.MonthlyNH3Table.RowHeadersVisible = False
        Me.MonthlyNH3Table.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.MonthlyNH3Table.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MonthlyNH3Table.Size = New System.Drawing.Size(420, 42)
        Me.MonthlyNH3Table.TabIndex = 12
        '
        'Column1
        '
        Me.Column1.HeaderText = "Jan"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 35
        '
        'Column4
        '
        Me.Column4.HeaderText = "Feb"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 35
        '
        'Column5
        '
        Me.Column5.HeaderText = "Mar"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 35
        '
        'Column6
        '
        Me.Column6.HeaderText = "Apr"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 35
        '
        'Column7
        '
        Me.Column7.HeaderText = "May"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 35
        '
        'Column8
        '
        Me.Column8.HeaderText = "Jun"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 35
        '
        'Column9
        '
        Me.Column9.HeaderText = "July"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 35
        '
        'Column10
        '
        Me.Column10.HeaderText = "Aug"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 35
        '
        'Column11
        '
        Me.Column11.HeaderText = "Sep"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 35
        '
        'Column12
        '
        Me.Column12.HeaderText = "Oct"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 35
        '
        'Column13
        '
        Me.Column13.HeaderText = "Nov"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 35
        '
        'Column14
        '
        Me.Column14.HeaderText = "Dec"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 35
        '
        'BackgroundFileTextBox
        '
        Me.BackgroundFileTextBox.Location = New System.Drawing.Point(9, 104)
        Me.BackgroundFileTextBox.Name = "BackgroundFileTextBox"
        Me.BackgroundFileTextBox.Size = New System.Drawing.Size(331, 20)
        Me.BackgroundFileTextBox.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Enter a time-varying file of background concentrations:"
        '
        'ErrorCheckerBox3
        '
        Me.ErrorCheckerBox3.AutoSize = True
        Me.ErrorCheckerBox3.Checked = True
        Me.ErrorCheckerBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerBox3.Location = New System.Drawing.Point(12, 503)
        Me.ErrorCheckerBox3.Name = "ErrorCheckerBox3"
        Me.ErrorCheckerBox3.Size = New System.Drawing.Size(153, 17)
        Me.ErrorCheckerBox3.TabIndex = 42
        Me.ErrorCheckerBox3.Text = "Enable Form Error Checker"
        Me.ErrorCheckerBox3.UseVisualStyleBackColor = True
        '
        'frmXtraOptionsPOSTUTIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 530)
        Me.Controls.Add(Me.ErrorCheckerBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonOK)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(820, 564)
        Me.Name = "frmXtraOptionsPOSTUTIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extra Processing Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Met2dFilesTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalmetFilesTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MonthlyNH3Table, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Met1dFileTexBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CalmetFilesTable As POSTUTIL.MyDataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Met2dFilesTable As POSTUTIL.MyDataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Browse2dMetfilesButton As System.Windows.Forms.Button
    Friend WithEvents BrwoseMet1dFileButton As System.Windows.Forms.Button
    Friend WithEvents BrowseCalmetFiles As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ALMApplicationButton As System.Windows.Forms.RadioButton
    Friend WithEvents OneSourceGroupButton As System.Windows.Forms.RadioButton
    Friend WithEvents AllCombinedSourcesButton As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MonthlyaveragedAndFileConcentrationButton As System.Windows.Forms.RadioButton
    Friend WithEvents NoBackgroundUsedButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MonthlyAverageConcentrationAloneButton As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundandConcentratiofileButton As System.Windows.Forms.RadioButton
    Friend WithEvents ConcentrationFileAloneButton As System.Windows.Forms.RadioButton
    Friend WithEvents MonthlyNH3Table As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BrowseBackgroundFileButton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ErrorCheckerBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TNH3Button As System.Windows.Forms.RadioButton
    Friend WithEvents NH3Button As System.Windows.Forms.RadioButton
End Class
