<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPRTMETOutputInfo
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.HeaderVarBox = New System.Windows.Forms.CheckBox
        Me.ControlFileImageBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SurfaceBox = New System.Windows.Forms.CheckBox
        Me.UpperAirBox = New System.Windows.Forms.CheckBox
        Me.PrecipitationBox = New System.Windows.Forms.CheckBox
        Me.NearestSurfStationBox = New System.Windows.Forms.CheckBox
        Me.File3DDatBox = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LeafAreaIndexBox = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LandUseBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TerrainBox = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.RoughnessBox = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PGStabilityBox = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.UStarBox = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.MoninObukhovBox = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.WStarBox = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.MixingHeightBox = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.PrecipRateBox = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.WindSpeedDirOrUVBox = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.CompatPlotBox = New System.Windows.Forms.ComboBox
        Me.AllTextBox = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PlotPrecipRateBox = New System.Windows.Forms.CheckBox
        Me.PlotMixingHeightBox = New System.Windows.Forms.CheckBox
        Me.PlotPGStabilityBox = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.PlotWindFormatBox = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.SteppingIntervalBox = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.SnapShotsBox = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.ListLayersBox = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.PlotLayersBox = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.ListWindFormatBox = New System.Windows.Forms.ComboBox
        Me.LayersTable = New System.Windows.Forms.DataGridView
        Me.LayerColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ListWindColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ListVerticalWindColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ListTemperatureColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PlotWindColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PlotTemperatureColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonDone = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SteppingIntervalBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnapShotsBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListLayersBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlotLayersBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayersTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.WindSpeedDirOrUVBox)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.PrecipRateBox)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.MixingHeightBox)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.WStarBox)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.MoninObukhovBox)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.UStarBox)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.PGStabilityBox)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.RoughnessBox)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TerrainBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.LandUseBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LeafAreaIndexBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.File3DDatBox)
        Me.GroupBox1.Controls.Add(Me.NearestSurfStationBox)
        Me.GroupBox1.Controls.Add(Me.PrecipitationBox)
        Me.GroupBox1.Controls.Add(Me.UpperAirBox)
        Me.GroupBox1.Controls.Add(Me.SurfaceBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ControlFileImageBox)
        Me.GroupBox1.Controls.Add(Me.HeaderVarBox)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 440)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Listfile Output Options"
        '
        'HeaderVarBox
        '
        Me.HeaderVarBox.AutoSize = True
        Me.HeaderVarBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderVarBox.Location = New System.Drawing.Point(9, 20)
        Me.HeaderVarBox.Name = "HeaderVarBox"
        Me.HeaderVarBox.TabIndex = 0
        Me.HeaderVarBox.Text = "Print CALMET header run variables"
        Me.HeaderVarBox.UseVisualStyleBackColor = True
        '
        'ControlFileImageBox
        '
        Me.ControlFileImageBox.AutoSize = True
        Me.ControlFileImageBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlFileImageBox.Location = New System.Drawing.Point(9, 40)
        Me.ControlFileImageBox.Name = "ControlFileImageBox"
        Me.ControlFileImageBox.TabIndex = 1
        Me.ControlFileImageBox.Text = "Print full CALMET control file image"
        Me.ControlFileImageBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Print meteorological station (X, Y) coordinates:"
        '
        'SurfaceBox
        '
        Me.SurfaceBox.AutoSize = True
        Me.SurfaceBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SurfaceBox.Location = New System.Drawing.Point(20, 82)
        Me.SurfaceBox.Name = "SurfaceBox"
        Me.SurfaceBox.TabIndex = 3
        Me.SurfaceBox.Text = "Surface"
        Me.SurfaceBox.UseVisualStyleBackColor = True
        '
        'UpperAirBox
        '
        Me.UpperAirBox.AutoSize = True
        Me.UpperAirBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpperAirBox.Location = New System.Drawing.Point(110, 82)
        Me.UpperAirBox.Name = "UpperAirBox"
        Me.UpperAirBox.TabIndex = 4
        Me.UpperAirBox.Text = "Upper air"
        Me.UpperAirBox.UseVisualStyleBackColor = True
        '
        'PrecipitationBox
        '
        Me.PrecipitationBox.AutoSize = True
        Me.PrecipitationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipitationBox.Location = New System.Drawing.Point(210, 82)
        Me.PrecipitationBox.Name = "PrecipitationBox"
        Me.PrecipitationBox.TabIndex = 5
        Me.PrecipitationBox.Text = "Precipitation"
        Me.PrecipitationBox.UseVisualStyleBackColor = True
        '
        'NearestSurfStationBox
        '
        Me.NearestSurfStationBox.AutoSize = True
        Me.NearestSurfStationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NearestSurfStationBox.Location = New System.Drawing.Point(9, 104)
        Me.NearestSurfStationBox.Name = "NearestSurfStationBox"
        Me.NearestSurfStationBox.TabIndex = 6
        Me.NearestSurfStationBox.Text = "Print nearest surface station ID for each grid point"
        Me.NearestSurfStationBox.UseVisualStyleBackColor = True
        '
        'File3DDatBox
        '
        Me.File3DDatBox.AutoSize = True
        Me.File3DDatBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.File3DDatBox.Location = New System.Drawing.Point(9, 124)
        Me.File3DDatBox.Name = "File3DDatBox"
        Me.File3DDatBox.TabIndex = 7
        Me.File3DDatBox.Text = "Print surface meteorological data (temp, rho, SW rad, rh," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "precip code)"
        Me.File3DDatBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Print 2-D gridded data:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Leaf area index:"
        '
        'LeafAreaIndexBox
        '
        Me.LeafAreaIndexBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LeafAreaIndexBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeafAreaIndexBox.FormattingEnabled = True
        Me.LeafAreaIndexBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.LeafAreaIndexBox.Location = New System.Drawing.Point(150, 174)
        Me.LeafAreaIndexBox.Name = "LeafAreaIndexBox"
        Me.LeafAreaIndexBox.Size = New System.Drawing.Size(185, 21)
        Me.LeafAreaIndexBox.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Land use:"
        '
        'LandUseBox
        '
        Me.LandUseBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LandUseBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LandUseBox.FormattingEnabled = True
        Me.LandUseBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.LandUseBox.Location = New System.Drawing.Point(150, 197)
        Me.LandUseBox.Name = "LandUseBox"
        Me.LandUseBox.Size = New System.Drawing.Size(185, 21)
        Me.LandUseBox.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Terrain:"
        '
        'TerrainBox
        '
        Me.TerrainBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TerrainBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TerrainBox.FormattingEnabled = True
        Me.TerrainBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.TerrainBox.Location = New System.Drawing.Point(150, 220)
        Me.TerrainBox.Name = "TerrainBox"
        Me.TerrainBox.Size = New System.Drawing.Size(185, 21)
        Me.TerrainBox.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Roughness:"
        '
        'RoughnessBox
        '
        Me.RoughnessBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RoughnessBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RoughnessBox.FormattingEnabled = True
        Me.RoughnessBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.RoughnessBox.Location = New System.Drawing.Point(150, 243)
        Me.RoughnessBox.Name = "RoughnessBox"
        Me.RoughnessBox.Size = New System.Drawing.Size(185, 21)
        Me.RoughnessBox.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "PG stability:"
        '
        'PGStabilityBox
        '
        Me.PGStabilityBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PGStabilityBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PGStabilityBox.FormattingEnabled = True
        Me.PGStabilityBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.PGStabilityBox.Location = New System.Drawing.Point(150, 266)
        Me.PGStabilityBox.Name = "PGStabilityBox"
        Me.PGStabilityBox.Size = New System.Drawing.Size(185, 21)
        Me.PGStabilityBox.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 292)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "u-star:"
        '
        'UStarBox
        '
        Me.UStarBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UStarBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UStarBox.FormattingEnabled = True
        Me.UStarBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.UStarBox.Location = New System.Drawing.Point(150, 289)
        Me.UStarBox.Name = "UStarBox"
        Me.UStarBox.Size = New System.Drawing.Size(185, 21)
        Me.UStarBox.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 315)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Monin-Obukhov L:"
        '
        'MoninObukhovBox
        '
        Me.MoninObukhovBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MoninObukhovBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MoninObukhovBox.FormattingEnabled = True
        Me.MoninObukhovBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.MoninObukhovBox.Location = New System.Drawing.Point(150, 312)
        Me.MoninObukhovBox.Name = "MoninObukhovBox"
        Me.MoninObukhovBox.Size = New System.Drawing.Size(185, 21)
        Me.MoninObukhovBox.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 338)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "w-star:"
        '
        'WStarBox
        '
        Me.WStarBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WStarBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WStarBox.FormattingEnabled = True
        Me.WStarBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.WStarBox.Location = New System.Drawing.Point(150, 335)
        Me.WStarBox.Name = "WStarBox"
        Me.WStarBox.Size = New System.Drawing.Size(185, 21)
        Me.WStarBox.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 361)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Mixing height:"
        '
        'MixingHeightBox
        '
        Me.MixingHeightBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MixingHeightBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MixingHeightBox.FormattingEnabled = True
        Me.MixingHeightBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.MixingHeightBox.Location = New System.Drawing.Point(150, 358)
        Me.MixingHeightBox.Name = "MixingHeightBox"
        Me.MixingHeightBox.Size = New System.Drawing.Size(185, 21)
        Me.MixingHeightBox.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 384)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Precipitation rate:"
        '
        'PrecipRateBox
        '
        Me.PrecipRateBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrecipRateBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipRateBox.FormattingEnabled = True
        Me.PrecipRateBox.Items.AddRange(New Object() {"Not printed", "Exponential format", "Decimal format"})
        Me.PrecipRateBox.Location = New System.Drawing.Point(150, 381)
        Me.PrecipRateBox.Name = "PrecipRateBox"
        Me.PrecipRateBox.Size = New System.Drawing.Size(185, 21)
        Me.PrecipRateBox.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 415)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Present wind data as:"
        '
        'WindSpeedDirOrUVBox
        '
        Me.WindSpeedDirOrUVBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WindSpeedDirOrUVBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindSpeedDirOrUVBox.FormattingEnabled = True
        Me.WindSpeedDirOrUVBox.Items.AddRange(New Object() {"U, V components", "Speed and direction"})
        Me.WindSpeedDirOrUVBox.Location = New System.Drawing.Point(150, 412)
        Me.WindSpeedDirOrUVBox.Name = "WindSpeedDirOrUVBox"
        Me.WindSpeedDirOrUVBox.Size = New System.Drawing.Size(185, 21)
        Me.WindSpeedDirOrUVBox.TabIndex = 30
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SnapShotsBox)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.SteppingIntervalBox)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.PlotWindFormatBox)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.PlotPGStabilityBox)
        Me.GroupBox2.Controls.Add(Me.PlotMixingHeightBox)
        Me.GroupBox2.Controls.Add(Me.PlotPrecipRateBox)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.AllTextBox)
        Me.GroupBox2.Controls.Add(Me.CompatPlotBox)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(371, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 200)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Plot-file Output Options"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Format for plot files:"
        '
        'CompatPlotBox
        '
        Me.CompatPlotBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CompatPlotBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompatPlotBox.FormattingEnabled = True
        Me.CompatPlotBox.Items.AddRange(New Object() {"CALVIEW/SURFER (.GRD, .DAT)", "ArcMap/ArcGIS (.ASC, .CSV)"})
        Me.CompatPlotBox.Location = New System.Drawing.Point(150, 20)
        Me.CompatPlotBox.Name = "CompatPlotBox"
        Me.CompatPlotBox.Size = New System.Drawing.Size(185, 21)
        Me.CompatPlotBox.TabIndex = 1
        '
        'AllTextBox
        '
        Me.AllTextBox.AutoSize = True
        Me.AllTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllTextBox.Location = New System.Drawing.Point(9, 48)
        Me.AllTextBox.Name = "AllTextBox"
        Me.AllTextBox.TabIndex = 2
        Me.AllTextBox.Text = "Plot files as text, not binary (CALVIEW/SURFER only)"
        Me.AllTextBox.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Plot 2-D gridded data:"
        '
        'PlotPrecipRateBox
        '
        Me.PlotPrecipRateBox.AutoSize = True
        Me.PlotPrecipRateBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotPrecipRateBox.Location = New System.Drawing.Point(20, 90)
        Me.PlotPrecipRateBox.Name = "PlotPrecipRateBox"
        Me.PlotPrecipRateBox.TabIndex = 4
        Me.PlotPrecipRateBox.Text = "Precipitation"
        Me.PlotPrecipRateBox.UseVisualStyleBackColor = True
        '
        'PlotMixingHeightBox
        '
        Me.PlotMixingHeightBox.AutoSize = True
        Me.PlotMixingHeightBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotMixingHeightBox.Location = New System.Drawing.Point(120, 90)
        Me.PlotMixingHeightBox.Name = "PlotMixingHeightBox"
        Me.PlotMixingHeightBox.TabIndex = 5
        Me.PlotMixingHeightBox.Text = "Mixing height"
        Me.PlotMixingHeightBox.UseVisualStyleBackColor = True
        '
        'PlotPGStabilityBox
        '
        Me.PlotPGStabilityBox.AutoSize = True
        Me.PlotPGStabilityBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotPGStabilityBox.Location = New System.Drawing.Point(230, 90)
        Me.PlotPGStabilityBox.Name = "PlotPGStabilityBox"
        Me.PlotPGStabilityBox.TabIndex = 6
        Me.PlotPGStabilityBox.Text = "PG stability"
        Me.PlotPGStabilityBox.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Wind plot files:"
        '
        'PlotWindFormatBox
        '
        Me.PlotWindFormatBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PlotWindFormatBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotWindFormatBox.FormattingEnabled = True
        Me.PlotWindFormatBox.Items.AddRange(New Object() {"Vectors (*.vec)", "Speed and direction", "U and V components"})
        Me.PlotWindFormatBox.Location = New System.Drawing.Point(150, 116)
        Me.PlotWindFormatBox.Name = "PlotWindFormatBox"
        Me.PlotWindFormatBox.Size = New System.Drawing.Size(185, 21)
        Me.PlotWindFormatBox.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Step between posted wind vectors (0 = computed):"
        '
        'SteppingIntervalBox
        '
        Me.SteppingIntervalBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SteppingIntervalBox.Location = New System.Drawing.Point(275, 144)
        Me.SteppingIntervalBox.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.SteppingIntervalBox.Name = "SteppingIntervalBox"
        Me.SteppingIntervalBox.Size = New System.Drawing.Size(60, 20)
        Me.SteppingIntervalBox.TabIndex = 10
        Me.SteppingIntervalBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 172)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Number of snapshot plot files:"
        '
        'SnapShotsBox
        '
        Me.SnapShotsBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SnapShotsBox.Location = New System.Drawing.Point(275, 170)
        Me.SnapShotsBox.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.SnapShotsBox.Name = "SnapShotsBox"
        Me.SnapShotsBox.Size = New System.Drawing.Size(60, 20)
        Me.SnapShotsBox.TabIndex = 12
        Me.SnapShotsBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LayersTable)
        Me.GroupBox3.Controls.Add(Me.ListWindFormatBox)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.PlotLayersBox)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.ListLayersBox)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(371, 207)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(350, 236)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "3-D Gridded Data Layers"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Layers printed in the list file:"
        '
        'ListLayersBox
        '
        Me.ListLayersBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLayersBox.Location = New System.Drawing.Point(275, 20)
        Me.ListLayersBox.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ListLayersBox.Name = "ListLayersBox"
        Me.ListLayersBox.Size = New System.Drawing.Size(60, 20)
        Me.ListLayersBox.TabIndex = 1
        Me.ListLayersBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Layers written to plot files:"
        '
        'PlotLayersBox
        '
        Me.PlotLayersBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotLayersBox.Location = New System.Drawing.Point(275, 46)
        Me.PlotLayersBox.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PlotLayersBox.Name = "PlotLayersBox"
        Me.PlotLayersBox.Size = New System.Drawing.Size(60, 20)
        Me.PlotLayersBox.TabIndex = 3
        Me.PlotLayersBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "List-file wind format:"
        '
        'ListWindFormatBox
        '
        Me.ListWindFormatBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListWindFormatBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListWindFormatBox.FormattingEnabled = True
        Me.ListWindFormatBox.Items.AddRange(New Object() {"Exponential format", "Decimal format"})
        Me.ListWindFormatBox.Location = New System.Drawing.Point(150, 72)
        Me.ListWindFormatBox.Name = "ListWindFormatBox"
        Me.ListWindFormatBox.Size = New System.Drawing.Size(185, 21)
        Me.ListWindFormatBox.TabIndex = 5
        '
        'LayersTable
        '
        Me.LayersTable.AllowUserToAddRows = False
        Me.LayersTable.AllowUserToDeleteRows = False
        Me.LayersTable.AllowUserToResizeRows = False
        Me.LayersTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LayersTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LayerColumn, Me.ListWindColumn, Me.ListVerticalWindColumn, Me.ListTemperatureColumn, Me.PlotWindColumn, Me.PlotTemperatureColumn})
        Me.LayersTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayersTable.Location = New System.Drawing.Point(9, 100)
        Me.LayersTable.Name = "LayersTable"
        Me.LayersTable.RowHeadersVisible = False
        Me.LayersTable.Size = New System.Drawing.Size(332, 127)
        Me.LayersTable.TabIndex = 6
        '
        'LayerColumn
        '
        Me.LayerColumn.HeaderText = "Layer"
        Me.LayerColumn.Name = "LayerColumn"
        Me.LayerColumn.ValueType = GetType(Integer)
        Me.LayerColumn.Width = 45
        '
        'ListWindColumn
        '
        Me.ListWindColumn.HeaderText = "List wind"
        Me.ListWindColumn.Name = "ListWindColumn"
        Me.ListWindColumn.Width = 57
        '
        'ListVerticalWindColumn
        '
        Me.ListVerticalWindColumn.HeaderText = "List W"
        Me.ListVerticalWindColumn.Name = "ListVerticalWindColumn"
        Me.ListVerticalWindColumn.Width = 57
        '
        'ListTemperatureColumn
        '
        Me.ListTemperatureColumn.HeaderText = "List temp."
        Me.ListTemperatureColumn.Name = "ListTemperatureColumn"
        Me.ListTemperatureColumn.Width = 57
        '
        'PlotWindColumn
        '
        Me.PlotWindColumn.HeaderText = "Plot wind"
        Me.PlotWindColumn.Name = "PlotWindColumn"
        Me.PlotWindColumn.Width = 57
        '
        'PlotTemperatureColumn
        '
        Me.PlotTemperatureColumn.HeaderText = "Plot temp."
        Me.PlotTemperatureColumn.Name = "PlotTemperatureColumn"
        Me.PlotTemperatureColumn.Width = 57
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(257, 455)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(362, 455)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonDone
        '
        Me.ButtonDone.Location = New System.Drawing.Point(362, 455)
        Me.ButtonDone.Name = "ButtonDone"
        Me.ButtonDone.Size = New System.Drawing.Size(82, 23)
        Me.ButtonDone.TabIndex = 5
        Me.ButtonDone.Text = "Done"
        Me.ButtonDone.UseVisualStyleBackColor = True
        Me.ButtonDone.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(257, 455)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 6
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'frmPRTMETOutputInfo
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(733, 490)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonDone)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPRTMETOutputInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Output File Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.SteppingIntervalBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnapShotsBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListLayersBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlotLayersBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayersTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderVarBox As System.Windows.Forms.CheckBox
    Friend WithEvents ControlFileImageBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SurfaceBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpperAirBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrecipitationBox As System.Windows.Forms.CheckBox
    Friend WithEvents NearestSurfStationBox As System.Windows.Forms.CheckBox
    Friend WithEvents File3DDatBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LeafAreaIndexBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LandUseBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TerrainBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RoughnessBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PGStabilityBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UStarBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MoninObukhovBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents WStarBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MixingHeightBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PrecipRateBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents WindSpeedDirOrUVBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CompatPlotBox As System.Windows.Forms.ComboBox
    Friend WithEvents AllTextBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PlotPrecipRateBox As System.Windows.Forms.CheckBox
    Friend WithEvents PlotMixingHeightBox As System.Windows.Forms.CheckBox
    Friend WithEvents PlotPGStabilityBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PlotWindFormatBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents SteppingIntervalBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents SnapShotsBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ListLayersBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PlotLayersBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ListWindFormatBox As System.Windows.Forms.ComboBox
    Friend WithEvents LayersTable As System.Windows.Forms.DataGridView
    Friend WithEvents LayerColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ListWindColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ListVerticalWindColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ListTemperatureColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PlotWindColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PlotTemperatureColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonDone As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
End Class
