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

        <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Me.ListOutputFile = New System.Windows.Forms.TextBox()
        Me.DataOutputFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveAsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExitFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SequentialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GridSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputDataFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessingOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoastProcessingOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FinalFormatNoButton = New System.Windows.Forms.RadioButton()
        Me.FinalFormatYesButton = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ProcessCoastLineNoButton = New System.Windows.Forms.RadioButton()
        Me.ProcessCoastLineYesButton = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox()
        Me.SeqButton = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuMain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GroupBox2.Location = New System.Drawing.Point(25, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(584, 93)
        Me.GroupBox2.TabIndex = 27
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
        Me.ParameterFile.Size = New System.Drawing.Size(334, 20)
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
        Me.ExecutableFile.Size = New System.Drawing.Size(334, 20)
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
        Me.CurrentDirectory.Size = New System.Drawing.Size(334, 20)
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
        Me.GroupBox4.Location = New System.Drawing.Point(25, 393)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(584, 41)
        Me.GroupBox4.TabIndex = 29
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
        Me.GroupBox3.Controls.Add(Me.ListOutputFile)
        Me.GroupBox3.Controls.Add(Me.DataOutputFile)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(25, 246)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 141)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output Files"
        '
        '
        '
        '
        '
        '
        '
        '
        '
        'ListOutputFile
        '
        Me.ListOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListOutputFile.Location = New System.Drawing.Point(149, 59)
        Me.ListOutputFile.Name = "ListOutputFile"
        Me.ListOutputFile.Size = New System.Drawing.Size(333, 20)
        Me.ListOutputFile.TabIndex = 11
        '
        'DataOutputFile
        '
        Me.DataOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataOutputFile.Location = New System.Drawing.Point(149, 33)
        Me.DataOutputFile.Name = "DataOutputFile"
        Me.DataOutputFile.Size = New System.Drawing.Size(333, 20)
        Me.DataOutputFile.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Land use data file:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 62)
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
        Me.Label1.Location = New System.Drawing.Point(190, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(291, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "---------- sApp General Information ----------"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuMain
        '
        Me.MenuMain.BackColor = System.Drawing.Color.Transparent
        Me.MenuMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InputToolStripMenuItem, Me.RunToolStripMenuItem, Me.UtilitiesToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuMain.Size = New System.Drawing.Size(641, 24)
        Me.MenuMain.TabIndex = 30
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
        'InputToolStripMenuItem
        '
        Me.InputToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SequentialToolStripMenuItem, Me.ToolStripSeparator2, Me.GridSettingsToolStripMenuItem, Me.InputDataFilesToolStripMenuItem, Me.ProcessingOptionsToolStripMenuItem, Me.CoastProcessingOptionsToolStripMenuItem})
        Me.InputToolStripMenuItem.Name = "InputToolStripMenuItem"
        Me.InputToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.InputToolStripMenuItem.Text = "Input"
        '
        'SequentialToolStripMenuItem
        '
        Me.SequentialToolStripMenuItem.Name = "SequentialToolStripMenuItem"
        Me.SequentialToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SequentialToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.SequentialToolStripMenuItem.Text = "Sequential"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(260, 6)
        '
        'GridSettingsToolStripMenuItem
        '
        Me.GridSettingsToolStripMenuItem.Name = "GridSettingsToolStripMenuItem"
        Me.GridSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GridSettingsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.GridSettingsToolStripMenuItem.Text = "Grid settings"
        '
        'InputDataFilesToolStripMenuItem
        '
        Me.InputDataFilesToolStripMenuItem.Name = "InputDataFilesToolStripMenuItem"
        Me.InputDataFilesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.InputDataFilesToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.InputDataFilesToolStripMenuItem.Text = "Input Data files"
        '
        'ProcessingOptionsToolStripMenuItem
        '
        Me.ProcessingOptionsToolStripMenuItem.Name = "ProcessingOptionsToolStripMenuItem"
        Me.ProcessingOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ProcessingOptionsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ProcessingOptionsToolStripMenuItem.Text = "Processing Options"
        '
        'CoastProcessingOptionsToolStripMenuItem
        '
        Me.CoastProcessingOptionsToolStripMenuItem.Name = "CoastProcessingOptionsToolStripMenuItem"
        Me.CoastProcessingOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.CoastProcessingOptionsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.CoastProcessingOptionsToolStripMenuItem.Text = "Coast line Processing Options"
        '
        '
        '
        'RunToolStripMenuItem
        '
        Me.RunToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunAppToolStripMenuItem})
        Me.RunToolStripMenuItem.Name = "RunToolStripMenuItem"
        Me.RunToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.RunToolStripMenuItem.Text = "Run"
        '
        'RunAppToolStripMenuItem
        '
        Me.RunAppToolStripMenuItem.Name = "RunAppToolStripMenuItem"
        Me.RunAppToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RunAppToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RunAppToolStripMenuItem.Text = "Run sApp"
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewFileToolStripMenuItem, Me.EditFileToolStripMenuItem})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        '
        'ViewFileToolStripMenuItem
        '
        Me.ViewFileToolStripMenuItem.Name = "ViewFileToolStripMenuItem"
        Me.ViewFileToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.ViewFileToolStripMenuItem.Text = "View File..."
        '
        'EditFileToolStripMenuItem
        '
        Me.EditFileToolStripMenuItem.Name = "EditFileToolStripMenuItem"
        Me.EditFileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.EditFileToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EditFileToolStripMenuItem.Text = "Edit File..."
        '
        '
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(25, 151)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(582, 89)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Extra processing options"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FinalFormatNoButton)
        Me.Panel2.Controls.Add(Me.FinalFormatYesButton)
        Me.Panel2.Location = New System.Drawing.Point(391, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(121, 26)
        Me.Panel2.TabIndex = 33
        '
        'FinalFormatNoButton
        '
        Me.FinalFormatNoButton.AutoSize = True
        Me.FinalFormatNoButton.Checked = True
        Me.FinalFormatNoButton.Location = New System.Drawing.Point(71, 3)
        Me.FinalFormatNoButton.Name = "FinalFormatNoButton"
        Me.FinalFormatNoButton.Size = New System.Drawing.Size(41, 17)
        Me.FinalFormatNoButton.TabIndex = 28
        Me.FinalFormatNoButton.TabStop = True
        Me.FinalFormatNoButton.Text = "No"
        Me.FinalFormatNoButton.UseVisualStyleBackColor = True
        '
        'FinalFormatYesButton
        '
        Me.FinalFormatYesButton.AutoSize = True
        Me.FinalFormatYesButton.Location = New System.Drawing.Point(19, 3)
        Me.FinalFormatYesButton.Name = "FinalFormatYesButton"
        Me.FinalFormatYesButton.Size = New System.Drawing.Size(46, 17)
        Me.FinalFormatYesButton.TabIndex = 27
        Me.FinalFormatYesButton.Text = "Yes"
        Me.FinalFormatYesButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ProcessCoastLineNoButton)
        Me.Panel1.Controls.Add(Me.ProcessCoastLineYesButton)
        Me.Panel1.Location = New System.Drawing.Point(391, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(121, 26)
        Me.Panel1.TabIndex = 32
        '
        'ProcessCoastLineNoButton
        '
        Me.ProcessCoastLineNoButton.AutoSize = True
        Me.ProcessCoastLineNoButton.Checked = True
        Me.ProcessCoastLineNoButton.Location = New System.Drawing.Point(71, 7)
        Me.ProcessCoastLineNoButton.Name = "ProcessCoastLineNoButton"
        Me.ProcessCoastLineNoButton.Size = New System.Drawing.Size(41, 17)
        Me.ProcessCoastLineNoButton.TabIndex = 33
        Me.ProcessCoastLineNoButton.TabStop = True
        Me.ProcessCoastLineNoButton.Text = "No"
        Me.ProcessCoastLineNoButton.UseVisualStyleBackColor = True
        '
        'ProcessCoastLineYesButton
        '
        Me.ProcessCoastLineYesButton.AutoSize = True
        Me.ProcessCoastLineYesButton.Location = New System.Drawing.Point(19, 7)
        Me.ProcessCoastLineYesButton.Name = "ProcessCoastLineYesButton"
        Me.ProcessCoastLineYesButton.Size = New System.Drawing.Size(46, 17)
        Me.ProcessCoastLineYesButton.TabIndex = 32
        Me.ProcessCoastLineYesButton.Text = "Yes"
        Me.ProcessCoastLineYesButton.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(195, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Do you need to process coastline data?"
        '
        '
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(14, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(284, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Is the output file the final land use file (fractional land use)?"
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(25, 480)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 113
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'SeqButton
        '
        Me.SeqButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeqButton.Location = New System.Drawing.Point(214, 466)
        Me.SeqButton.Name = "SeqButton"
        Me.SeqButton.Size = New System.Drawing.Size(221, 31)
        Me.SeqButton.TabIndex = 114
        Me.SeqButton.Text = "Start Sequential Mode"
        Me.SeqButton.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 509)
        Me.Controls.Add(Me.SeqButton)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Untitled-sApp"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents DataOutputFile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuExitFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SequentialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProcessingOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoastProcessingOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputDataFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FinalFormatNoButton As System.Windows.Forms.RadioButton
    Friend WithEvents FinalFormatYesButton As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ProcessCoastLineNoButton As System.Windows.Forms.RadioButton
    Friend WithEvents ProcessCoastLineYesButton As System.Windows.Forms.RadioButton
    Friend WithEvents ViewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents SeqButton As System.Windows.Forms.Button
End Class
