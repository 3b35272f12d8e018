<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneralInfoPOSTUTIL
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
        Me.MenuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSetWorkingDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveAsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExitFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SequentialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.IinputsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeciesInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XtraOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunPOSTUTILToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POSTUTILManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutPOSTUTILMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ExeFileLabel = New System.Windows.Forms.Label()
        Me.ParamFileLabel = New System.Windows.Forms.Label()
        Me.DataFileLabel = New System.Windows.Forms.Label()
        Me.ListFileLabel = New System.Windows.Forms.Label()
        Me.BackgroundFileLabel = New System.Windows.Forms.Label()
        Me.CurrentDirectoryLabel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.StartMonthLabel = New System.Windows.Forms.Label()
        Me.StartDayLabel = New System.Windows.Forms.Label()
        Me.StartHourLabel = New System.Windows.Forms.Label()
        Me.PeriodLengthLabel = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.StartYearLabel = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SpeciesProcessedLabel = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.SpeciesWrittenOutLabel = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.SpeciesComputedLabel = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.MenuMain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuMain
        '
        Me.MenuMain.BackColor = System.Drawing.Color.Transparent
        Me.MenuMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InputToolStripMenuItem, Me.RunToolStripMenuItem, Me.UtilitiesToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuMain.Size = New System.Drawing.Size(757, 24)
        Me.MenuMain.TabIndex = 21
        Me.MenuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSetWorkingDir, Me.ToolStripSeparator4, Me.MenuNewFile, Me.MenuOpenFile, Me.MenuSaveFile, Me.MenuSaveAsFile, Me.ToolStripSeparator1, Me.MenuExitFile})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'MenuSetWorkingDir
        '
        Me.MenuSetWorkingDir.Name = "MenuSetWorkingDir"
        Me.MenuSetWorkingDir.Size = New System.Drawing.Size(211, 22)
        Me.MenuSetWorkingDir.Text = "Change Working Directory"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(208, 6)
        '
        'MenuNewFile
        '
        Me.MenuNewFile.Name = "MenuNewFile"
        Me.MenuNewFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuNewFile.Size = New System.Drawing.Size(211, 22)
        Me.MenuNewFile.Text = "New"
        '
        'MenuOpenFile
        '
        Me.MenuOpenFile.Name = "MenuOpenFile"
        Me.MenuOpenFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuOpenFile.Size = New System.Drawing.Size(211, 22)
        Me.MenuOpenFile.Text = "Open..."
        '
        'MenuSaveFile
        '
        Me.MenuSaveFile.Name = "MenuSaveFile"
        Me.MenuSaveFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuSaveFile.Size = New System.Drawing.Size(211, 22)
        Me.MenuSaveFile.Text = "Save"
        '
        'MenuSaveAsFile
        '
        Me.MenuSaveAsFile.Name = "MenuSaveAsFile"
        Me.MenuSaveAsFile.Size = New System.Drawing.Size(211, 22)
        Me.MenuSaveAsFile.Text = "Save As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(208, 6)
        '
        'MenuExitFile
        '
        Me.MenuExitFile.Name = "MenuExitFile"
        Me.MenuExitFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MenuExitFile.Size = New System.Drawing.Size(211, 22)
        Me.MenuExitFile.Text = "Exit"
        '
        'InputToolStripMenuItem
        '
        Me.InputToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SequentialToolStripMenuItem, Me.ToolStripSeparator2, Me.IinputsToolStripMenuItem, Me.SpeciesInfoToolStripMenuItem, Me.XtraOptionsToolStripMenuItem})
        Me.InputToolStripMenuItem.Name = "InputToolStripMenuItem"
        Me.InputToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.InputToolStripMenuItem.Text = "Input"
        '
        'SequentialToolStripMenuItem
        '
        Me.SequentialToolStripMenuItem.Name = "SequentialToolStripMenuItem"
        Me.SequentialToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SequentialToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.SequentialToolStripMenuItem.Text = "Sequential"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(238, 6)
        '
        'IinputsToolStripMenuItem
        '
        Me.IinputsToolStripMenuItem.Name = "IinputsToolStripMenuItem"
        Me.IinputsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.IinputsToolStripMenuItem.Text = "Inputs"
        '
        'SpeciesInfoToolStripMenuItem
        '
        Me.SpeciesInfoToolStripMenuItem.Name = "SpeciesInfoToolStripMenuItem"
        Me.SpeciesInfoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.SpeciesInfoToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.SpeciesInfoToolStripMenuItem.Text = "Species information"
        '
        'XtraOptionsToolStripMenuItem
        '
        Me.XtraOptionsToolStripMenuItem.Name = "XtraOptionsToolStripMenuItem"
        Me.XtraOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.XtraOptionsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.XtraOptionsToolStripMenuItem.Text = "Extra processing options"
        '
        'RunToolStripMenuItem
        '
        Me.RunToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunPOSTUTILToolStripMenuItem})
        Me.RunToolStripMenuItem.Name = "RunToolStripMenuItem"
        Me.RunToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.RunToolStripMenuItem.Text = "Run"
        '
        'RunPOSTUTILToolStripMenuItem
        '
        Me.RunPOSTUTILToolStripMenuItem.Name = "RunPOSTUTILToolStripMenuItem"
        Me.RunPOSTUTILToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RunPOSTUTILToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RunPOSTUTILToolStripMenuItem.Text = "Run POSTUTIL"
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewFileToolStripMenuItem, Me.SystemParametersToolStripMenuItem})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        '
        'ViewFileToolStripMenuItem
        '
        Me.ViewFileToolStripMenuItem.Name = "ViewFileToolStripMenuItem"
        Me.ViewFileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ViewFileToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ViewFileToolStripMenuItem.Text = "View/Edit File..."
        '
        'SystemParametersToolStripMenuItem
        '
        Me.SystemParametersToolStripMenuItem.Name = "SystemParametersToolStripMenuItem"
        Me.SystemParametersToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SystemParametersToolStripMenuItem.Text = "System default parameters"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POSTUTILManualToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutPOSTUTILMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'POSTUTILManualToolStripMenuItem
        '
        Me.POSTUTILManualToolStripMenuItem.Name = "POSTUTILManualToolStripMenuItem"
        Me.POSTUTILManualToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.POSTUTILManualToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.POSTUTILManualToolStripMenuItem.Text = "POSTUTIL Help"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(173, 6)
        '
        'AboutPOSTUTILMenuItem
        '
        Me.AboutPOSTUTILMenuItem.Name = "AboutPOSTUTILMenuItem"
        Me.AboutPOSTUTILMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AboutPOSTUTILMenuItem.Text = "About POSTUTIL"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(268, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 20)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "----  Information Summary ----"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ExeFileLabel)
        Me.GroupBox1.Controls.Add(Me.ParamFileLabel)
        Me.GroupBox1.Controls.Add(Me.DataFileLabel)
        Me.GroupBox1.Controls.Add(Me.ListFileLabel)
        Me.GroupBox1.Controls.Add(Me.BackgroundFileLabel)
        Me.GroupBox1.Controls.Add(Me.CurrentDirectoryLabel)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(724, 191)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Directory and file names"
        '
        'ExeFileLabel
        '
        Me.ExeFileLabel.AutoSize = True
        Me.ExeFileLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExeFileLabel.Location = New System.Drawing.Point(150, 44)
        Me.ExeFileLabel.Name = "ExeFileLabel"
        Me.ExeFileLabel.Size = New System.Drawing.Size(16, 13)
        Me.ExeFileLabel.TabIndex = 19
        Me.ExeFileLabel.Text = "---"
        '
        'ParamFileLabel
        '
        Me.ParamFileLabel.AutoSize = True
        Me.ParamFileLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParamFileLabel.Location = New System.Drawing.Point(150, 60)
        Me.ParamFileLabel.Name = "ParamFileLabel"
        Me.ParamFileLabel.Size = New System.Drawing.Size(16, 13)
        Me.ParamFileLabel.TabIndex = 18
        Me.ParamFileLabel.Text = "---"
        '
        'DataFileLabel
        '
        Me.DataFileLabel.AutoSize = True
        Me.DataFileLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFileLabel.Location = New System.Drawing.Point(150, 100)
        Me.DataFileLabel.Name = "DataFileLabel"
        Me.DataFileLabel.Size = New System.Drawing.Size(16, 13)
        Me.DataFileLabel.TabIndex = 17
        Me.DataFileLabel.Text = "---"
        '
        'ListFileLabel
        '
        Me.ListFileLabel.AutoSize = True
        Me.ListFileLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListFileLabel.Location = New System.Drawing.Point(150, 117)
        Me.ListFileLabel.Name = "ListFileLabel"
        Me.ListFileLabel.Size = New System.Drawing.Size(16, 13)
        Me.ListFileLabel.TabIndex = 16
        Me.ListFileLabel.Text = "---"
        '
        'BackgroundFileLabel
        '
        Me.BackgroundFileLabel.AutoSize = True
        Me.BackgroundFileLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackgroundFileLabel.Location = New System.Drawing.Point(237, 154)
        Me.BackgroundFileLabel.Name = "BackgroundFileLabel"
        Me.BackgroundFileLabel.Size = New System.Drawing.Size(16, 13)
        Me.BackgroundFileLabel.TabIndex = 15
        Me.BackgroundFileLabel.Text = "---"
        '
        'CurrentDirectoryLabel
        '
        Me.CurrentDirectoryLabel.AutoSize = True
        Me.CurrentDirectoryLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentDirectoryLabel.Location = New System.Drawing.Point(150, 28)
        Me.CurrentDirectoryLabel.Name = "CurrentDirectoryLabel"
        Me.CurrentDirectoryLabel.Size = New System.Drawing.Size(16, 13)
        Me.CurrentDirectoryLabel.TabIndex = 13
        Me.CurrentDirectoryLabel.Text = "---"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(185, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Background concentration file:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "List Output file:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Data Output file:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Parameters file:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Executable  file:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Current directory:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.StartMonthLabel)
        Me.GroupBox2.Controls.Add(Me.StartDayLabel)
        Me.GroupBox2.Controls.Add(Me.StartHourLabel)
        Me.GroupBox2.Controls.Add(Me.PeriodLengthLabel)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.StartYearLabel)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(723, 53)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Processing period"
        '
        'StartMonthLabel
        '
        Me.StartMonthLabel.AutoSize = True
        Me.StartMonthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthLabel.Location = New System.Drawing.Point(200, 34)
        Me.StartMonthLabel.Name = "StartMonthLabel"
        Me.StartMonthLabel.Size = New System.Drawing.Size(16, 13)
        Me.StartMonthLabel.TabIndex = 18
        Me.StartMonthLabel.Text = "---"
        '
        'StartDayLabel
        '
        Me.StartDayLabel.AutoSize = True
        Me.StartDayLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDayLabel.Location = New System.Drawing.Point(266, 34)
        Me.StartDayLabel.Name = "StartDayLabel"
        Me.StartDayLabel.Size = New System.Drawing.Size(16, 13)
        Me.StartDayLabel.TabIndex = 17
        Me.StartDayLabel.Text = "---"
        '
        'StartHourLabel
        '
        Me.StartHourLabel.AutoSize = True
        Me.StartHourLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartHourLabel.Location = New System.Drawing.Point(325, 34)
        Me.StartHourLabel.Name = "StartHourLabel"
        Me.StartHourLabel.Size = New System.Drawing.Size(16, 13)
        Me.StartHourLabel.TabIndex = 16
        Me.StartHourLabel.Text = "---"
        '
        'PeriodLengthLabel
        '
        Me.PeriodLengthLabel.AutoSize = True
        Me.PeriodLengthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodLengthLabel.Location = New System.Drawing.Point(511, 34)
        Me.PeriodLengthLabel.Name = "PeriodLengthLabel"
        Me.PeriodLengthLabel.Size = New System.Drawing.Size(16, 13)
        Me.PeriodLengthLabel.TabIndex = 15
        Me.PeriodLengthLabel.Text = "---"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(549, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Hours"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(404, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Run Length:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(315, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Hour"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(259, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Day"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(188, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Month"
        '
        'StartYearLabel
        '
        Me.StartYearLabel.AutoSize = True
        Me.StartYearLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearLabel.Location = New System.Drawing.Point(135, 34)
        Me.StartYearLabel.Name = "StartYearLabel"
        Me.StartYearLabel.Size = New System.Drawing.Size(16, 13)
        Me.StartYearLabel.TabIndex = 14
        Me.StartYearLabel.Text = "---"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(129, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Year"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Starting time"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SpeciesProcessedLabel)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.SpeciesWrittenOutLabel)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.SpeciesComputedLabel)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 307)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(723, 143)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ouptputs parameters"
        '
        'SpeciesProcessedLabel
        '
        Me.SpeciesProcessedLabel.AutoSize = True
        Me.SpeciesProcessedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeciesProcessedLabel.Location = New System.Drawing.Point(237, 38)
        Me.SpeciesProcessedLabel.Name = "SpeciesProcessedLabel"
        Me.SpeciesProcessedLabel.Size = New System.Drawing.Size(16, 13)
        Me.SpeciesProcessedLabel.TabIndex = 19
        Me.SpeciesProcessedLabel.Text = "---"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(11, 38)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(192, 13)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "List of species to be  processed:"
        '
        'SpeciesWrittenOutLabel
        '
        Me.SpeciesWrittenOutLabel.AutoSize = True
        Me.SpeciesWrittenOutLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeciesWrittenOutLabel.Location = New System.Drawing.Point(237, 81)
        Me.SpeciesWrittenOutLabel.Name = "SpeciesWrittenOutLabel"
        Me.SpeciesWrittenOutLabel.Size = New System.Drawing.Size(16, 13)
        Me.SpeciesWrittenOutLabel.TabIndex = 17
        Me.SpeciesWrittenOutLabel.Text = "---"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 80)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(190, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "List of species to be written out:"
        '
        'SpeciesComputedLabel
        '
        Me.SpeciesComputedLabel.AutoSize = True
        Me.SpeciesComputedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeciesComputedLabel.Location = New System.Drawing.Point(237, 60)
        Me.SpeciesComputedLabel.Name = "SpeciesComputedLabel"
        Me.SpeciesComputedLabel.Size = New System.Drawing.Size(16, 13)
        Me.SpeciesComputedLabel.TabIndex = 15
        Me.SpeciesComputedLabel.Text = "---"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(11, 59)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(185, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "List of species to be computed:"
        '
        'frmGeneralInfoPOSTUTIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 479)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuMain)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(765, 513)
        Me.Name = "frmGeneralInfoPOSTUTIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Untitled - POSTUTIL"
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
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
    Friend WithEvents InputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SequentialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XtraOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeciesInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunPOSTUTILToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POSTUTILManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutPOSTUTILMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IinputsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ParamFileLabel As System.Windows.Forms.Label
    Friend WithEvents DataFileLabel As System.Windows.Forms.Label
    Friend WithEvents ListFileLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentDirectoryLabel As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StartMonthLabel As System.Windows.Forms.Label
    Friend WithEvents StartDayLabel As System.Windows.Forms.Label
    Friend WithEvents StartHourLabel As System.Windows.Forms.Label
    Friend WithEvents PeriodLengthLabel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents StartYearLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SpeciesProcessedLabel As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents SpeciesComputedLabel As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents SpeciesWrittenOutLabel As System.Windows.Forms.Label
    Friend WithEvents ExeFileLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BackgroundFileLabel As System.Windows.Forms.Label
    Friend WithEvents MenuSetWorkingDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
