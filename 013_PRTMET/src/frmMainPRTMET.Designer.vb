<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainPRTMET
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ParameterFile = New System.Windows.Forms.TextBox
        Me.BrowseFolder = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ExecutableFile = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BrowsePmt = New System.Windows.Forms.Button
        Me.BrowseExe = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.CurrentDirectory = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MetInputFile = New System.Windows.Forms.TextBox
        Me.ConvertToUpperCaseButtonNo = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BrowseCtrlCalmet = New System.Windows.Forms.Button
        Me.Import3dDatButton = New System.Windows.Forms.RadioButton
        Me.ImportCalmetDatButton = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ConvertToUpperCaseButtonYes = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PrtmetListFile = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BrowseLst = New System.Windows.Forms.Button
        Me.MenuExitFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSaveAsFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SequentialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcessingOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OutputFileOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNewFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOpenFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveFile = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuMain = New System.Windows.Forms.MenuStrip
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RunPRTMETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMapsCALVIEWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PRTMETManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutPRTMETMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuMain.SuspendLayout()
        Me.SuspendLayout()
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(273, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Please select the type of meteorological data to process:"
        '
        'ExecutableFile
        '
        Me.ExecutableFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExecutableFile.Location = New System.Drawing.Point(149, 40)
        Me.ExecutableFile.Name = "ExecutableFile"
        Me.ExecutableFile.Size = New System.Drawing.Size(325, 20)
        Me.ExecutableFile.TabIndex = 4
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
        Me.GroupBox2.Location = New System.Drawing.Point(58, 229)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(584, 93)
        Me.GroupBox2.TabIndex = 22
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
        'MetInputFile
        '
        Me.MetInputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetInputFile.Location = New System.Drawing.Point(18, 81)
        Me.MetInputFile.Name = "MetInputFile"
        Me.MetInputFile.Size = New System.Drawing.Size(456, 20)
        Me.MetInputFile.TabIndex = 5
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(281, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Please select the meteorological data file to be processed:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BrowseCtrlCalmet)
        Me.GroupBox1.Controls.Add(Me.MetInputFile)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Import3dDatButton)
        Me.GroupBox1.Controls.Add(Me.ImportCalmetDatButton)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(58, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 116)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Input Meteorological Data"
        '
        'BrowseCtrlCalmet
        '
        Me.BrowseCtrlCalmet.Location = New System.Drawing.Point(503, 79)
        Me.BrowseCtrlCalmet.Name = "BrowseCtrlCalmet"
        Me.BrowseCtrlCalmet.Size = New System.Drawing.Size(75, 23)
        Me.BrowseCtrlCalmet.TabIndex = 6
        Me.BrowseCtrlCalmet.Text = "Browse"
        Me.BrowseCtrlCalmet.UseVisualStyleBackColor = True
        '
        'Import3dDatButton
        '
        Me.Import3dDatButton.AutoSize = True
        Me.Import3dDatButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Import3dDatButton.Location = New System.Drawing.Point(410, 28)
        Me.Import3dDatButton.Name = "Import3dDatButton"
        Me.Import3dDatButton.Size = New System.Drawing.Size(64, 17)
        Me.Import3dDatButton.TabIndex = 3
        Me.Import3dDatButton.Text = "3D.DAT"
        Me.Import3dDatButton.UseVisualStyleBackColor = True
        '
        'ImportCalmetDatButton
        '
        Me.ImportCalmetDatButton.AutoSize = True
        Me.ImportCalmetDatButton.Checked = True
        Me.ImportCalmetDatButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportCalmetDatButton.Location = New System.Drawing.Point(311, 28)
        Me.ImportCalmetDatButton.Name = "ImportCalmetDatButton"
        Me.ImportCalmetDatButton.Size = New System.Drawing.Size(93, 17)
        Me.ImportCalmetDatButton.TabIndex = 2
        Me.ImportCalmetDatButton.TabStop = True
        Me.ImportCalmetDatButton.Text = "CALMET.DAT"
        Me.ImportCalmetDatButton.UseVisualStyleBackColor = True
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.ConvertToUpperCaseButtonNo)
        Me.GroupBox4.Controls.Add(Me.ConvertToUpperCaseButtonYes)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox4.Location = New System.Drawing.Point(58, 411)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(584, 41)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Case"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "PRTMET List Output File:"
        '
        'PrtmetListFile
        '
        Me.PrtmetListFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrtmetListFile.Location = New System.Drawing.Point(149, 32)
        Me.PrtmetListFile.Name = "PrtmetListFile"
        Me.PrtmetListFile.Size = New System.Drawing.Size(325, 20)
        Me.PrtmetListFile.TabIndex = 11
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BrowseLst)
        Me.GroupBox3.Controls.Add(Me.PrtmetListFile)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(58, 328)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 77)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output Files"
        '
        'BrowseLst
        '
        Me.BrowseLst.Location = New System.Drawing.Point(503, 29)
        Me.BrowseLst.Name = "BrowseLst"
        Me.BrowseLst.Size = New System.Drawing.Size(75, 23)
        Me.BrowseLst.TabIndex = 28
        Me.BrowseLst.Text = "Browse"
        Me.BrowseLst.UseVisualStyleBackColor = True
        '
        'MenuExitFile
        '
        Me.MenuExitFile.Name = "MenuExitFile"
        Me.MenuExitFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MenuExitFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuExitFile.Text = "Exit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'MenuSaveAsFile
        '
        Me.MenuSaveAsFile.Name = "MenuSaveAsFile"
        Me.MenuSaveAsFile.Size = New System.Drawing.Size(163, 22)
        Me.MenuSaveAsFile.Text = "Save As..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(215, 6)
        '
        'SequentialToolStripMenuItem
        '
        Me.SequentialToolStripMenuItem.Name = "SequentialToolStripMenuItem"
        Me.SequentialToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SequentialToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SequentialToolStripMenuItem.Text = "Sequential"
        '
        'InputToolStripMenuItem
        '
        Me.InputToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SequentialToolStripMenuItem, Me.ToolStripSeparator2, Me.ProcessingOptionsToolStripMenuItem, Me.OutputFileOptionsToolStripMenuItem})
        Me.InputToolStripMenuItem.Enabled = False
        Me.InputToolStripMenuItem.Name = "InputToolStripMenuItem"
        Me.InputToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.InputToolStripMenuItem.Text = "Input"
        '
        'ProcessingOptionsToolStripMenuItem
        '
        Me.ProcessingOptionsToolStripMenuItem.Name = "ProcessingOptionsToolStripMenuItem"
        Me.ProcessingOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ProcessingOptionsToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ProcessingOptionsToolStripMenuItem.Text = "Processing Options"
        '
        'OutputFileOptionsToolStripMenuItem
        '
        Me.OutputFileOptionsToolStripMenuItem.Name = "OutputFileOptionsToolStripMenuItem"
        Me.OutputFileOptionsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OutputFileOptionsToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.OutputFileOptionsToolStripMenuItem.Text = "Output File Options"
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(204, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "---------- PRTMET General Information ----------"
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
        Me.MenuMain.Size = New System.Drawing.Size(712, 24)
        Me.MenuMain.TabIndex = 20
        Me.MenuMain.Text = "MenuStrip1"
        '
        'RunToolStripMenuItem
        '
        Me.RunToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunPRTMETToolStripMenuItem})
        Me.RunToolStripMenuItem.Enabled = False
        Me.RunToolStripMenuItem.Name = "RunToolStripMenuItem"
        Me.RunToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.RunToolStripMenuItem.Text = "Run"
        '
        'RunPRTMETToolStripMenuItem
        '
        Me.RunPRTMETToolStripMenuItem.Name = "RunPRTMETToolStripMenuItem"
        Me.RunPRTMETToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RunPRTMETToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.RunPRTMETToolStripMenuItem.Text = "Run PRTMET"
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewFileToolStripMenuItem, Me.EditFileToolStripMenuItem, Me.ViewMapsCALVIEWToolStripMenuItem})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        '
        'ViewFileToolStripMenuItem
        '
        Me.ViewFileToolStripMenuItem.Name = "ViewFileToolStripMenuItem"
        Me.ViewFileToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ViewFileToolStripMenuItem.Text = "View File..."
        '
        'EditFileToolStripMenuItem
        '
        Me.EditFileToolStripMenuItem.Name = "EditFileToolStripMenuItem"
        Me.EditFileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.EditFileToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.EditFileToolStripMenuItem.Text = "Edit File..."
        '
        'ViewMapsCALVIEWToolStripMenuItem
        '
        Me.ViewMapsCALVIEWToolStripMenuItem.Name = "ViewMapsCALVIEWToolStripMenuItem"
        Me.ViewMapsCALVIEWToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ViewMapsCALVIEWToolStripMenuItem.Text = "View Maps (CALVIEW)"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PRTMETManualToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutPRTMETMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'PRTMETManualToolStripMenuItem
        '
        Me.PRTMETManualToolStripMenuItem.Name = "PRTMETManualToolStripMenuItem"
        Me.PRTMETManualToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.PRTMETManualToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.PRTMETManualToolStripMenuItem.Text = "PRTMET Help"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(164, 6)
        '
        'AboutPRTMETMenuItem
        '
        Me.AboutPRTMETMenuItem.Name = "AboutPRTMETMenuItem"
        Me.AboutPRTMETMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AboutPRTMETMenuItem.Text = "About PRTMET"
        '
        'frmMainPRTMET
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 479)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuMain)
        Me.Name = "frmMainPRTMET"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Untitled-PRTMET"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ParameterFile As System.Windows.Forms.TextBox
    Friend WithEvents BrowseFolder As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ExecutableFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CurrentDirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MetInputFile As System.Windows.Forms.TextBox
    Friend WithEvents ConvertToUpperCaseButtonNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BrowseCtrlCalmet As System.Windows.Forms.Button
    Friend WithEvents Import3dDatButton As System.Windows.Forms.RadioButton
    Friend WithEvents ImportCalmetDatButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ConvertToUpperCaseButtonYes As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PrtmetListFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuExitFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSaveAsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SequentialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessingOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutputFileOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunPRTMETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMapsCALVIEWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowsePmt As System.Windows.Forms.Button
    Friend WithEvents BrowseExe As System.Windows.Forms.Button
    Friend WithEvents BrowseLst As System.Windows.Forms.Button
    Friend WithEvents PRTMETManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutPRTMETMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
