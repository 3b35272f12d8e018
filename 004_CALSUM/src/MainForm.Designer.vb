<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalsumManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectTitleBox = New System.Windows.Forms.TextBox()
        Me.BrowseOutButton = New System.Windows.Forms.Button()
        Me.OutputFileBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InsertFileButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CompressionFileYes = New System.Windows.Forms.RadioButton()
        Me.CompressionFileNo = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SpeciesNumberBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BrowseExeButton = New System.Windows.Forms.Button()
        Me.ExeFileBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BrowseParamButton = New System.Windows.Forms.Button()
        Me.ParamFileBox = New System.Windows.Forms.TextBox()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.WorkingDirBox = New System.Windows.Forms.TextBox()
        Me.BrowseWorkDirButon = New System.Windows.Forms.Button()
        Me.CalpuffFilesTable = New CALSUM.MyDataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.CalpuffFilesTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(918, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(133, 6)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalsumManualToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'CalsumManualToolStripMenuItem
        '
        Me.CalsumManualToolStripMenuItem.Name = "CalsumManualToolStripMenuItem"
        Me.CalsumManualToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.CalsumManualToolStripMenuItem.Text = "CALSUM Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(154, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AboutToolStripMenuItem.Text = "About CALSUM"
        '
        'ProjectTitleBox
        '
        Me.ProjectTitleBox.Location = New System.Drawing.Point(115, 57)
        Me.ProjectTitleBox.Multiline = True
        Me.ProjectTitleBox.Name = "ProjectTitleBox"
        Me.ProjectTitleBox.Size = New System.Drawing.Size(697, 50)
        Me.ProjectTitleBox.TabIndex = 30
        '
        'BrowseOutButton
        '
        Me.BrowseOutButton.Location = New System.Drawing.Point(395, 262)
        Me.BrowseOutButton.Name = "BrowseOutButton"
        Me.BrowseOutButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseOutButton.TabIndex = 33
        Me.BrowseOutButton.Text = "Browse"
        Me.BrowseOutButton.UseVisualStyleBackColor = True
        '
        'OutputFileBox
        '
        Me.OutputFileBox.Location = New System.Drawing.Point(30, 262)
        Me.OutputFileBox.Name = "OutputFileBox"
        Me.OutputFileBox.Size = New System.Drawing.Size(346, 20)
        Me.OutputFileBox.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(370, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Project title (Three lines maximum)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 244)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "CALSUM output file:"
        '
        'InsertFileButton
        '
        Me.InsertFileButton.Location = New System.Drawing.Point(809, 341)
        Me.InsertFileButton.Name = "InsertFileButton"
        Me.InsertFileButton.Size = New System.Drawing.Size(82, 20)
        Me.InsertFileButton.TabIndex = 37
        Me.InsertFileButton.Text = "Insert Files..."
        Me.InsertFileButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(556, 266)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Data compression used in output file?"
        '
        'CompressionFileYes
        '
        Me.CompressionFileYes.AutoSize = True
        Me.CompressionFileYes.Checked = True
        Me.CompressionFileYes.Location = New System.Drawing.Point(801, 265)
        Me.CompressionFileYes.Name = "CompressionFileYes"
        Me.CompressionFileYes.Size = New System.Drawing.Size(43, 17)
        Me.CompressionFileYes.TabIndex = 40
        Me.CompressionFileYes.TabStop = True
        Me.CompressionFileYes.Text = "Yes"
        Me.CompressionFileYes.UseVisualStyleBackColor = True
        '
        'CompressionFileNo
        '
        Me.CompressionFileNo.AutoSize = True
        Me.CompressionFileNo.Location = New System.Drawing.Point(852, 265)
        Me.CompressionFileNo.Name = "CompressionFileNo"
        Me.CompressionFileNo.Size = New System.Drawing.Size(39, 17)
        Me.CompressionFileNo.TabIndex = 41
        Me.CompressionFileNo.Text = "No"
        Me.CompressionFileNo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 299)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(284, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Number of species in each of the CALPUFF files:"
        '
        'SpeciesNumberBox
        '
        Me.SpeciesNumberBox.Location = New System.Drawing.Point(334, 296)
        Me.SpeciesNumberBox.Name = "SpeciesNumberBox"
        Me.SpeciesNumberBox.Size = New System.Drawing.Size(42, 20)
        Me.SpeciesNumberBox.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 345)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(628, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Enter the CALPUFF file names to be combined (Ax +B) with the scaling coefficients " & _
            "A and B for each species:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(27, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "CALSUM Executable file:"
        '
        'BrowseExeButton
        '
        Me.BrowseExeButton.Location = New System.Drawing.Point(395, 180)
        Me.BrowseExeButton.Name = "BrowseExeButton"
        Me.BrowseExeButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseExeButton.TabIndex = 46
        Me.BrowseExeButton.Text = "Browse"
        Me.BrowseExeButton.UseVisualStyleBackColor = True
        '
        'ExeFileBox
        '
        Me.ExeFileBox.Location = New System.Drawing.Point(30, 180)
        Me.ExeFileBox.Name = "ExeFileBox"
        Me.ExeFileBox.Size = New System.Drawing.Size(346, 20)
        Me.ExeFileBox.TabIndex = 45
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "CALSUM parameter file:"
        '
        'BrowseParamButton
        '
        Me.BrowseParamButton.Location = New System.Drawing.Point(395, 221)
        Me.BrowseParamButton.Name = "BrowseParamButton"
        Me.BrowseParamButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseParamButton.TabIndex = 49
        Me.BrowseParamButton.Text = "Browse"
        Me.BrowseParamButton.UseVisualStyleBackColor = True
        '
        'ParamFileBox
        '
        Me.ParamFileBox.Location = New System.Drawing.Point(30, 221)
        Me.ParamFileBox.Name = "ParamFileBox"
        Me.ParamFileBox.Size = New System.Drawing.Size(346, 20)
        Me.ParamFileBox.TabIndex = 48
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.Color.Gainsboro
        Me.RunButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(352, 586)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(188, 34)
        Me.RunButton.TabIndex = 51
        Me.RunButton.Text = "Run CALSUM"
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Current Working Directory:"
        '
        'WorkingDirBox
        '
        Me.WorkingDirBox.Location = New System.Drawing.Point(30, 139)
        Me.WorkingDirBox.Name = "WorkingDirBox"
        Me.WorkingDirBox.Size = New System.Drawing.Size(346, 20)
        Me.WorkingDirBox.TabIndex = 53
        '
        'BrowseWorkDirButon
        '
        Me.BrowseWorkDirButon.Location = New System.Drawing.Point(395, 139)
        Me.BrowseWorkDirButon.Name = "BrowseWorkDirButon"
        Me.BrowseWorkDirButon.Size = New System.Drawing.Size(82, 20)
        Me.BrowseWorkDirButon.TabIndex = 54
        Me.BrowseWorkDirButon.Text = "Browse"
        Me.BrowseWorkDirButon.UseVisualStyleBackColor = True
        '
        'CalpuffFilesTable
        '
        Me.CalpuffFilesTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CalpuffFilesTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CalpuffFilesTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.CalpuffFilesTable.Enabled = False
        Me.CalpuffFilesTable.Location = New System.Drawing.Point(30, 370)
        Me.CalpuffFilesTable.Name = "CalpuffFilesTable"
        Me.CalpuffFilesTable.RowHeadersWidth = 50
        Me.CalpuffFilesTable.Size = New System.Drawing.Size(862, 195)
        Me.CalpuffFilesTable.TabIndex = 36
        '
        'Column1
        '
        Me.Column1.HeaderText = "CALPUFF File names"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 300
        '
        'Column2
        '
        Me.Column2.HeaderText = "Species 1 Coeff A"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 75
        '
        'Column3
        '
        Me.Column3.HeaderText = "Species 1 Coeff B"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 75
        '
        'Column4
        '
        Me.Column4.HeaderText = "Species 2 Coeff A"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 75
        '
        'Column5
        '
        Me.Column5.HeaderText = "Species 2 Coeff B"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 75
        '
        'Column6
        '
        Me.Column6.HeaderText = "Species 3 Coeff A"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 75
        '
        'Column7
        '
        Me.Column7.HeaderText = "Species 3 Coeff B"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 75
        '
        'Column8
        '
        Me.Column8.HeaderText = "Etc."
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 632)
        Me.Controls.Add(Me.BrowseWorkDirButon)
        Me.Controls.Add(Me.WorkingDirBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BrowseParamButton)
        Me.Controls.Add(Me.ParamFileBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BrowseExeButton)
        Me.Controls.Add(Me.ExeFileBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SpeciesNumberBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CompressionFileNo)
        Me.Controls.Add(Me.CompressionFileYes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.InsertFileButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BrowseOutButton)
        Me.Controls.Add(Me.OutputFileBox)
        Me.Controls.Add(Me.ProjectTitleBox)
        Me.Controls.Add(Me.CalpuffFilesTable)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Untitled - CALSUM"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.CalpuffFilesTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalsumManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectTitleBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseOutButton As System.Windows.Forms.Button
    Friend WithEvents OutputFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CalpuffFilesTable As MyDataGridView
    Friend WithEvents InsertFileButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CompressionFileYes As System.Windows.Forms.RadioButton
    Friend WithEvents CompressionFileNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SpeciesNumberBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BrowseExeButton As System.Windows.Forms.Button
    Friend WithEvents ExeFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BrowseParamButton As System.Windows.Forms.Button
    Friend WithEvents ParamFileBox As System.Windows.Forms.TextBox
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents WorkingDirBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseWorkDirButon As System.Windows.Forms.Button

End Class
