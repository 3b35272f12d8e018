<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveAsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExitFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BrowsePmt = New System.Windows.Forms.Button()
        Me.BrowseExe = New System.Windows.Forms.Button()
        Me.ParameterFile = New System.Windows.Forms.TextBox()
        Me.BrowseFolder = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ExecutableFile = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CurrentDirectory = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ConvertToUpperCaseButtonNo = New System.Windows.Forms.RadioButton()
        Me.ConvertToUpperCaseButtonYes = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BrowseInp = New System.Windows.Forms.Button()
        Me.ListOutputFile = New System.Windows.Forms.TextBox()
        Me.DataOutputFileBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.JulianDayEnd = New System.Windows.Forms.Label()
        Me.JulianDayStart = New System.Windows.Forms.Label()
        Me.EndDateBox = New System.Windows.Forms.DateTimePicker()
        Me.StartDateBox = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.StationsCodesList = New System.Windows.Forms.DataGridView()
        Me.StationsCodes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtractSpecifiedStationsButton = New System.Windows.Forms.RadioButton()
        Me.ExtractAllStationsInFileButton = New System.Windows.Forms.RadioButton()
        Me.ExtractAllStationsInStatesButton = New System.Windows.Forms.RadioButton()
        Me.MenuMain.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.StationsCodesList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuMain
        '
        Me.MenuMain.BackColor = System.Drawing.Color.Transparent
        Me.MenuMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.UtilitiesToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuMain.Size = New System.Drawing.Size(627, 24)
        Me.MenuMain.TabIndex = 35
        Me.MenuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNewFile, Me.MenuOpenFile, Me.MenuSaveFile, Me.MenuSaveAsFile, Me.ToolStripSeparator1, Me.MenuExitFile})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'MenuNewFile
        '
        Me.MenuNewFile.Name = "MenuNewFile"
        Me.MenuNewFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuNewFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuNewFile.Text = "New"
        '
        'MenuOpenFile
        '
        Me.MenuOpenFile.Name = "MenuOpenFile"
        Me.MenuOpenFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuOpenFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuOpenFile.Text = "Open..."
        '
        'MenuSaveFile
        '
        Me.MenuSaveFile.Name = "MenuSaveFile"
        Me.MenuSaveFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuSaveFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuSaveFile.Text = "Save"
        '
        'MenuSaveAsFile
        '
        Me.MenuSaveAsFile.Name = "MenuSaveAsFile"
        Me.MenuSaveAsFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuSaveAsFile.Text = "Save As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'MenuExitFile
        '
        Me.MenuExitFile.Name = "MenuExitFile"
        Me.MenuExitFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MenuExitFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuExitFile.Text = "Exit"
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewFileToolStripMenuItem})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        '
        'ViewFileToolStripMenuItem
        '
        Me.ViewFileToolStripMenuItem.Name = "ViewFileToolStripMenuItem"
        Me.ViewFileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ViewFileToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ViewFileToolStripMenuItem.Text = "View/Edit File..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpManualToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpManualToolStripMenuItem
        '
        Me.HelpManualToolStripMenuItem.Name = "HelpManualToolStripMenuItem"
        Me.HelpManualToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpManualToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HelpManualToolStripMenuItem.Text = "sApp Help"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutMenuItem.Text = "About sApp"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BrowsePmt)
        Me.GroupBox2.Controls.Add(Me.BrowseExe)
        Me.GroupBox2.Controls.Add(Me.ParameterFile)
        Me.GroupBox2.Controls.Add(Me.BrowseFolder)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ExecutableFile)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.CurrentDirectory)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(25, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(584, 93)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Setup"
        '
        'BrowsePmt
        '
        Me.BrowsePmt.Location = New System.Drawing.Point(503, 61)
        Me.BrowsePmt.Name = "BrowsePmt"
        Me.BrowsePmt.Size = New System.Drawing.Size(75, 23)
        Me.BrowsePmt.TabIndex = 26
        Me.BrowsePmt.Text = "Browse"
        Me.BrowsePmt.UseVisualStyleBackColor = True
        '
        'BrowseExe
        '
        Me.BrowseExe.Location = New System.Drawing.Point(503, 37)
        Me.BrowseExe.Name = "BrowseExe"
        Me.BrowseExe.Size = New System.Drawing.Size(75, 23)
        Me.BrowseExe.TabIndex = 25
        Me.BrowseExe.Text = "Browse"
        Me.BrowseExe.UseVisualStyleBackColor = True
        '
        'ParameterFile
        '
        Me.ParameterFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParameterFile.Location = New System.Drawing.Point(149, 63)
        Me.ParameterFile.Name = "ParameterFile"
        Me.ParameterFile.Size = New System.Drawing.Size(317, 20)
        Me.ParameterFile.TabIndex = 5
        '
        'BrowseFolder
        '
        Me.BrowseFolder.Location = New System.Drawing.Point(503, 13)
        Me.BrowseFolder.Name = "BrowseFolder"
        Me.BrowseFolder.Size = New System.Drawing.Size(75, 23)
        Me.BrowseFolder.TabIndex = 12
        Me.BrowseFolder.Text = "Browse"
        Me.BrowseFolder.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Current working directory:"
        '
        'ExecutableFile
        '
        Me.ExecutableFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExecutableFile.Location = New System.Drawing.Point(149, 40)
        Me.ExecutableFile.Name = "ExecutableFile"
        Me.ExecutableFile.Size = New System.Drawing.Size(317, 20)
        Me.ExecutableFile.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Executable File:"
        '
        'CurrentDirectory
        '
        Me.CurrentDirectory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentDirectory.Location = New System.Drawing.Point(149, 16)
        Me.CurrentDirectory.Name = "CurrentDirectory"
        Me.CurrentDirectory.Size = New System.Drawing.Size(317, 20)
        Me.CurrentDirectory.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Parameter File:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.ConvertToUpperCaseButtonNo)
        Me.GroupBox4.Controls.Add(Me.ConvertToUpperCaseButtonYes)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox4.Location = New System.Drawing.Point(25, 278)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(584, 41)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Case"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Convert File Names to Upper Case ?"
        '
        'ConvertToUpperCaseButtonNo
        '
        Me.ConvertToUpperCaseButtonNo.AutoSize = True
        Me.ConvertToUpperCaseButtonNo.Checked = True
        Me.ConvertToUpperCaseButtonNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertToUpperCaseButtonNo.Location = New System.Drawing.Point(303, 18)
        Me.ConvertToUpperCaseButtonNo.Name = "ConvertToUpperCaseButtonNo"
        Me.ConvertToUpperCaseButtonNo.Size = New System.Drawing.Size(39, 17)
        Me.ConvertToUpperCaseButtonNo.TabIndex = 1
        Me.ConvertToUpperCaseButtonNo.TabStop = True
        Me.ConvertToUpperCaseButtonNo.Text = "No"
        Me.ConvertToUpperCaseButtonNo.UseVisualStyleBackColor = True
        '
        'ConvertToUpperCaseButtonYes
        '
        Me.ConvertToUpperCaseButtonYes.AutoSize = True
        Me.ConvertToUpperCaseButtonYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertToUpperCaseButtonYes.Location = New System.Drawing.Point(241, 18)
        Me.ConvertToUpperCaseButtonYes.Name = "ConvertToUpperCaseButtonYes"
        Me.ConvertToUpperCaseButtonYes.Size = New System.Drawing.Size(43, 17)
        Me.ConvertToUpperCaseButtonYes.TabIndex = 0
        Me.ConvertToUpperCaseButtonYes.Text = "Yes"
        Me.ConvertToUpperCaseButtonYes.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BrowseInp)
        Me.GroupBox3.Controls.Add(Me.ListOutputFile)
        Me.GroupBox3.Controls.Add(Me.DataOutputFileBox)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(25, 175)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 97)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Input/Output Files"
        '
        'BrowseInp
        '
        Me.BrowseInp.Location = New System.Drawing.Point(503, 31)
        Me.BrowseInp.Name = "BrowseInp"
        Me.BrowseInp.Size = New System.Drawing.Size(75, 23)
        Me.BrowseInp.TabIndex = 27
        Me.BrowseInp.Text = "Browse"
        Me.BrowseInp.UseVisualStyleBackColor = True
        '
        'ListOutputFile
        '
        Me.ListOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListOutputFile.Location = New System.Drawing.Point(149, 63)
        Me.ListOutputFile.Name = "ListOutputFile"
        Me.ListOutputFile.Size = New System.Drawing.Size(317, 20)
        Me.ListOutputFile.TabIndex = 11
        '
        'DataOutputFileBox
        '
        Me.DataOutputFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataOutputFileBox.Location = New System.Drawing.Point(149, 33)
        Me.DataOutputFileBox.Name = "DataOutputFileBox"
        Me.DataOutputFileBox.Size = New System.Drawing.Size(317, 20)
        Me.DataOutputFileBox.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Input Data file name:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "List Output File:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(186, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(291, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "---------- sApp General Information ----------"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.JulianDayEnd)
        Me.GroupBox1.Controls.Add(Me.JulianDayStart)
        Me.GroupBox1.Controls.Add(Me.EndDateBox)
        Me.GroupBox1.Controls.Add(Me.StartDateBox)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(25, 325)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 122)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Processing Period"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(442, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Julian Day"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(125, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Julian Day "
        '
        'JulianDayEnd
        '
        Me.JulianDayEnd.AutoSize = True
        Me.JulianDayEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayEnd.Location = New System.Drawing.Point(504, 94)
        Me.JulianDayEnd.Name = "JulianDayEnd"
        Me.JulianDayEnd.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayEnd.TabIndex = 37
        Me.JulianDayEnd.Text = "---"
        '
        'JulianDayStart
        '
        Me.JulianDayStart.AutoSize = True
        Me.JulianDayStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayStart.Location = New System.Drawing.Point(191, 94)
        Me.JulianDayStart.Name = "JulianDayStart"
        Me.JulianDayStart.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayStart.TabIndex = 36
        Me.JulianDayStart.Text = "---"
        '
        'EndDateBox
        '
        Me.EndDateBox.Location = New System.Drawing.Point(390, 62)
        Me.EndDateBox.Name = "EndDateBox"
        Me.EndDateBox.Size = New System.Drawing.Size(171, 20)
        Me.EndDateBox.TabIndex = 35
        '
        'StartDateBox
        '
        Me.StartDateBox.CustomFormat = "D"
        Me.StartDateBox.Location = New System.Drawing.Point(93, 62)
        Me.StartDateBox.Name = "StartDateBox"
        Me.StartDateBox.Size = New System.Drawing.Size(171, 20)
        Me.StartDateBox.TabIndex = 34
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(308, 66)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Date:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 66)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Date:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(438, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "END TIME:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(121, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 13)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "START TIME:"
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.RunButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(199, 563)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(220, 34)
        Me.RunButton.TabIndex = 37
        Me.RunButton.Text = "Run Pxtract"
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.StationsCodesList)
        Me.GroupBox5.Controls.Add(Me.ExtractSpecifiedStationsButton)
        Me.GroupBox5.Controls.Add(Me.ExtractAllStationsInFileButton)
        Me.GroupBox5.Controls.Add(Me.ExtractAllStationsInStatesButton)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox5.Location = New System.Drawing.Point(25, 453)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(584, 94)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Stations options"
        '
        'StationsCodesList
        '
        Me.StationsCodesList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.StationsCodesList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StationsCodesList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StationsCodes})
        Me.StationsCodesList.Enabled = False
        Me.StationsCodesList.Location = New System.Drawing.Point(389, 19)
        Me.StationsCodesList.Name = "StationsCodesList"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.StationsCodesList.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.StationsCodesList.Size = New System.Drawing.Size(175, 68)
        Me.StationsCodesList.TabIndex = 3
        '
        'StationsCodes
        '
        Me.StationsCodes.HeaderText = "State(s) codes"
        Me.StationsCodes.Name = "StationsCodes"
        Me.StationsCodes.Width = 130
        '
        'ExtractSpecifiedStationsButton
        '
        Me.ExtractSpecifiedStationsButton.AutoSize = True
        Me.ExtractSpecifiedStationsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractSpecifiedStationsButton.Location = New System.Drawing.Point(21, 47)
        Me.ExtractSpecifiedStationsButton.Name = "ExtractSpecifiedStationsButton"
        Me.ExtractSpecifiedStationsButton.Size = New System.Drawing.Size(234, 17)
        Me.ExtractSpecifiedStationsButton.TabIndex = 2
        Me.ExtractSpecifiedStationsButton.TabStop = True
        Me.ExtractSpecifiedStationsButton.Text = "Extract specified stations specified in the list."
        Me.ExtractSpecifiedStationsButton.UseVisualStyleBackColor = True
        '
        'ExtractAllStationsInFileButton
        '
        Me.ExtractAllStationsInFileButton.AutoSize = True
        Me.ExtractAllStationsInFileButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractAllStationsInFileButton.Location = New System.Drawing.Point(21, 70)
        Me.ExtractAllStationsInFileButton.Name = "ExtractAllStationsInFileButton"
        Me.ExtractAllStationsInFileButton.Size = New System.Drawing.Size(200, 17)
        Me.ExtractAllStationsInFileButton.TabIndex = 1
        Me.ExtractAllStationsInFileButton.TabStop = True
        Me.ExtractAllStationsInFileButton.Text = "Extract all stations in the TD3240 file."
        Me.ExtractAllStationsInFileButton.UseVisualStyleBackColor = True
        '
        'ExtractAllStationsInStatesButton
        '
        Me.ExtractAllStationsInStatesButton.AutoSize = True
        Me.ExtractAllStationsInStatesButton.Checked = True
        Me.ExtractAllStationsInStatesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractAllStationsInStatesButton.Location = New System.Drawing.Point(20, 24)
        Me.ExtractAllStationsInStatesButton.Name = "ExtractAllStationsInStatesButton"
        Me.ExtractAllStationsInStatesButton.Size = New System.Drawing.Size(260, 17)
        Me.ExtractAllStationsInStatesButton.TabIndex = 0
        Me.ExtractAllStationsInStatesButton.TabStop = True
        Me.ExtractAllStationsInStatesButton.Text = "Extract all stations within states specified in the list"
        Me.ExtractAllStationsInStatesButton.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 619)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Untitled - sApp"
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.StationsCodesList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuExitFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BrowsePmt As System.Windows.Forms.Button
    Friend WithEvents BrowseExe As System.Windows.Forms.Button
    Friend WithEvents ParameterFile As System.Windows.Forms.TextBox
    Friend WithEvents BrowseFolder As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ExecutableFile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CurrentDirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ConvertToUpperCaseButtonNo As System.Windows.Forms.RadioButton
    Friend WithEvents ConvertToUpperCaseButtonYes As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ListOutputFile As System.Windows.Forms.TextBox
    Friend WithEvents DataOutputFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents JulianDayEnd As System.Windows.Forms.Label
    Friend WithEvents JulianDayStart As System.Windows.Forms.Label
    Friend WithEvents EndDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BrowseInp As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ExtractAllStationsInStatesButton As System.Windows.Forms.RadioButton
    Friend WithEvents ExtractSpecifiedStationsButton As System.Windows.Forms.RadioButton
    Friend WithEvents ExtractAllStationsInFileButton As System.Windows.Forms.RadioButton
    Friend WithEvents StationsCodesList As System.Windows.Forms.DataGridView
    Friend WithEvents StationsCodes As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
