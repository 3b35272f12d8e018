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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AppendManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjectTitleBox = New System.Windows.Forms.TextBox
        Me.BrowseOutButton = New System.Windows.Forms.Button
        Me.OutputFileBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.InsertFileButton = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.BrowseExeButton = New System.Windows.Forms.Button
        Me.ExeFileBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BrowseParamButton = New System.Windows.Forms.Button
        Me.ParamFileBox = New System.Windows.Forms.TextBox
        Me.RunButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ConcFileOptionBox = New System.Windows.Forms.RadioButton
        Me.VisFileOptionBox = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.BrowseWorkDirButton = New System.Windows.Forms.Button
        Me.WorkingDirBox = New System.Windows.Forms.TextBox
        Me.CalpuffFilesTable = New APPEND.MyDataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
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
        Me.MenuStrip1.Size = New System.Drawing.Size(655, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(100, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppendManualToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AppendManualToolStripMenuItem
        '
        Me.AppendManualToolStripMenuItem.Name = "AppendManualToolStripMenuItem"
        Me.AppendManualToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AppendManualToolStripMenuItem.Text = "APPEND Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AboutToolStripMenuItem.Text = "About APPEND"
        '
        'ProjectTitleBox
        '
        Me.ProjectTitleBox.Location = New System.Drawing.Point(30, 58)
        Me.ProjectTitleBox.Multiline = True
        Me.ProjectTitleBox.Name = "ProjectTitleBox"
        Me.ProjectTitleBox.Size = New System.Drawing.Size(603, 50)
        Me.ProjectTitleBox.TabIndex = 30
        '
        'BrowseOutButton
        '
        Me.BrowseOutButton.Location = New System.Drawing.Point(395, 261)
        Me.BrowseOutButton.Name = "BrowseOutButton"
        Me.BrowseOutButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseOutButton.TabIndex = 33
        Me.BrowseOutButton.Text = "Browse"
        Me.BrowseOutButton.UseVisualStyleBackColor = True
        '
        'OutputFileBox
        '
        Me.OutputFileBox.Location = New System.Drawing.Point(30, 261)
        Me.OutputFileBox.Name = "OutputFileBox"
        Me.OutputFileBox.Size = New System.Drawing.Size(346, 20)
        Me.OutputFileBox.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(245, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Project title (Three lines maximum)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 243)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "APPEND output file:"
        '
        'InsertFileButton
        '
        Me.InsertFileButton.Location = New System.Drawing.Point(551, 347)
        Me.InsertFileButton.Name = "InsertFileButton"
        Me.InsertFileButton.Size = New System.Drawing.Size(82, 20)
        Me.InsertFileButton.TabIndex = 37
        Me.InsertFileButton.Text = "Insert Files..."
        Me.InsertFileButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 347)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(359, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Enter the CALPUFF file names whose period will be combined:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(27, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "APPEND Executable file:"
        '
        'BrowseExeButton
        '
        Me.BrowseExeButton.Location = New System.Drawing.Point(395, 179)
        Me.BrowseExeButton.Name = "BrowseExeButton"
        Me.BrowseExeButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseExeButton.TabIndex = 46
        Me.BrowseExeButton.Text = "Browse"
        Me.BrowseExeButton.UseVisualStyleBackColor = True
        '
        'ExeFileBox
        '
        Me.ExeFileBox.Location = New System.Drawing.Point(30, 179)
        Me.ExeFileBox.Name = "ExeFileBox"
        Me.ExeFileBox.Size = New System.Drawing.Size(346, 20)
        Me.ExeFileBox.TabIndex = 45
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "APPEND parameter file:"
        '
        'BrowseParamButton
        '
        Me.BrowseParamButton.Location = New System.Drawing.Point(395, 220)
        Me.BrowseParamButton.Name = "BrowseParamButton"
        Me.BrowseParamButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseParamButton.TabIndex = 49
        Me.BrowseParamButton.Text = "Browse"
        Me.BrowseParamButton.UseVisualStyleBackColor = True
        '
        'ParamFileBox
        '
        Me.ParamFileBox.Location = New System.Drawing.Point(30, 220)
        Me.ParamFileBox.Name = "ParamFileBox"
        Me.ParamFileBox.Size = New System.Drawing.Size(346, 20)
        Me.ParamFileBox.TabIndex = 48
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.Color.Gainsboro
        Me.RunButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Location = New System.Drawing.Point(225, 586)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(188, 34)
        Me.RunButton.TabIndex = 51
        Me.RunButton.Text = "Run APPEND"
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Input File type:"
        '
        'ConcFileOptionBox
        '
        Me.ConcFileOptionBox.AutoSize = True
        Me.ConcFileOptionBox.Checked = True
        Me.ConcFileOptionBox.Location = New System.Drawing.Point(136, 302)
        Me.ConcFileOptionBox.Name = "ConcFileOptionBox"
        Me.ConcFileOptionBox.Size = New System.Drawing.Size(95, 17)
        Me.ConcFileOptionBox.TabIndex = 52
        Me.ConcFileOptionBox.TabStop = True
        Me.ConcFileOptionBox.Text = "Conc/ flux files"
        Me.ConcFileOptionBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ConcFileOptionBox.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ConcFileOptionBox.UseVisualStyleBackColor = True
        '
        'VisFileOptionBox
        '
        Me.VisFileOptionBox.AutoSize = True
        Me.VisFileOptionBox.Location = New System.Drawing.Point(248, 302)
        Me.VisFileOptionBox.Name = "VisFileOptionBox"
        Me.VisFileOptionBox.Size = New System.Drawing.Size(103, 17)
        Me.VisFileOptionBox.TabIndex = 53
        Me.VisFileOptionBox.Text = "RH/Visibility files"
        Me.VisFileOptionBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Working Directory:"
        '
        'BrowseWorkDirButton
        '
        Me.BrowseWorkDirButton.Location = New System.Drawing.Point(395, 138)
        Me.BrowseWorkDirButton.Name = "BrowseWorkDirButton"
        Me.BrowseWorkDirButton.Size = New System.Drawing.Size(82, 20)
        Me.BrowseWorkDirButton.TabIndex = 55
        Me.BrowseWorkDirButton.Text = "Browse"
        Me.BrowseWorkDirButton.UseVisualStyleBackColor = True
        '
        'WorkingDirBox
        '
        Me.WorkingDirBox.Location = New System.Drawing.Point(30, 138)
        Me.WorkingDirBox.Name = "WorkingDirBox"
        Me.WorkingDirBox.Size = New System.Drawing.Size(346, 20)
        Me.WorkingDirBox.TabIndex = 54
        '
        'CalpuffFilesTable
        '
        Me.CalpuffFilesTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CalpuffFilesTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CalpuffFilesTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.CalpuffFilesTable.Location = New System.Drawing.Point(30, 374)
        Me.CalpuffFilesTable.Name = "CalpuffFilesTable"
        Me.CalpuffFilesTable.RowHeadersWidth = 50
        Me.CalpuffFilesTable.Size = New System.Drawing.Size(603, 195)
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
        Me.Column2.HeaderText = "Number of period(s) to skip over a the start of file"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 125
        '
        'Column3
        '
        Me.Column3.HeaderText = "Total number of period(s) to read"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 125
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 632)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BrowseWorkDirButton)
        Me.Controls.Add(Me.WorkingDirBox)
        Me.Controls.Add(Me.VisFileOptionBox)
        Me.Controls.Add(Me.ConcFileOptionBox)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BrowseParamButton)
        Me.Controls.Add(Me.ParamFileBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BrowseExeButton)
        Me.Controls.Add(Me.ExeFileBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.InsertFileButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BrowseOutButton)
        Me.Controls.Add(Me.OutputFileBox)
        Me.Controls.Add(Me.ProjectTitleBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.CalpuffFilesTable)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.Text = "append.inp- APPEND"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.CalpuffFilesTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppendManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectTitleBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseOutButton As System.Windows.Forms.Button
    Friend WithEvents OutputFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CalpuffFilesTable As APPEND.MyDataGridView
    Friend WithEvents InsertFileButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BrowseExeButton As System.Windows.Forms.Button
    Friend WithEvents ExeFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BrowseParamButton As System.Windows.Forms.Button
    Friend WithEvents ParamFileBox As System.Windows.Forms.TextBox
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ConcFileOptionBox As System.Windows.Forms.RadioButton
    Friend WithEvents VisFileOptionBox As System.Windows.Forms.RadioButton
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BrowseWorkDirButton As System.Windows.Forms.Button
    Friend WithEvents WorkingDirBox As System.Windows.Forms.TextBox
End Class
