Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PolarGridTypeRadioButton = New System.Windows.Forms.RadioButton
        Me.CartesianGridTypeRadioButton = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OtherGridTypeButton = New System.Windows.Forms.RadioButton
        Me.CalmetGridTypeRadioButton = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.YRefBox = New System.Windows.Forms.TextBox
        Me.XRefBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CartesianGridPanel = New System.Windows.Forms.GroupBox
        Me.FaceHeightsButton = New System.Windows.Forms.Button
        Me.NzBox = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.ResolutionBox = New System.Windows.Forms.TextBox
        Me.NyBox = New System.Windows.Forms.TextBox
        Me.NxBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.DatumCodeBox = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.RegionListBox = New System.Windows.Forms.ListBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.ElGeBox = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ContinentBox = New System.Windows.Forms.ComboBox
        Me.GeoPanel = New System.Windows.Forms.Panel
        Me.Label50 = New System.Windows.Forms.Label
        Me.LAZAPanel = New System.Windows.Forms.Panel
        Me.LAZAFalseNorthingBox = New System.Windows.Forms.TextBox
        Me.LAZAFalseEastingBox = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.LAZALon0EWBox = New System.Windows.Forms.ComboBox
        Me.LAZALat0NSBox = New System.Windows.Forms.ComboBox
        Me.LAZALon0Box = New System.Windows.Forms.TextBox
        Me.LAZALat0Box = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.ProjectionTypeList = New System.Windows.Forms.ComboBox
        Me.LCCPanel = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.LCCFalseNorthBox = New System.Windows.Forms.TextBox
        Me.LCCFalseEastBox = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LCCLat2NSBox = New System.Windows.Forms.ComboBox
        Me.LCCLat1NSBox = New System.Windows.Forms.ComboBox
        Me.LCCLat2Box = New System.Windows.Forms.TextBox
        Me.LCCLat1Box = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.LCCLon0EWBox = New System.Windows.Forms.ComboBox
        Me.LCCLat0NSBox = New System.Windows.Forms.ComboBox
        Me.LCCLon0Box = New System.Windows.Forms.TextBox
        Me.LCCLat0Box = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.UTMPanel = New System.Windows.Forms.Panel
        Me.HemisBox = New System.Windows.Forms.ComboBox
        Me.UTMZoneBox = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.TTMPanel = New System.Windows.Forms.Panel
        Me.TTMFalseNorthBox = New System.Windows.Forms.TextBox
        Me.TTMFalseEastBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TTMLon0EWBox = New System.Windows.Forms.ComboBox
        Me.TTMLat0NSBox = New System.Windows.Forms.ComboBox
        Me.TTMLon0Box = New System.Windows.Forms.TextBox
        Me.TTMLat0Box = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.EMPanel = New System.Windows.Forms.Panel
        Me.EMLon0EWBox = New System.Windows.Forms.ComboBox
        Me.EMLat0NSBox = New System.Windows.Forms.ComboBox
        Me.EMLon0Box = New System.Windows.Forms.TextBox
        Me.EMLat0Box = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.PSPanel = New System.Windows.Forms.Panel
        Me.PSLat1NSBox = New System.Windows.Forms.ComboBox
        Me.PSLat1Box = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.PSLon0EWBox = New System.Windows.Forms.ComboBox
        Me.PSLat0NSBox = New System.Windows.Forms.ComboBox
        Me.PSLon0Box = New System.Windows.Forms.TextBox
        Me.PSLat0Box = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.PolarGridPanel = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.ElevTypeList = New System.Windows.Forms.DomainUpDown
        Me.Label41 = New System.Windows.Forms.Label
        Me.RayAnglesList = New System.Windows.Forms.DataGridView
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RingsDistanceList = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BrowseFolder = New System.Windows.Forms.Button
        Me.CurrentDirectory = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TimeZoneBox = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveAsFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuExitFile = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.CartesianGridPanel.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GeoPanel.SuspendLayout()
        Me.LAZAPanel.SuspendLayout()
        Me.LCCPanel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.UTMPanel.SuspendLayout()
        Me.TTMPanel.SuspendLayout()
        Me.EMPanel.SuspendLayout()
        Me.PSPanel.SuspendLayout()
        Me.PolarGridPanel.SuspendLayout()
        CType(Me.RayAnglesList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RingsDistanceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(14, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 144)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Grid Type"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PolarGridTypeRadioButton)
        Me.Panel2.Controls.Add(Me.CartesianGridTypeRadioButton)
        Me.Panel2.Location = New System.Drawing.Point(19, 90)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(263, 44)
        Me.Panel2.TabIndex = 1
        Me.Panel2.Visible = False
        '
        'PolarGridTypeRadioButton
        '
        Me.PolarGridTypeRadioButton.AutoSize = True
        Me.PolarGridTypeRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PolarGridTypeRadioButton.Location = New System.Drawing.Point(3, 24)
        Me.PolarGridTypeRadioButton.Name = "PolarGridTypeRadioButton"
        Me.PolarGridTypeRadioButton.Size = New System.Drawing.Size(222, 17)
        Me.PolarGridTypeRadioButton.TabIndex = 1
        Me.PolarGridTypeRadioButton.TabStop = True
        Me.PolarGridTypeRadioButton.Text = "Polar, reference point at CENTER of rings"
        Me.PolarGridTypeRadioButton.UseVisualStyleBackColor = True
        Me.PolarGridTypeRadioButton.Visible = False
        '
        'CartesianGridTypeRadioButton
        '
        Me.CartesianGridTypeRadioButton.AutoSize = True
        Me.CartesianGridTypeRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CartesianGridTypeRadioButton.Location = New System.Drawing.Point(3, 3)
        Me.CartesianGridTypeRadioButton.Name = "CartesianGridTypeRadioButton"
        Me.CartesianGridTypeRadioButton.Size = New System.Drawing.Size(260, 17)
        Me.CartesianGridTypeRadioButton.TabIndex = 0
        Me.CartesianGridTypeRadioButton.TabStop = True
        Me.CartesianGridTypeRadioButton.Text = "Cartesian, reference point at CENTER of cell (1,1)"
        Me.CartesianGridTypeRadioButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OtherGridTypeButton)
        Me.Panel1.Controls.Add(Me.CalmetGridTypeRadioButton)
        Me.Panel1.Location = New System.Drawing.Point(19, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 59)
        Me.Panel1.TabIndex = 0
        '
        'OtherGridTypeButton
        '
        Me.OtherGridTypeButton.AutoSize = True
        Me.OtherGridTypeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherGridTypeButton.Location = New System.Drawing.Point(3, 39)
        Me.OtherGridTypeButton.Name = "OtherGridTypeButton"
        Me.OtherGridTypeButton.Size = New System.Drawing.Size(112, 17)
        Me.OtherGridTypeButton.TabIndex = 1
        Me.OtherGridTypeButton.Text = "Other Grid Options"
        Me.OtherGridTypeButton.UseVisualStyleBackColor = True
        '
        'CalmetGridTypeRadioButton
        '
        Me.CalmetGridTypeRadioButton.AutoSize = True
        Me.CalmetGridTypeRadioButton.Checked = True
        Me.CalmetGridTypeRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalmetGridTypeRadioButton.Location = New System.Drawing.Point(3, 3)
        Me.CalmetGridTypeRadioButton.Name = "CalmetGridTypeRadioButton"
        Me.CalmetGridTypeRadioButton.Size = New System.Drawing.Size(260, 30)
        Me.CalmetGridTypeRadioButton.TabIndex = 0
        Me.CalmetGridTypeRadioButton.TabStop = True
        Me.CalmetGridTypeRadioButton.Text = "Cartesian, reference in Lower Left CORNER (1,1) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " --REQUIRED FO" & _
            "R CALMET--"
        Me.CalmetGridTypeRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.YRefBox)
        Me.GroupBox2.Controls.Add(Me.XRefBox)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox2.Location = New System.Drawing.Point(14, 195)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 93)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reference Point Defining Domain Location"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(217, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "km"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(217, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "km"
        '
        'YRefBox
        '
        Me.YRefBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YRefBox.Location = New System.Drawing.Point(149, 61)
        Me.YRefBox.Name = "YRefBox"
        Me.YRefBox.Size = New System.Drawing.Size(67, 20)
        Me.YRefBox.TabIndex = 3
        Me.YRefBox.Text = "0.0"
        '
        'XRefBox
        '
        Me.XRefBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XRefBox.Location = New System.Drawing.Point(149, 27)
        Me.XRefBox.Name = "XRefBox"
        Me.XRefBox.Size = New System.Drawing.Size(67, 20)
        Me.XRefBox.TabIndex = 2
        Me.XRefBox.Text = "0.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(82, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Y (Northing):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(87, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "X (Easting):"
        '
        'CartesianGridPanel
        '
        Me.CartesianGridPanel.Controls.Add(Me.FaceHeightsButton)
        Me.CartesianGridPanel.Controls.Add(Me.NzBox)
        Me.CartesianGridPanel.Controls.Add(Me.Label43)
        Me.CartesianGridPanel.Controls.Add(Me.ResolutionBox)
        Me.CartesianGridPanel.Controls.Add(Me.NyBox)
        Me.CartesianGridPanel.Controls.Add(Me.NxBox)
        Me.CartesianGridPanel.Controls.Add(Me.Label7)
        Me.CartesianGridPanel.Controls.Add(Me.Label6)
        Me.CartesianGridPanel.Controls.Add(Me.Label5)
        Me.CartesianGridPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CartesianGridPanel.ForeColor = System.Drawing.SystemColors.InfoText
        Me.CartesianGridPanel.Location = New System.Drawing.Point(12, 297)
        Me.CartesianGridPanel.Name = "CartesianGridPanel"
        Me.CartesianGridPanel.Size = New System.Drawing.Size(313, 170)
        Me.CartesianGridPanel.TabIndex = 50
        Me.CartesianGridPanel.TabStop = False
        Me.CartesianGridPanel.Text = "Cartesian Horizontal Definition"
        '
        'FaceHeightsButton
        '
        Me.FaceHeightsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FaceHeightsButton.Location = New System.Drawing.Point(151, 138)
        Me.FaceHeightsButton.Name = "FaceHeightsButton"
        Me.FaceHeightsButton.Size = New System.Drawing.Size(126, 24)
        Me.FaceHeightsButton.TabIndex = 8
        Me.FaceHeightsButton.Text = "Edit Cell Face Heights"
        Me.FaceHeightsButton.UseVisualStyleBackColor = True
        '
        'NzBox
        '
        Me.NzBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NzBox.Location = New System.Drawing.Point(152, 112)
        Me.NzBox.Name = "NzBox"
        Me.NzBox.Size = New System.Drawing.Size(66, 20)
        Me.NzBox.TabIndex = 7
        Me.NzBox.Text = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(25, 115)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 13)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "Number of vertical layers:"
        '
        'ResolutionBox
        '
        Me.ResolutionBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResolutionBox.Location = New System.Drawing.Point(152, 81)
        Me.ResolutionBox.Name = "ResolutionBox"
        Me.ResolutionBox.Size = New System.Drawing.Size(66, 20)
        Me.ResolutionBox.TabIndex = 5
        Me.ResolutionBox.Text = "0.0"
        '
        'NyBox
        '
        Me.NyBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NyBox.Location = New System.Drawing.Point(152, 52)
        Me.NyBox.Name = "NyBox"
        Me.NyBox.Size = New System.Drawing.Size(66, 20)
        Me.NyBox.TabIndex = 4
        Me.NyBox.Text = "0"
        '
        'NxBox
        '
        Me.NxBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NxBox.Location = New System.Drawing.Point(152, 25)
        Me.NxBox.Name = "NxBox"
        Me.NxBox.Size = New System.Drawing.Size(66, 20)
        Me.NxBox.TabIndex = 3
        Me.NxBox.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(59, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Grid spacing (km):"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(68, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "No. Y Grid cells:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(68, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "No. X Grid cells:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.DatumCodeBox)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.RegionListBox)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.ElGeBox)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.ContinentBox)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox5.Location = New System.Drawing.Point(328, 297)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(316, 224)
        Me.GroupBox5.TabIndex = 52
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Datum-Region"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(203, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "DATUM code"
        '
        'DatumCodeBox
        '
        Me.DatumCodeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatumCodeBox.FormattingEnabled = True
        Me.DatumCodeBox.Items.AddRange(New Object() {"", "WGS-84", "NAS-C", "NWS-84"})
        Me.DatumCodeBox.Location = New System.Drawing.Point(205, 26)
        Me.DatumCodeBox.Name = "DatumCodeBox"
        Me.DatumCodeBox.Size = New System.Drawing.Size(84, 21)
        Me.DatumCodeBox.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(14, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(170, 26)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Type DATUM code on the right " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or define it using the menus below:"
        '
        'RegionListBox
        '
        Me.RegionListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegionListBox.FormattingEnabled = True
        Me.RegionListBox.Location = New System.Drawing.Point(17, 154)
        Me.RegionListBox.Name = "RegionListBox"
        Me.RegionListBox.Size = New System.Drawing.Size(270, 56)
        Me.RegionListBox.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Region"
        '
        'ElGeBox
        '
        Me.ElGeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ElGeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElGeBox.FormattingEnabled = True
        Me.ElGeBox.Location = New System.Drawing.Point(17, 115)
        Me.ElGeBox.Name = "ElGeBox"
        Me.ElGeBox.Size = New System.Drawing.Size(270, 21)
        Me.ElGeBox.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(14, 99)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Ellipsoid/Geoid"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(14, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Continent/Ocean:"
        '
        'ContinentBox
        '
        Me.ContinentBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ContinentBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinentBox.FormattingEnabled = True
        Me.ContinentBox.Location = New System.Drawing.Point(17, 72)
        Me.ContinentBox.Name = "ContinentBox"
        Me.ContinentBox.Size = New System.Drawing.Size(147, 21)
        Me.ContinentBox.TabIndex = 0
        '
        'GeoPanel
        '
        Me.GeoPanel.Controls.Add(Me.Label50)
        Me.GeoPanel.Location = New System.Drawing.Point(23, 54)
        Me.GeoPanel.Name = "GeoPanel"
        Me.GeoPanel.Size = New System.Drawing.Size(281, 136)
        Me.GeoPanel.TabIndex = 21
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(11, 9)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(161, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Geodesic not currently available."
        '
        'LAZAPanel
        '
        Me.LAZAPanel.Controls.Add(Me.LAZAFalseNorthingBox)
        Me.LAZAPanel.Controls.Add(Me.LAZAFalseEastingBox)
        Me.LAZAPanel.Controls.Add(Me.Label20)
        Me.LAZAPanel.Controls.Add(Me.Label21)
        Me.LAZAPanel.Controls.Add(Me.LAZALon0EWBox)
        Me.LAZAPanel.Controls.Add(Me.LAZALat0NSBox)
        Me.LAZAPanel.Controls.Add(Me.LAZALon0Box)
        Me.LAZAPanel.Controls.Add(Me.LAZALat0Box)
        Me.LAZAPanel.Controls.Add(Me.Label33)
        Me.LAZAPanel.Controls.Add(Me.Label34)
        Me.LAZAPanel.Controls.Add(Me.Label35)
        Me.LAZAPanel.Location = New System.Drawing.Point(9, 49)
        Me.LAZAPanel.Name = "LAZAPanel"
        Me.LAZAPanel.Size = New System.Drawing.Size(281, 136)
        Me.LAZAPanel.TabIndex = 20
        '
        'LAZAFalseNorthingBox
        '
        Me.LAZAFalseNorthingBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAZAFalseNorthingBox.Location = New System.Drawing.Point(90, 112)
        Me.LAZAFalseNorthingBox.Name = "LAZAFalseNorthingBox"
        Me.LAZAFalseNorthingBox.Size = New System.Drawing.Size(95, 20)
        Me.LAZAFalseNorthingBox.TabIndex = 18
        Me.LAZAFalseNorthingBox.Text = "0.0"
        '
        'LAZAFalseEastingBox
        '
        Me.LAZAFalseEastingBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAZAFalseEastingBox.Location = New System.Drawing.Point(90, 82)
        Me.LAZAFalseEastingBox.Name = "LAZAFalseEastingBox"
        Me.LAZAFalseEastingBox.Size = New System.Drawing.Size(95, 20)
        Me.LAZAFalseEastingBox.TabIndex = 17
        Me.LAZAFalseEastingBox.Text = "0.0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(11, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "False Easting:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 114)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "False Northing:"
        '
        'LAZALon0EWBox
        '
        Me.LAZALon0EWBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAZALon0EWBox.FormattingEnabled = True
        Me.LAZALon0EWBox.Items.AddRange(New Object() {"E", "W"})
        Me.LAZALon0EWBox.Location = New System.Drawing.Point(136, 51)
        Me.LAZALon0EWBox.Name = "LAZALon0EWBox"
        Me.LAZALon0EWBox.Size = New System.Drawing.Size(49, 21)
        Me.LAZALon0EWBox.TabIndex = 7
        Me.LAZALon0EWBox.Text = "E"
        '
        'LAZALat0NSBox
        '
        Me.LAZALat0NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAZALat0NSBox.FormattingEnabled = True
        Me.LAZALat0NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.LAZALat0NSBox.Location = New System.Drawing.Point(136, 28)
        Me.LAZALat0NSBox.Name = "LAZALat0NSBox"
        Me.LAZALat0NSBox.Size = New System.Drawing.Size(49, 21)
        Me.LAZALat0NSBox.TabIndex = 6
        Me.LAZALat0NSBox.Text = "N"
        '
        'LAZALon0Box
        '
        Me.LAZALon0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAZALon0Box.Location = New System.Drawing.Point(68, 52)
        Me.LAZALon0Box.Name = "LAZALon0Box"
        Me.LAZALon0Box.Size = New System.Drawing.Size(62, 20)
        Me.LAZALon0Box.TabIndex = 5
        Me.LAZALon0Box.Text = "0.0"
        '
        'LAZALat0Box
        '
        Me.LAZALat0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAZALat0Box.Location = New System.Drawing.Point(68, 29)
        Me.LAZALat0Box.Name = "LAZALat0Box"
        Me.LAZALat0Box.Size = New System.Drawing.Size(62, 20)
        Me.LAZALat0Box.TabIndex = 4
        Me.LAZALat0Box.Text = "0.0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 55)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(57, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Longitude:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(11, 32)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(51, 13)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Lattitude:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(11, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(145, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Origin of projection (degrees):"
        '
        'ProjectionTypeList
        '
        Me.ProjectionTypeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectionTypeList.FormattingEnabled = True
        Me.ProjectionTypeList.Items.AddRange(New Object() {"Universal Transverse Mercator (UTM):", "Lambert Conformal Conic (LCC):", "Geodetic (degrees):", "Tangential Transverse Mercator (TTM):", "Polar Stereographic:", "Equatorial Mercator:", "Lambert Azimuthal Equal Area:"})
        Me.ProjectionTypeList.Location = New System.Drawing.Point(10, 24)
        Me.ProjectionTypeList.Name = "ProjectionTypeList"
        Me.ProjectionTypeList.Size = New System.Drawing.Size(294, 21)
        Me.ProjectionTypeList.TabIndex = 0
        '
        'LCCPanel
        '
        Me.LCCPanel.Controls.Add(Me.Label15)
        Me.LCCPanel.Controls.Add(Me.LCCFalseNorthBox)
        Me.LCCPanel.Controls.Add(Me.LCCFalseEastBox)
        Me.LCCPanel.Controls.Add(Me.Label16)
        Me.LCCPanel.Controls.Add(Me.Label17)
        Me.LCCPanel.Controls.Add(Me.LCCLat2NSBox)
        Me.LCCPanel.Controls.Add(Me.LCCLat1NSBox)
        Me.LCCPanel.Controls.Add(Me.LCCLat2Box)
        Me.LCCPanel.Controls.Add(Me.LCCLat1Box)
        Me.LCCPanel.Controls.Add(Me.Label13)
        Me.LCCPanel.Controls.Add(Me.Label14)
        Me.LCCPanel.Controls.Add(Me.LCCLon0EWBox)
        Me.LCCPanel.Controls.Add(Me.LCCLat0NSBox)
        Me.LCCPanel.Controls.Add(Me.LCCLon0Box)
        Me.LCCPanel.Controls.Add(Me.LCCLat0Box)
        Me.LCCPanel.Controls.Add(Me.Label12)
        Me.LCCPanel.Controls.Add(Me.Label10)
        Me.LCCPanel.Controls.Add(Me.Label11)
        Me.LCCPanel.Location = New System.Drawing.Point(10, 51)
        Me.LCCPanel.Name = "LCCPanel"
        Me.LCCPanel.Size = New System.Drawing.Size(300, 145)
        Me.LCCPanel.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(17, 81)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(168, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Two standard parallels of lattitude:"
        '
        'LCCFalseNorthBox
        '
        Me.LCCFalseNorthBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCFalseNorthBox.Location = New System.Drawing.Point(242, 120)
        Me.LCCFalseNorthBox.Name = "LCCFalseNorthBox"
        Me.LCCFalseNorthBox.Size = New System.Drawing.Size(55, 20)
        Me.LCCFalseNorthBox.TabIndex = 18
        Me.LCCFalseNorthBox.Text = "0.0"
        '
        'LCCFalseEastBox
        '
        Me.LCCFalseEastBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCFalseEastBox.Location = New System.Drawing.Point(242, 90)
        Me.LCCFalseEastBox.Name = "LCCFalseEastBox"
        Me.LCCFalseEastBox.Size = New System.Drawing.Size(55, 20)
        Me.LCCFalseEastBox.TabIndex = 17
        Me.LCCFalseEastBox.Text = "0.0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(194, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 26)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "False " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Easting:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(194, 114)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 26)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "False " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Northing:"
        '
        'LCCLat2NSBox
        '
        Me.LCCLat2NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLat2NSBox.FormattingEnabled = True
        Me.LCCLat2NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.LCCLat2NSBox.Location = New System.Drawing.Point(139, 119)
        Me.LCCLat2NSBox.Name = "LCCLat2NSBox"
        Me.LCCLat2NSBox.Size = New System.Drawing.Size(49, 21)
        Me.LCCLat2NSBox.TabIndex = 14
        Me.LCCLat2NSBox.Text = "N"
        '
        'LCCLat1NSBox
        '
        Me.LCCLat1NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLat1NSBox.FormattingEnabled = True
        Me.LCCLat1NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.LCCLat1NSBox.Location = New System.Drawing.Point(139, 96)
        Me.LCCLat1NSBox.Name = "LCCLat1NSBox"
        Me.LCCLat1NSBox.Size = New System.Drawing.Size(49, 21)
        Me.LCCLat1NSBox.TabIndex = 13
        Me.LCCLat1NSBox.Text = "N"
        '
        'LCCLat2Box
        '
        Me.LCCLat2Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLat2Box.Location = New System.Drawing.Point(71, 120)
        Me.LCCLat2Box.Name = "LCCLat2Box"
        Me.LCCLat2Box.Size = New System.Drawing.Size(62, 20)
        Me.LCCLat2Box.TabIndex = 12
        Me.LCCLat2Box.Text = "0.0"
        '
        'LCCLat1Box
        '
        Me.LCCLat1Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLat1Box.Location = New System.Drawing.Point(71, 97)
        Me.LCCLat1Box.Name = "LCCLat1Box"
        Me.LCCLat1Box.Size = New System.Drawing.Size(62, 20)
        Me.LCCLat1Box.TabIndex = 11
        Me.LCCLat1Box.Text = "0.0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Lattitude 2:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Lattitude 1:"
        '
        'LCCLon0EWBox
        '
        Me.LCCLon0EWBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLon0EWBox.FormattingEnabled = True
        Me.LCCLon0EWBox.Items.AddRange(New Object() {"E", "W"})
        Me.LCCLon0EWBox.Location = New System.Drawing.Point(136, 51)
        Me.LCCLon0EWBox.Name = "LCCLon0EWBox"
        Me.LCCLon0EWBox.Size = New System.Drawing.Size(49, 21)
        Me.LCCLon0EWBox.TabIndex = 7
        Me.LCCLon0EWBox.Text = "E"
        '
        'LCCLat0NSBox
        '
        Me.LCCLat0NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLat0NSBox.FormattingEnabled = True
        Me.LCCLat0NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.LCCLat0NSBox.Location = New System.Drawing.Point(136, 28)
        Me.LCCLat0NSBox.Name = "LCCLat0NSBox"
        Me.LCCLat0NSBox.Size = New System.Drawing.Size(49, 21)
        Me.LCCLat0NSBox.TabIndex = 6
        Me.LCCLat0NSBox.Text = "N"
        '
        'LCCLon0Box
        '
        Me.LCCLon0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLon0Box.Location = New System.Drawing.Point(68, 52)
        Me.LCCLon0Box.Name = "LCCLon0Box"
        Me.LCCLon0Box.Size = New System.Drawing.Size(62, 20)
        Me.LCCLon0Box.TabIndex = 5
        Me.LCCLon0Box.Text = "0.0"
        '
        'LCCLat0Box
        '
        Me.LCCLat0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCCLat0Box.Location = New System.Drawing.Point(68, 29)
        Me.LCCLat0Box.Name = "LCCLat0Box"
        Me.LCCLat0Box.Size = New System.Drawing.Size(62, 20)
        Me.LCCLat0Box.TabIndex = 4
        Me.LCCLat0Box.Text = "0.0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Longitude:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Lattitude:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(145, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Origin of projection (degrees):"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ProjectionTypeList)
        Me.GroupBox4.Controls.Add(Me.UTMPanel)
        Me.GroupBox4.Controls.Add(Me.TTMPanel)
        Me.GroupBox4.Controls.Add(Me.EMPanel)
        Me.GroupBox4.Controls.Add(Me.LAZAPanel)
        Me.GroupBox4.Controls.Add(Me.PSPanel)
        Me.GroupBox4.Controls.Add(Me.LCCPanel)
        Me.GroupBox4.Controls.Add(Me.GeoPanel)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox4.Location = New System.Drawing.Point(328, 94)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(316, 200)
        Me.GroupBox4.TabIndex = 51
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Projection"
        '
        'UTMPanel
        '
        Me.UTMPanel.Controls.Add(Me.HemisBox)
        Me.UTMPanel.Controls.Add(Me.UTMZoneBox)
        Me.UTMPanel.Controls.Add(Me.Label36)
        Me.UTMPanel.Controls.Add(Me.Label37)
        Me.UTMPanel.Location = New System.Drawing.Point(12, 45)
        Me.UTMPanel.Name = "UTMPanel"
        Me.UTMPanel.Size = New System.Drawing.Size(281, 136)
        Me.UTMPanel.TabIndex = 22
        '
        'HemisBox
        '
        Me.HemisBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HemisBox.FormattingEnabled = True
        Me.HemisBox.Items.AddRange(New Object() {"N", "S"})
        Me.HemisBox.Location = New System.Drawing.Point(134, 72)
        Me.HemisBox.Name = "HemisBox"
        Me.HemisBox.Size = New System.Drawing.Size(38, 21)
        Me.HemisBox.TabIndex = 49
        Me.HemisBox.Text = "N"
        '
        'UTMZoneBox
        '
        Me.UTMZoneBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTMZoneBox.Location = New System.Drawing.Point(134, 41)
        Me.UTMZoneBox.Name = "UTMZoneBox"
        Me.UTMZoneBox.Size = New System.Drawing.Size(72, 20)
        Me.UTMZoneBox.TabIndex = 48
        Me.UTMZoneBox.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(66, 75)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(66, 13)
        Me.Label36.TabIndex = 47
        Me.Label36.Text = "Hemisphere:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(70, 44)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(62, 13)
        Me.Label37.TabIndex = 46
        Me.Label37.Text = "UTM Zone:"
        '
        'TTMPanel
        '
        Me.TTMPanel.Controls.Add(Me.TTMFalseNorthBox)
        Me.TTMPanel.Controls.Add(Me.TTMFalseEastBox)
        Me.TTMPanel.Controls.Add(Me.Label8)
        Me.TTMPanel.Controls.Add(Me.Label9)
        Me.TTMPanel.Controls.Add(Me.TTMLon0EWBox)
        Me.TTMPanel.Controls.Add(Me.TTMLat0NSBox)
        Me.TTMPanel.Controls.Add(Me.TTMLon0Box)
        Me.TTMPanel.Controls.Add(Me.TTMLat0Box)
        Me.TTMPanel.Controls.Add(Me.Label38)
        Me.TTMPanel.Controls.Add(Me.Label39)
        Me.TTMPanel.Controls.Add(Me.Label40)
        Me.TTMPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMPanel.Location = New System.Drawing.Point(6, 53)
        Me.TTMPanel.Name = "TTMPanel"
        Me.TTMPanel.Size = New System.Drawing.Size(252, 139)
        Me.TTMPanel.TabIndex = 23
        '
        'TTMFalseNorthBox
        '
        Me.TTMFalseNorthBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMFalseNorthBox.Location = New System.Drawing.Point(124, 104)
        Me.TTMFalseNorthBox.Name = "TTMFalseNorthBox"
        Me.TTMFalseNorthBox.Size = New System.Drawing.Size(95, 20)
        Me.TTMFalseNorthBox.TabIndex = 40
        Me.TTMFalseNorthBox.Text = "0.0"
        '
        'TTMFalseEastBox
        '
        Me.TTMFalseEastBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMFalseEastBox.Location = New System.Drawing.Point(124, 74)
        Me.TTMFalseEastBox.Name = "TTMFalseEastBox"
        Me.TTMFalseEastBox.Size = New System.Drawing.Size(95, 20)
        Me.TTMFalseEastBox.TabIndex = 39
        Me.TTMFalseEastBox.Text = "0.0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(45, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "False Easting:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(45, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "False Northing:"
        '
        'TTMLon0EWBox
        '
        Me.TTMLon0EWBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMLon0EWBox.FormattingEnabled = True
        Me.TTMLon0EWBox.Items.AddRange(New Object() {"E", "W"})
        Me.TTMLon0EWBox.Location = New System.Drawing.Point(170, 43)
        Me.TTMLon0EWBox.Name = "TTMLon0EWBox"
        Me.TTMLon0EWBox.Size = New System.Drawing.Size(49, 21)
        Me.TTMLon0EWBox.TabIndex = 36
        Me.TTMLon0EWBox.Text = "E"
        '
        'TTMLat0NSBox
        '
        Me.TTMLat0NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMLat0NSBox.FormattingEnabled = True
        Me.TTMLat0NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.TTMLat0NSBox.Location = New System.Drawing.Point(170, 20)
        Me.TTMLat0NSBox.Name = "TTMLat0NSBox"
        Me.TTMLat0NSBox.Size = New System.Drawing.Size(49, 21)
        Me.TTMLat0NSBox.TabIndex = 35
        Me.TTMLat0NSBox.Text = "N"
        '
        'TTMLon0Box
        '
        Me.TTMLon0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMLon0Box.Location = New System.Drawing.Point(102, 44)
        Me.TTMLon0Box.Name = "TTMLon0Box"
        Me.TTMLon0Box.Size = New System.Drawing.Size(62, 20)
        Me.TTMLon0Box.TabIndex = 34
        Me.TTMLon0Box.Text = "0.0"
        '
        'TTMLat0Box
        '
        Me.TTMLat0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTMLat0Box.Location = New System.Drawing.Point(102, 21)
        Me.TTMLat0Box.Name = "TTMLat0Box"
        Me.TTMLat0Box.Size = New System.Drawing.Size(62, 20)
        Me.TTMLat0Box.TabIndex = 33
        Me.TTMLat0Box.Text = "0.0"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(44, 47)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "Longitude:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(45, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(51, 13)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "Lattitude:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(45, 1)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(145, 13)
        Me.Label40.TabIndex = 30
        Me.Label40.Text = "Origin of projection (degrees):"
        '
        'EMPanel
        '
        Me.EMPanel.Controls.Add(Me.EMLon0EWBox)
        Me.EMPanel.Controls.Add(Me.EMLat0NSBox)
        Me.EMPanel.Controls.Add(Me.EMLon0Box)
        Me.EMPanel.Controls.Add(Me.EMLat0Box)
        Me.EMPanel.Controls.Add(Me.Label22)
        Me.EMPanel.Controls.Add(Me.Label31)
        Me.EMPanel.Controls.Add(Me.Label32)
        Me.EMPanel.Location = New System.Drawing.Point(9, 50)
        Me.EMPanel.Name = "EMPanel"
        Me.EMPanel.Size = New System.Drawing.Size(300, 145)
        Me.EMPanel.TabIndex = 20
        '
        'EMLon0EWBox
        '
        Me.EMLon0EWBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMLon0EWBox.FormattingEnabled = True
        Me.EMLon0EWBox.Items.AddRange(New Object() {"E", "W"})
        Me.EMLon0EWBox.Location = New System.Drawing.Point(136, 51)
        Me.EMLon0EWBox.Name = "EMLon0EWBox"
        Me.EMLon0EWBox.Size = New System.Drawing.Size(49, 21)
        Me.EMLon0EWBox.TabIndex = 7
        Me.EMLon0EWBox.Text = "E"
        '
        'EMLat0NSBox
        '
        Me.EMLat0NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMLat0NSBox.FormattingEnabled = True
        Me.EMLat0NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.EMLat0NSBox.Location = New System.Drawing.Point(136, 28)
        Me.EMLat0NSBox.Name = "EMLat0NSBox"
        Me.EMLat0NSBox.Size = New System.Drawing.Size(49, 21)
        Me.EMLat0NSBox.TabIndex = 6
        Me.EMLat0NSBox.Text = "N"
        '
        'EMLon0Box
        '
        Me.EMLon0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMLon0Box.Location = New System.Drawing.Point(68, 52)
        Me.EMLon0Box.Name = "EMLon0Box"
        Me.EMLon0Box.Size = New System.Drawing.Size(62, 20)
        Me.EMLon0Box.TabIndex = 5
        Me.EMLon0Box.Text = "0.0"
        '
        'EMLat0Box
        '
        Me.EMLat0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMLat0Box.Location = New System.Drawing.Point(68, 29)
        Me.EMLat0Box.Name = "EMLat0Box"
        Me.EMLat0Box.Size = New System.Drawing.Size(62, 20)
        Me.EMLat0Box.TabIndex = 4
        Me.EMLat0Box.Text = "0.0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(10, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Longitude:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(11, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Lattitude:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(11, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(145, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Origin of projection (degrees):"
        '
        'PSPanel
        '
        Me.PSPanel.Controls.Add(Me.PSLat1NSBox)
        Me.PSPanel.Controls.Add(Me.PSLat1Box)
        Me.PSPanel.Controls.Add(Me.Label26)
        Me.PSPanel.Controls.Add(Me.Label27)
        Me.PSPanel.Controls.Add(Me.PSLon0EWBox)
        Me.PSPanel.Controls.Add(Me.PSLat0NSBox)
        Me.PSPanel.Controls.Add(Me.PSLon0Box)
        Me.PSPanel.Controls.Add(Me.PSLat0Box)
        Me.PSPanel.Controls.Add(Me.Label28)
        Me.PSPanel.Controls.Add(Me.Label29)
        Me.PSPanel.Controls.Add(Me.Label30)
        Me.PSPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSPanel.Location = New System.Drawing.Point(10, 49)
        Me.PSPanel.Name = "PSPanel"
        Me.PSPanel.Size = New System.Drawing.Size(300, 145)
        Me.PSPanel.TabIndex = 19
        '
        'PSLat1NSBox
        '
        Me.PSLat1NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSLat1NSBox.FormattingEnabled = True
        Me.PSLat1NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.PSLat1NSBox.Location = New System.Drawing.Point(139, 96)
        Me.PSLat1NSBox.Name = "PSLat1NSBox"
        Me.PSLat1NSBox.Size = New System.Drawing.Size(49, 21)
        Me.PSLat1NSBox.TabIndex = 13
        Me.PSLat1NSBox.Text = "N"
        '
        'PSLat1Box
        '
        Me.PSLat1Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSLat1Box.Location = New System.Drawing.Point(71, 97)
        Me.PSLat1Box.Name = "PSLat1Box"
        Me.PSLat1Box.Size = New System.Drawing.Size(62, 20)
        Me.PSLat1Box.TabIndex = 11
        Me.PSLat1Box.Text = "0.0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(13, 99)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Lattitude1:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(13, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(141, 13)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Matching lattitude (degrees):"
        '
        'PSLon0EWBox
        '
        Me.PSLon0EWBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSLon0EWBox.FormattingEnabled = True
        Me.PSLon0EWBox.Items.AddRange(New Object() {"E", "W"})
        Me.PSLon0EWBox.Location = New System.Drawing.Point(136, 51)
        Me.PSLon0EWBox.Name = "PSLon0EWBox"
        Me.PSLon0EWBox.Size = New System.Drawing.Size(49, 21)
        Me.PSLon0EWBox.TabIndex = 7
        Me.PSLon0EWBox.Text = "E"
        '
        'PSLat0NSBox
        '
        Me.PSLat0NSBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSLat0NSBox.FormattingEnabled = True
        Me.PSLat0NSBox.Items.AddRange(New Object() {"N", "S"})
        Me.PSLat0NSBox.Location = New System.Drawing.Point(136, 28)
        Me.PSLat0NSBox.Name = "PSLat0NSBox"
        Me.PSLat0NSBox.Size = New System.Drawing.Size(49, 21)
        Me.PSLat0NSBox.TabIndex = 6
        Me.PSLat0NSBox.Text = "N"
        '
        'PSLon0Box
        '
        Me.PSLon0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSLon0Box.Location = New System.Drawing.Point(68, 52)
        Me.PSLon0Box.Name = "PSLon0Box"
        Me.PSLon0Box.Size = New System.Drawing.Size(62, 20)
        Me.PSLon0Box.TabIndex = 5
        Me.PSLon0Box.Text = "0.0"
        '
        'PSLat0Box
        '
        Me.PSLat0Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSLat0Box.Location = New System.Drawing.Point(68, 29)
        Me.PSLat0Box.Name = "PSLat0Box"
        Me.PSLat0Box.Size = New System.Drawing.Size(62, 20)
        Me.PSLat0Box.TabIndex = 4
        Me.PSLat0Box.Text = "0.0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 55)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(57, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Longitude:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(11, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(51, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Lattitude:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(11, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(145, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Origin of projection (degrees):"
        '
        'PolarGridPanel
        '
        Me.PolarGridPanel.Controls.Add(Me.Label42)
        Me.PolarGridPanel.Controls.Add(Me.ElevTypeList)
        Me.PolarGridPanel.Controls.Add(Me.Label41)
        Me.PolarGridPanel.Controls.Add(Me.RayAnglesList)
        Me.PolarGridPanel.Controls.Add(Me.RingsDistanceList)
        Me.PolarGridPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PolarGridPanel.ForeColor = System.Drawing.SystemColors.InfoText
        Me.PolarGridPanel.Location = New System.Drawing.Point(14, 297)
        Me.PolarGridPanel.Name = "PolarGridPanel"
        Me.PolarGridPanel.Size = New System.Drawing.Size(309, 163)
        Me.PolarGridPanel.TabIndex = 51
        Me.PolarGridPanel.TabStop = False
        Me.PolarGridPanel.Text = "Polar grid definition"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(170, 15)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(112, 26)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "(Angles are measured " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "North of each radial)"
        '
        'ElevTypeList
        '
        Me.ElevTypeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElevTypeList.Items.Add("NORMAL")
        Me.ElevTypeList.Items.Add("SCREEN")
        Me.ElevTypeList.Location = New System.Drawing.Point(58, 21)
        Me.ElevTypeList.Name = "ElevTypeList"
        Me.ElevTypeList.Size = New System.Drawing.Size(90, 20)
        Me.ElevTypeList.TabIndex = 3
        Me.ElevTypeList.Text = "NORMAL"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Elevation:"
        '
        'RayAnglesList
        '
        Me.RayAnglesList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.RayAnglesList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RayAnglesList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.RayAnglesList.Location = New System.Drawing.Point(173, 52)
        Me.RayAnglesList.Name = "RayAnglesList"
        Me.RayAnglesList.RowHeadersVisible = False
        Me.RayAnglesList.Size = New System.Drawing.Size(103, 118)
        Me.RayAnglesList.TabIndex = 1
        '
        'Column2
        '
        Me.Column2.HeaderText = "Ray angles (deg)"
        Me.Column2.Name = "Column2"
        '
        'RingsDistanceList
        '
        Me.RingsDistanceList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.RingsDistanceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RingsDistanceList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.RingsDistanceList.Location = New System.Drawing.Point(22, 52)
        Me.RingsDistanceList.Name = "RingsDistanceList"
        Me.RingsDistanceList.RowHeadersVisible = False
        Me.RingsDistanceList.Size = New System.Drawing.Size(126, 118)
        Me.RingsDistanceList.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Rings distances (km)"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 120
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BrowseFolder)
        Me.GroupBox3.Controls.Add(Me.CurrentDirectory)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox3.Location = New System.Drawing.Point(328, 46)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(315, 48)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Current Working Directory"
        '
        'BrowseFolder
        '
        Me.BrowseFolder.Location = New System.Drawing.Point(229, 14)
        Me.BrowseFolder.Name = "BrowseFolder"
        Me.BrowseFolder.Size = New System.Drawing.Size(75, 23)
        Me.BrowseFolder.TabIndex = 13
        Me.BrowseFolder.Text = "Browse"
        Me.BrowseFolder.UseVisualStyleBackColor = True
        '
        'CurrentDirectory
        '
        Me.CurrentDirectory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentDirectory.Location = New System.Drawing.Point(10, 16)
        Me.CurrentDirectory.Name = "CurrentDirectory"
        Me.CurrentDirectory.Size = New System.Drawing.Size(216, 20)
        Me.CurrentDirectory.TabIndex = 3
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TimeZoneBox)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox6.Location = New System.Drawing.Point(13, 473)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(312, 48)
        Me.GroupBox6.TabIndex = 53
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Base Time Zone"
        '
        'TimeZoneBox
        '
        Me.TimeZoneBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TimeZoneBox.FormattingEnabled = True
        Me.TimeZoneBox.Items.AddRange(New Object() {"(UTC-01:00) Azores, Cape Verde Island", "(UTC+00:00) Casablanca, Monrovia", "(UTC+00:00) Greenwich Mean Time: Dublin, Edinburgh, Lisbon, London", "(UTC+01:00) Amsterdam, Copenhagen, Madrid, Paris, Vilnius", "(UTC+01:00) Belgrad, Sarajevo, Skopje, Sofija, Zagreb", "(UTC+01:00) Bratislava, Budapest, Ljubljana, Prague, Warsaw", "(UTC+01:00) Brussels, Berlin, Bern, Rome, Stokholm, Vienna", "(UTC+02:00) Athens, Istanbul, Minsk", "(UTC+02:00) Bucharest", "(UTC+02:00) Cairo", "(UTC+02:00) Harare, Pretoria", "(UTC+02:00) Helsinki, Riga, Tallinn", "(UTC+02:00) Israel", "(UTC+03:00) Saudi Arabia", "(UTC+03:00) Moscow, St. Petersburg, Volgograd", "(UTC+03:00) Nairobi", "(UTC+03:30) Tehran", "(UTC+04:00) Abu Dhabi, Muscat", "(UTC+04:00) Baku, Tbilisi", "(UTC+04:30) Kabul", "(UTC+05:00) Ekaterinburg", "(UTC+05:00) Islamabad, Karachi, Teshkent", "(UTC+05:30) Bombay, Calcutta, Madras, New Delhi", "(UTC+06:00) Almaty, Dhaka", "(UTC+06:00) Colombo", "(UTC+07:00) Bangkok, Hanoi, Jakarta", "(UTC+08:00) Beijing, Chongquin, Hong Kong, Urumqi", "(UTC+08:00) Perth", "(UTC+08:00) Singapore", "(UTC+08:00) Taipei", "(UTC+09:00) Osaka, Sapporo, Tokyo", "(UTC+09:00) Seoul", "(UTC+09:00) Yakutsk", "(UTC+09:30) Adelaide", "(UTC+09:30) Darwin", "(UTC+10:00) Brisbane", "(UTC+10:00) Canberra, Melbourne, Sydney", "(UTC+10:00) Guam, Port Moresby", "(UTC+10:00) Hobart", "(UTC+10:00) Vladivostok", "(UTC+11:00) Magadan, Solomon Is., New Caledonia", "(UTC+12:00) Auckland, Wellington", "(UTC+12:00) Fiji, Kamchatka, Marshall Is.", "(UTC-02:00) Mid-Atlantic", "(UTC-03:00) Brasilia", "(UTC-03:00) Buenos Aires, Georgetown", "(UTC-03:30) Newfoundland", "(UTC-04:00) Atlantic Time (Canada)", "(UTC-04:00) Caracas, La Paz", "(UTC-05:00) Eastern Time (US & Canada)", "(UTC-05:00) Bogota, Lima, Quito", "(UTC-05:00) Indiana (East)", "(UTC-06:00) Central Time (US & Canada)", "(UTC-06:00) Mexico City, Tegucigalpa", "(UTC-06:00) Saskatchewan", "(UTC-07:00) Arizona", "(UTC-07:00) Mountain Time (US & Canada)", "(UTC-08:00) Pacific Time (US & Canada); Tijuana", "(UTC-09:00) Alaska", "(UTC-10:00) Hawaii", "(UTC-11:00) Midway Island, Samoa", "(UTC-12:00) Eniwetok, Kwajalein"})
        Me.TimeZoneBox.Location = New System.Drawing.Point(6, 15)
        Me.TimeZoneBox.Name = "TimeZoneBox"
        Me.TimeZoneBox.Size = New System.Drawing.Size(297, 21)
        Me.TimeZoneBox.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(656, 24)
        Me.MenuStrip1.TabIndex = 56
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.MenuSaveFile, Me.MenuSaveAsFile, Me.MenuExitFile})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.OpenToolStripMenuItem.Text = "Import..."
        '
        'MenuSaveFile
        '
        Me.MenuSaveFile.Name = "MenuSaveFile"
        Me.MenuSaveFile.Size = New System.Drawing.Size(136, 22)
        Me.MenuSaveFile.Text = "Save"
        '
        'MenuSaveAsFile
        '
        Me.MenuSaveAsFile.Name = "MenuSaveAsFile"
        Me.MenuSaveAsFile.Size = New System.Drawing.Size(136, 22)
        Me.MenuSaveAsFile.Text = "Save As..."
        '
        'MenuExitFile
        '
        Me.MenuExitFile.Name = "MenuExitFile"
        Me.MenuExitFile.Size = New System.Drawing.Size(136, 22)
        Me.MenuExitFile.Text = "Exit"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 565)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CartesianGridPanel)
        Me.Controls.Add(Me.PolarGridPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shared Common Grid Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.CartesianGridPanel.ResumeLayout(False)
        Me.CartesianGridPanel.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GeoPanel.ResumeLayout(False)
        Me.GeoPanel.PerformLayout()
        Me.LAZAPanel.ResumeLayout(False)
        Me.LAZAPanel.PerformLayout()
        Me.LCCPanel.ResumeLayout(False)
        Me.LCCPanel.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.UTMPanel.ResumeLayout(False)
        Me.UTMPanel.PerformLayout()
        Me.TTMPanel.ResumeLayout(False)
        Me.TTMPanel.PerformLayout()
        Me.EMPanel.ResumeLayout(False)
        Me.EMPanel.PerformLayout()
        Me.PSPanel.ResumeLayout(False)
        Me.PSPanel.PerformLayout()
        Me.PolarGridPanel.ResumeLayout(False)
        Me.PolarGridPanel.PerformLayout()
        CType(Me.RayAnglesList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RingsDistanceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
