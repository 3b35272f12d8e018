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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmdBrowse2 = New System.Windows.Forms.Button
        Me.txtALVATROFile2 = New System.Windows.Forms.TextBox
        Me.lblALVATROFile2 = New System.Windows.Forms.Label
        Me.cmdBrowse1 = New System.Windows.Forms.Button
        Me.txtALVATROFile1 = New System.Windows.Forms.TextBox
        Me.lblALVATROFile1 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.AboutTorriVexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TorriVexHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutTorriVexToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lblYY2 = New System.Windows.Forms.Label
        Me.lblXY1 = New System.Windows.Forms.Label
        Me.cboYY2Variable = New System.Windows.Forms.ComboBox
        Me.optScatter = New System.Windows.Forms.RadioButton
        Me.optTimeSeries = New System.Windows.Forms.RadioButton
        Me.lblPlotType = New System.Windows.Forms.Label
        Me.lblDataToPlot = New System.Windows.Forms.Label
        Me.cboXY1Variable = New System.Windows.Forms.ComboBox
        Me.Pesgo_ALVATROPlot = New Gigasoft.ProEssentials.Pesgo
        Me.OpenFileDLG_ALVATROFile = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdBrowse2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtALVATROFile2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblALVATROFile2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdBrowse1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtALVATROFile1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblALVATROFile1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(908, 648)
        Me.SplitContainer1.SplitterDistance = 102
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdBrowse2
        '
        Me.cmdBrowse2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdBrowse2.Location = New System.Drawing.Point(815, 69)
        Me.cmdBrowse2.Name = "cmdBrowse2"
        Me.cmdBrowse2.Size = New System.Drawing.Size(78, 23)
        Me.cmdBrowse2.TabIndex = 4
        Me.cmdBrowse2.Text = "Browse"
        Me.cmdBrowse2.UseVisualStyleBackColor = True
        '
        'txtALVATROFile2
        '
        Me.txtALVATROFile2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtALVATROFile2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALVATROFile2.Location = New System.Drawing.Point(171, 71)
        Me.txtALVATROFile2.Name = "txtALVATROFile2"
        Me.txtALVATROFile2.Size = New System.Drawing.Size(638, 20)
        Me.txtALVATROFile2.TabIndex = 5
        '
        'lblALVATROFile2
        '
        Me.lblALVATROFile2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblALVATROFile2.AutoSize = True
        Me.lblALVATROFile2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblALVATROFile2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblALVATROFile2.Location = New System.Drawing.Point(7, 71)
        Me.lblALVATROFile2.Name = "lblALVATROFile2"
        Me.lblALVATROFile2.Size = New System.Drawing.Size(165, 19)
        Me.lblALVATROFile2.TabIndex = 3
        Me.lblALVATROFile2.Text = "TIMESERIES FILE 2:"
        '
        'cmdBrowse1
        '
        Me.cmdBrowse1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdBrowse1.Location = New System.Drawing.Point(815, 38)
        Me.cmdBrowse1.Name = "cmdBrowse1"
        Me.cmdBrowse1.Size = New System.Drawing.Size(78, 23)
        Me.cmdBrowse1.TabIndex = 0
        Me.cmdBrowse1.Text = "Browse"
        Me.cmdBrowse1.UseVisualStyleBackColor = True
        '
        'txtALVATROFile1
        '
        Me.txtALVATROFile1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtALVATROFile1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALVATROFile1.Location = New System.Drawing.Point(171, 40)
        Me.txtALVATROFile1.Name = "txtALVATROFile1"
        Me.txtALVATROFile1.Size = New System.Drawing.Size(638, 20)
        Me.txtALVATROFile1.TabIndex = 1
        '
        'lblALVATROFile1
        '
        Me.lblALVATROFile1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblALVATROFile1.AutoSize = True
        Me.lblALVATROFile1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblALVATROFile1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblALVATROFile1.Location = New System.Drawing.Point(7, 40)
        Me.lblALVATROFile1.Name = "lblALVATROFile1"
        Me.lblALVATROFile1.Size = New System.Drawing.Size(165, 19)
        Me.lblALVATROFile1.TabIndex = 0
        Me.lblALVATROFile1.Text = "TIMESERIES FILE 1:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutTorriVexToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(904, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AboutTorriVexToolStripMenuItem
        '
        Me.AboutTorriVexToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TorriVexHelpToolStripMenuItem, Me.AboutTorriVexToolStripMenuItem1})
        Me.AboutTorriVexToolStripMenuItem.Name = "AboutTorriVexToolStripMenuItem"
        Me.AboutTorriVexToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.AboutTorriVexToolStripMenuItem.Text = "Help"
        '
        'TorriVexHelpToolStripMenuItem
        '
        Me.TorriVexHelpToolStripMenuItem.Name = "TorriVexHelpToolStripMenuItem"
        Me.TorriVexHelpToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TorriVexHelpToolStripMenuItem.Text = "ALVATRO Plotter Help"
        '
        'AboutTorriVexToolStripMenuItem1
        '
        Me.AboutTorriVexToolStripMenuItem1.Name = "AboutTorriVexToolStripMenuItem1"
        Me.AboutTorriVexToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.AboutTorriVexToolStripMenuItem1.Text = "About ALVATRO Plotter"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblInfo)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblYY2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblXY1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cboYY2Variable)
        Me.SplitContainer2.Panel1.Controls.Add(Me.optScatter)
        Me.SplitContainer2.Panel1.Controls.Add(Me.optTimeSeries)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblPlotType)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblDataToPlot)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cboXY1Variable)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Pesgo_ALVATROPlot)
        Me.SplitContainer2.Size = New System.Drawing.Size(908, 542)
        Me.SplitContainer2.SplitterDistance = 187
        Me.SplitContainer2.TabIndex = 0
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(3, 425)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(183, 112)
        Me.lblInfo.TabIndex = 11
        Me.lblInfo.Text = resources.GetString("lblInfo.Text")
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblYY2
        '
        Me.lblYY2.AutoSize = True
        Me.lblYY2.BackColor = System.Drawing.Color.Transparent
        Me.lblYY2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYY2.Location = New System.Drawing.Point(25, 161)
        Me.lblYY2.Name = "lblYY2"
        Me.lblYY2.Size = New System.Drawing.Size(23, 14)
        Me.lblYY2.TabIndex = 9
        Me.lblYY2.Text = "Y2:"
        Me.lblYY2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXY1
        '
        Me.lblXY1.AutoSize = True
        Me.lblXY1.BackColor = System.Drawing.Color.Transparent
        Me.lblXY1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXY1.Location = New System.Drawing.Point(25, 124)
        Me.lblXY1.Name = "lblXY1"
        Me.lblXY1.Size = New System.Drawing.Size(23, 14)
        Me.lblXY1.TabIndex = 8
        Me.lblXY1.Text = "Y1:"
        Me.lblXY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboYY2Variable
        '
        Me.cboYY2Variable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboYY2Variable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYY2Variable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboYY2Variable.FormattingEnabled = True
        Me.cboYY2Variable.Location = New System.Drawing.Point(49, 158)
        Me.cboYY2Variable.Name = "cboYY2Variable"
        Me.cboYY2Variable.Size = New System.Drawing.Size(114, 22)
        Me.cboYY2Variable.TabIndex = 3
        '
        'optScatter
        '
        Me.optScatter.AutoSize = True
        Me.optScatter.Location = New System.Drawing.Point(28, 55)
        Me.optScatter.Name = "optScatter"
        Me.optScatter.Size = New System.Drawing.Size(59, 17)
        Me.optScatter.TabIndex = 1
        Me.optScatter.Text = "Scatter"
        Me.optScatter.UseVisualStyleBackColor = True
        '
        'optTimeSeries
        '
        Me.optTimeSeries.AutoSize = True
        Me.optTimeSeries.Checked = True
        Me.optTimeSeries.Location = New System.Drawing.Point(28, 32)
        Me.optTimeSeries.Name = "optTimeSeries"
        Me.optTimeSeries.Size = New System.Drawing.Size(80, 17)
        Me.optTimeSeries.TabIndex = 0
        Me.optTimeSeries.TabStop = True
        Me.optTimeSeries.Text = "Time Series"
        Me.optTimeSeries.UseVisualStyleBackColor = True
        '
        'lblPlotType
        '
        Me.lblPlotType.AutoSize = True
        Me.lblPlotType.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlotType.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPlotType.Location = New System.Drawing.Point(7, 10)
        Me.lblPlotType.Name = "lblPlotType"
        Me.lblPlotType.Size = New System.Drawing.Size(88, 16)
        Me.lblPlotType.TabIndex = 4
        Me.lblPlotType.Text = "PLOT TYPE:"
        '
        'lblDataToPlot
        '
        Me.lblDataToPlot.AutoSize = True
        Me.lblDataToPlot.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataToPlot.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblDataToPlot.Location = New System.Drawing.Point(8, 95)
        Me.lblDataToPlot.Name = "lblDataToPlot"
        Me.lblDataToPlot.Size = New System.Drawing.Size(111, 16)
        Me.lblDataToPlot.TabIndex = 1
        Me.lblDataToPlot.Text = "DATA TO PLOT:"
        '
        'cboXY1Variable
        '
        Me.cboXY1Variable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboXY1Variable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXY1Variable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboXY1Variable.FormattingEnabled = True
        Me.cboXY1Variable.Location = New System.Drawing.Point(49, 121)
        Me.cboXY1Variable.Name = "cboXY1Variable"
        Me.cboXY1Variable.Size = New System.Drawing.Size(114, 22)
        Me.cboXY1Variable.TabIndex = 2
        '
        'Pesgo_ALVATROPlot
        '
        Me.Pesgo_ALVATROPlot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pesgo_ALVATROPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pesgo_ALVATROPlot.Location = New System.Drawing.Point(0, 0)
        Me.Pesgo_ALVATROPlot.Name = "Pesgo_ALVATROPlot"
        Me.Pesgo_ALVATROPlot.Size = New System.Drawing.Size(713, 538)
        Me.Pesgo_ALVATROPlot.TabIndex = 0
        Me.Pesgo_ALVATROPlot.Text = "Pesgo1"
        '
        'OpenFileDLG_ALVATROFile
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 648)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ALVATRO Plotter"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Pesgo_ALVATROPlot As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents lblALVATROFile1 As System.Windows.Forms.Label
    Friend WithEvents txtALVATROFile1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDLG_ALVATROFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblDataToPlot As System.Windows.Forms.Label
    Friend WithEvents cboXY1Variable As System.Windows.Forms.ComboBox
    Friend WithEvents optTimeSeries As System.Windows.Forms.RadioButton
    Friend WithEvents lblPlotType As System.Windows.Forms.Label
    Friend WithEvents optScatter As System.Windows.Forms.RadioButton
    Friend WithEvents cboYY2Variable As System.Windows.Forms.ComboBox
    Friend WithEvents lblXY1 As System.Windows.Forms.Label
    Friend WithEvents lblYY2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AboutTorriVexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TorriVexHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTorriVexToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBrowse2 As System.Windows.Forms.Button
    Friend WithEvents txtALVATROFile2 As System.Windows.Forms.TextBox
    Friend WithEvents lblALVATROFile2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label

End Class
