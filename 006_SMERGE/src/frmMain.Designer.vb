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
        Me.FilePackedBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FileFormattedBox = New System.Windows.Forms.ComboBox()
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
        Me.ProcessingOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StationInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMapsCALVIEWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuMain.SuspendLayout()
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
        Me.GroupBox2.Location = New System.Drawing.Point(25, 103)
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
        Me.ParameterFile.Size = New System.Drawing.Size(325, 20)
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
        Me.ExecutableFile.Size = New System.Drawing.Size(325, 20)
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
        Me.CurrentDirectory.Size = New System.Drawing.Size(325, 20)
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
        Me.GroupBox4.Location = New System.Drawing.Point(25, 358)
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
        Me.GroupBox3.Controls.Add(Me.FilePackedBox)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.FileFormattedBox)
        Me.GroupBox3.Controls.Add(Me.ListOutputFile)
        Me.GroupBox3.Controls.Add(Me.DataOutputFile)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(25, 202)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 150)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output Files"
        '
        'FilePackedBox
        '
        Me.FilePackedBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilePackedBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilePackedBox.FormattingEnabled = True
        Me.FilePackedBox.Items.AddRange(New Object() {"Not Packed", "Packed"})
        Me.FilePackedBox.Location = New System.Drawing.Point(262, 59)
        Me.FilePackedBox.Name = "FilePackedBox"
        Me.FilePackedBox.Size = New System.Drawing.Size(96, 21)
        Me.FilePackedBox.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Meteorology file format:"
        '
        'FileFormattedBox
        '
        Me.FileFormattedBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FileFormattedBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileFormattedBox.FormattingEnabled = True
        Me.FileFormattedBox.Items.AddRange(New Object() {"Formatted", "Unformatted"})
        Me.FileFormattedBox.Location = New System.Drawing.Point(149, 59)
        Me.FileFormattedBox.Name = "FileFormattedBox"
        Me.FileFormattedBox.Size = New System.Drawing.Size(96, 21)
        Me.FileFormattedBox.TabIndex = 29
        '
        'ListOutputFile
        '
        Me.ListOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListOutputFile.Location = New System.Drawing.Point(149, 117)
        Me.ListOutputFile.Name = "ListOutputFile"
        Me.ListOutputFile.Size = New System.Drawing.Size(325, 20)
        Me.ListOutputFile.TabIndex = 11
        '
        'DataOutputFile
        '
        Me.DataOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataOutputFile.Location = New System.Drawing.Point(149, 33)
        Me.DataOutputFile.Name = "DataOutputFile"
        Me.DataOutputFile.Size = New System.Drawing.Size(325, 20)
        Me.DataOutputFile.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Meteorology file name:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 120)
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
        Me.Label1.Location = New System.Drawing.Point(186, 49)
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
        Me.InputToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SequentialToolStripMenuItem, Me.ToolStripSeparator2, Me.ProcessingOptionsToolStripMenuItem, Me.StationInfoToolStripMenuItem})
        Me.InputToolStripMenuItem.Name = "InputToolStripMenuItem"
        Me.InputToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.InputToolStripMenuItem.Text = "Input"
        '
        'SequentialToolStripMenuItem
        '
        Me.SequentialToolStripMenuItem.Name = "SequentialToolStripMenuItem"
        Me.SequentialToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SequentialToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SequentialToolStripMenuItem.Text = "Sequential"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(226, 6)
        '
        'ProcessingOptionsToolStripMenuItem
        '
        Me.ProcessingOptionsToolStripMenuItem.Name = "ProcessingOptionsToolStripMenuItem"
        Me.ProcessingOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ProcessingOptionsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ProcessingOptionsToolStripMenuItem.Text = "Processing Options"
        '
        'StationInfoToolStripMenuItem
        '
        Me.StationInfoToolStripMenuItem.Name = "StationInfoToolStripMenuItem"
        Me.StationInfoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.StationInfoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.StationInfoToolStripMenuItem.Text = "Station(s) information"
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
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewFileToolStripMenuItem, Me.ViewMapsCALVIEWToolStripMenuItem})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        '
        'ViewFileToolStripMenuItem
        '
        Me.ViewFileToolStripMenuItem.Name = "ViewFileToolStripMenuItem"
        Me.ViewFileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ViewFileToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ViewFileToolStripMenuItem.Text = "View/Edit File..."
        '
        'ViewMapsCALVIEWToolStripMenuItem
        '
        Me.ViewMapsCALVIEWToolStripMenuItem.Name = "ViewMapsCALVIEWToolStripMenuItem"
        Me.ViewMapsCALVIEWToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ViewMapsCALVIEWToolStripMenuItem.Text = "View Maps (CALVIEW)"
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
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 424)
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
    Friend WithEvents StationInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMapsCALVIEWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FileFormattedBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilePackedBox As System.Windows.Forms.ComboBox

End Class
