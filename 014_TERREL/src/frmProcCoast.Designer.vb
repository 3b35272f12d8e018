<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcCoast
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
        Me.StationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DefaultMainLandTerrainElevationBox = New System.Windows.Forms.TextBox()
        Me.DefaultOceanTerrainElevBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MissingMainlandDataTreatmentList = New System.Windows.Forms.ComboBox()
        Me.MissingOceanDataTreatmentList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BLNDataButton = New System.Windows.Forms.RadioButton()
        Me.RawDataButton = New System.Windows.Forms.RadioButton()
        Me.BrowseBLNFileButton = New System.Windows.Forms.Button()
        Me.BrowseDataPointFileButton = New System.Windows.Forms.Button()
        Me.BLNFileBox = New System.Windows.Forms.TextBox()
        Me.DataPointFileBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.MinMainLandTerrainElevationBox = New System.Windows.Forms.TextBox()
        Me.MinOceanTerrainElevationBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NoisyMainlandDataTreatmentList = New System.Windows.Forms.ComboBox()
        Me.NoisyOceanDataTreatmentList = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SearchRadiusBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.InterpolationCarriedOutNoButton = New System.Windows.Forms.RadioButton()
        Me.InterpolationCarriedOutYesButton = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ButtonTerminate = New System.Windows.Forms.Button()
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StationName
        '
        Me.StationName.HeaderText = "Station File Name"
        Me.StationName.Name = "StationName"
        Me.StationName.Width = 380
        '
        'StationNumber
        '
        Me.StationNumber.HeaderText = "Station Number"
        Me.StationNumber.Name = "StationNumber"
        Me.StationNumber.Width = 110
        '
        'TimeZone
        '
        Me.TimeZone.HeaderText = "Time Zone      (Ex. UTC-0500)"
        Me.TimeZone.Name = "TimeZone"
        Me.TimeZone.Width = 130
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(252, 410)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrevious.TabIndex = 105
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(343, 409)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 104
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(252, 409)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 103
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(343, 410)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNext.TabIndex = 106
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DefaultMainLandTerrainElevationBox)
        Me.GroupBox2.Controls.Add(Me.DefaultOceanTerrainElevBox)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.MissingMainlandDataTreatmentList)
        Me.GroupBox2.Controls.Add(Me.MissingOceanDataTreatmentList)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox2.Location = New System.Drawing.Point(12, 109)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(644, 96)
        Me.GroupBox2.TabIndex = 108
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Missing data"
        '
        'DefaultMainLandTerrainElevationBox
        '
        Me.DefaultMainLandTerrainElevationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultMainLandTerrainElevationBox.Location = New System.Drawing.Point(557, 65)
        Me.DefaultMainLandTerrainElevationBox.Name = "DefaultMainLandTerrainElevationBox"
        Me.DefaultMainLandTerrainElevationBox.Size = New System.Drawing.Size(81, 20)
        Me.DefaultMainLandTerrainElevationBox.TabIndex = 8
        Me.DefaultMainLandTerrainElevationBox.Text = "0.0"
        Me.DefaultMainLandTerrainElevationBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DefaultOceanTerrainElevBox
        '
        Me.DefaultOceanTerrainElevBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultOceanTerrainElevBox.Location = New System.Drawing.Point(557, 39)
        Me.DefaultOceanTerrainElevBox.Name = "DefaultOceanTerrainElevBox"
        Me.DefaultOceanTerrainElevBox.Size = New System.Drawing.Size(81, 20)
        Me.DefaultOceanTerrainElevBox.TabIndex = 7
        Me.DefaultOceanTerrainElevBox.Text = "0.0"
        Me.DefaultOceanTerrainElevBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(502, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Default terrain elevation (m)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(237, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Missing data treatment method"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Water/Land type"
        '
        'MissingMainlandDataTreatmentList
        '
        Me.MissingMainlandDataTreatmentList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MissingMainlandDataTreatmentList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MissingMainlandDataTreatmentList.FormattingEnabled = True
        Me.MissingMainlandDataTreatmentList.Items.AddRange(New Object() {"Do not replace voids", "Replace voids on output only", "Replace void point values on extraction and voids on output", "Always replace all values for this water type with default (only valid for oceans an" & _
                "d lakes)"})
        Me.MissingMainlandDataTreatmentList.Location = New System.Drawing.Point(144, 66)
        Me.MissingMainlandDataTreatmentList.Name = "MissingMainlandDataTreatmentList"
        Me.MissingMainlandDataTreatmentList.Size = New System.Drawing.Size(392, 21)
        Me.MissingMainlandDataTreatmentList.TabIndex = 3
        '
        'MissingOceanDataTreatmentList
        '
        Me.MissingOceanDataTreatmentList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MissingOceanDataTreatmentList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MissingOceanDataTreatmentList.FormattingEnabled = True
        Me.MissingOceanDataTreatmentList.Items.AddRange(New Object() {"Do not replace voids", "Replace voids on output only", "Replace void point values on extraction and voids on output", "Always replace all values for this water type with default (only valid for oceans an" & _
                "d lakes)"})
        Me.MissingOceanDataTreatmentList.Location = New System.Drawing.Point(144, 39)
        Me.MissingOceanDataTreatmentList.Name = "MissingOceanDataTreatmentList"
        Me.MissingOceanDataTreatmentList.Size = New System.Drawing.Size(392, 21)
        Me.MissingOceanDataTreatmentList.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Mainland/Marine islands:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Oceans:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.BrowseBLNFileButton)
        Me.GroupBox1.Controls.Add(Me.BrowseDataPointFileButton)
        Me.GroupBox1.Controls.Add(Me.BLNFileBox)
        Me.GroupBox1.Controls.Add(Me.DataPointFileBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(644, 101)
        Me.GroupBox1.TabIndex = 107
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inputs/Outputs"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BLNDataButton)
        Me.Panel2.Controls.Add(Me.RawDataButton)
        Me.Panel2.Location = New System.Drawing.Point(203, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(309, 30)
        Me.Panel2.TabIndex = 11
        '
        'BLNDataButton
        '
        Me.BLNDataButton.AutoSize = True
        Me.BLNDataButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLNDataButton.Location = New System.Drawing.Point(105, 8)
        Me.BLNDataButton.Name = "BLNDataButton"
        Me.BLNDataButton.Size = New System.Drawing.Size(130, 17)
        Me.BLNDataButton.TabIndex = 11
        Me.BLNDataButton.Text = "Preprocessed BLN file"
        Me.BLNDataButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BLNDataButton.UseVisualStyleBackColor = True
        '
        'RawDataButton
        '
        Me.RawDataButton.AutoSize = True
        Me.RawDataButton.Checked = True
        Me.RawDataButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RawDataButton.Location = New System.Drawing.Point(7, 8)
        Me.RawDataButton.Name = "RawDataButton"
        Me.RawDataButton.Size = New System.Drawing.Size(71, 17)
        Me.RawDataButton.TabIndex = 12
        Me.RawDataButton.TabStop = True
        Me.RawDataButton.Text = "Raw data"
        Me.RawDataButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RawDataButton.UseVisualStyleBackColor = True
        '
        'BrowseBLNFileButton
        '
        Me.BrowseBLNFileButton.Location = New System.Drawing.Point(557, 73)
        Me.BrowseBLNFileButton.Name = "BrowseBLNFileButton"
        Me.BrowseBLNFileButton.Size = New System.Drawing.Size(81, 22)
        Me.BrowseBLNFileButton.TabIndex = 8
        Me.BrowseBLNFileButton.Text = "Browse"
        Me.BrowseBLNFileButton.UseVisualStyleBackColor = True
        '
        'BrowseDataPointFileButton
        '
        Me.BrowseDataPointFileButton.Location = New System.Drawing.Point(557, 47)
        Me.BrowseDataPointFileButton.Name = "BrowseDataPointFileButton"
        Me.BrowseDataPointFileButton.Size = New System.Drawing.Size(81, 22)
        Me.BrowseDataPointFileButton.TabIndex = 7
        Me.BrowseDataPointFileButton.Text = "Browse"
        Me.BrowseDataPointFileButton.UseVisualStyleBackColor = True
        '
        'BLNFileBox
        '
        Me.BLNFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLNFileBox.Location = New System.Drawing.Point(120, 75)
        Me.BLNFileBox.Name = "BLNFileBox"
        Me.BLNFileBox.Size = New System.Drawing.Size(416, 20)
        Me.BLNFileBox.TabIndex = 6
        '
        'DataPointFileBox
        '
        Me.DataPointFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataPointFileBox.Location = New System.Drawing.Point(120, 49)
        Me.DataPointFileBox.Name = "DataPointFileBox"
        Me.DataPointFileBox.Size = New System.Drawing.Size(416, 20)
        Me.DataPointFileBox.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Input BLN file name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data point file:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type of caostline data to process?"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.MinMainLandTerrainElevationBox)
        Me.GroupBox3.Controls.Add(Me.MinOceanTerrainElevationBox)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.NoisyMainlandDataTreatmentList)
        Me.GroupBox3.Controls.Add(Me.NoisyOceanDataTreatmentList)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox3.Location = New System.Drawing.Point(12, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(644, 96)
        Me.GroupBox3.TabIndex = 109
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Noisy data"
        '
        'MinMainLandTerrainElevationBox
        '
        Me.MinMainLandTerrainElevationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinMainLandTerrainElevationBox.Location = New System.Drawing.Point(557, 65)
        Me.MinMainLandTerrainElevationBox.Name = "MinMainLandTerrainElevationBox"
        Me.MinMainLandTerrainElevationBox.Size = New System.Drawing.Size(81, 20)
        Me.MinMainLandTerrainElevationBox.TabIndex = 8
        Me.MinMainLandTerrainElevationBox.Text = "0.0"
        Me.MinMainLandTerrainElevationBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MinOceanTerrainElevationBox
        '
        Me.MinOceanTerrainElevationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinOceanTerrainElevationBox.Location = New System.Drawing.Point(557, 39)
        Me.MinOceanTerrainElevationBox.Name = "MinOceanTerrainElevationBox"
        Me.MinOceanTerrainElevationBox.Size = New System.Drawing.Size(81, 20)
        Me.MinOceanTerrainElevationBox.TabIndex = 7
        Me.MinOceanTerrainElevationBox.Text = "0.0"
        Me.MinOceanTerrainElevationBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(502, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Minimum terrain elevation (m)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(237, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(142, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Noisy data treatment method"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Water/Land type"
        '
        'NoisyMainlandDataTreatmentList
        '
        Me.NoisyMainlandDataTreatmentList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NoisyMainlandDataTreatmentList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoisyMainlandDataTreatmentList.FormattingEnabled = True
        Me.NoisyMainlandDataTreatmentList.Items.AddRange(New Object() {"Do not check for noise", "Set values lower than minimum to missing", "Replace values lower than minimum with mimimum value", "Replace values lower than minimum with default value (set in TERDEF below)"})
        Me.NoisyMainlandDataTreatmentList.Location = New System.Drawing.Point(144, 64)
        Me.NoisyMainlandDataTreatmentList.Name = "NoisyMainlandDataTreatmentList"
        Me.NoisyMainlandDataTreatmentList.Size = New System.Drawing.Size(392, 21)
        Me.NoisyMainlandDataTreatmentList.TabIndex = 3
        '
        'NoisyOceanDataTreatmentList
        '
        Me.NoisyOceanDataTreatmentList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NoisyOceanDataTreatmentList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoisyOceanDataTreatmentList.FormattingEnabled = True
        Me.NoisyOceanDataTreatmentList.Items.AddRange(New Object() {"Do not check for noise", "Set values lower than minimum to missing", "Replace values lower than minimum with mimimum value", "Replace values lower than minimum with default value (set in TERDEF below)"})
        Me.NoisyOceanDataTreatmentList.Location = New System.Drawing.Point(144, 39)
        Me.NoisyOceanDataTreatmentList.Name = "NoisyOceanDataTreatmentList"
        Me.NoisyOceanDataTreatmentList.Size = New System.Drawing.Size(392, 21)
        Me.NoisyOceanDataTreatmentList.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Mainland/Marine islands:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Oceans:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.SearchRadiusBox)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox4.Location = New System.Drawing.Point(16, 314)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(640, 81)
        Me.GroupBox4.TabIndex = 110
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Void interpolation"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(351, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "km"
        '
        'SearchRadiusBox
        '
        Me.SearchRadiusBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchRadiusBox.Location = New System.Drawing.Point(300, 54)
        Me.SearchRadiusBox.Name = "SearchRadiusBox"
        Me.SearchRadiusBox.Size = New System.Drawing.Size(45, 20)
        Me.SearchRadiusBox.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(282, 26)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Search radius around grid cells for interpolation to fill voids:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Should be several times larger" & _
            " than grid spacing)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.InterpolationCarriedOutNoButton)
        Me.Panel1.Controls.Add(Me.InterpolationCarriedOutYesButton)
        Me.Panel1.Location = New System.Drawing.Point(260, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(124, 22)
        Me.Panel1.TabIndex = 1
        '
        'InterpolationCarriedOutNoButton
        '
        Me.InterpolationCarriedOutNoButton.AutoSize = True
        Me.InterpolationCarriedOutNoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InterpolationCarriedOutNoButton.Location = New System.Drawing.Point(65, 3)
        Me.InterpolationCarriedOutNoButton.Name = "InterpolationCarriedOutNoButton"
        Me.InterpolationCarriedOutNoButton.Size = New System.Drawing.Size(39, 17)
        Me.InterpolationCarriedOutNoButton.TabIndex = 1
        Me.InterpolationCarriedOutNoButton.Text = "No"
        Me.InterpolationCarriedOutNoButton.UseVisualStyleBackColor = True
        '
        'InterpolationCarriedOutYesButton
        '
        Me.InterpolationCarriedOutYesButton.AutoSize = True
        Me.InterpolationCarriedOutYesButton.Checked = True
        Me.InterpolationCarriedOutYesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InterpolationCarriedOutYesButton.Location = New System.Drawing.Point(3, 3)
        Me.InterpolationCarriedOutYesButton.Name = "InterpolationCarriedOutYesButton"
        Me.InterpolationCarriedOutYesButton.Size = New System.Drawing.Size(43, 17)
        Me.InterpolationCarriedOutYesButton.TabIndex = 0
        Me.InterpolationCarriedOutYesButton.TabStop = True
        Me.InterpolationCarriedOutYesButton.Text = "Yes"
        Me.InterpolationCarriedOutYesButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(186, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Carry out interpolation to fill void cells?"
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(341, 410)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(77, 23)
        Me.ButtonTerminate.TabIndex = 111
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(12, 413)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 112
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'frmProcCoast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 445)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Name = "frmProcCoast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Coastline processing options"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents StationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeZone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BrowseBLNFileButton As System.Windows.Forms.Button
    Friend WithEvents BrowseDataPointFileButton As System.Windows.Forms.Button
    Friend WithEvents BLNFileBox As System.Windows.Forms.TextBox
    Friend WithEvents DataPointFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents MissingOceanDataTreatmentList As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents MissingMainlandDataTreatmentList As System.Windows.Forms.ComboBox
    Friend WithEvents DefaultMainLandTerrainElevationBox As System.Windows.Forms.TextBox
    Friend WithEvents DefaultOceanTerrainElevBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MinMainLandTerrainElevationBox As System.Windows.Forms.TextBox
    Friend WithEvents MinOceanTerrainElevationBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents NoisyMainlandDataTreatmentList As System.Windows.Forms.ComboBox
    Public WithEvents NoisyOceanDataTreatmentList As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents InterpolationCarriedOutNoButton As System.Windows.Forms.RadioButton
    Friend WithEvents InterpolationCarriedOutYesButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SearchRadiusBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RawDataButton As System.Windows.Forms.RadioButton
    Friend WithEvents BLNDataButton As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
End Class
