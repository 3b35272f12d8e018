<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPRTMETProc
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
        Me.Label7 = New System.Windows.Forms.Label
        Me.AverageSelectedCellsButton = New System.Windows.Forms.RadioButton
        Me.DoNotAverageSelectedCellsButton = New System.Windows.Forms.RadioButton
        Me.Browse = New System.Windows.Forms.Button
        Me.TimeSerieFileBox = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.CalmetRangeEndCell = New System.Windows.Forms.Label
        Me.CalmetRangeBeginCell = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.EndCellxBox = New System.Windows.Forms.TextBox
        Me.EndCellyBox = New System.Windows.Forms.TextBox
        Me.BeginCellyBox = New System.Windows.Forms.TextBox
        Me.BeginCellxBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TimeIntervallBox = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.EndMinBox = New System.Windows.Forms.NumericUpDown
        Me.EndSecBox = New System.Windows.Forms.NumericUpDown
        Me.EndHourBox = New System.Windows.Forms.NumericUpDown
        Me.StartMinBox = New System.Windows.Forms.NumericUpDown
        Me.StartSecBox = New System.Windows.Forms.NumericUpDown
        Me.StartHourBox = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.JulianDayEnd = New System.Windows.Forms.Label
        Me.JulianDayStart = New System.Windows.Forms.Label
        Me.EndDateBox = New System.Windows.Forms.DateTimePicker
        Me.StartDateBox = New System.Windows.Forms.DateTimePicker
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.CalmetImportedEndTime = New System.Windows.Forms.Label
        Me.CalmetImportedEndDate = New System.Windows.Forms.Label
        Me.CalmetImportedBeginDate = New System.Windows.Forms.Label
        Me.CalmetImportedBeginTime = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.FullTimeButton = New System.Windows.Forms.RadioButton
        Me.ActualPeriodButton = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TimeIntervalBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.TimeIntervallBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.EndMinBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndSecBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartMinBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartSecBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.AverageSelectedCellsButton)
        Me.GroupBox1.Controls.Add(Me.DoNotAverageSelectedCellsButton)
        Me.GroupBox1.Controls.Add(Me.Browse)
        Me.GroupBox1.Controls.Add(Me.TimeSerieFileBox)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.CalmetRangeEndCell)
        Me.GroupBox1.Controls.Add(Me.CalmetRangeBeginCell)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.EndCellxBox)
        Me.GroupBox1.Controls.Add(Me.EndCellyBox)
        Me.GroupBox1.Controls.Add(Me.BeginCellyBox)
        Me.GroupBox1.Controls.Add(Me.BeginCellxBox)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TimeIntervallBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(709, 204)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Processing Options"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(374, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(256, 26)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Average met grid cells selected, with output" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to time-series file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'AverageSelectedCellsButton
        '
        Me.AverageSelectedCellsButton.AutoSize = True
        Me.AverageSelectedCellsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AverageSelectedCellsButton.Location = New System.Drawing.Point(395, 110)
        Me.AverageSelectedCellsButton.Name = "AverageSelectedCellsButton"
        Me.AverageSelectedCellsButton.Size = New System.Drawing.Size(261, 30)
        Me.AverageSelectedCellsButton.TabIndex = 22
        Me.AverageSelectedCellsButton.Text = "Average across selected cells and report as single" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gridpoint time-series"
        Me.AverageSelectedCellsButton.UseVisualStyleBackColor = True
        '
        'DoNotAverageSelectedCellsButton
        '
        Me.DoNotAverageSelectedCellsButton.AutoSize = True
        Me.DoNotAverageSelectedCellsButton.Checked = True
        Me.DoNotAverageSelectedCellsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoNotAverageSelectedCellsButton.Location = New System.Drawing.Point(395, 85)
        Me.DoNotAverageSelectedCellsButton.Name = "DoNotAverageSelectedCellsButton"
        Me.DoNotAverageSelectedCellsButton.Size = New System.Drawing.Size(166, 17)
        Me.DoNotAverageSelectedCellsButton.TabIndex = 21
        Me.DoNotAverageSelectedCellsButton.TabStop = True
        Me.DoNotAverageSelectedCellsButton.Text = "Do not average selected cells"
        Me.DoNotAverageSelectedCellsButton.UseVisualStyleBackColor = True
        '
        'Browse
        '
        Me.Browse.Enabled = False
        Me.Browse.Location = New System.Drawing.Point(498, 178)
        Me.Browse.Name = "Browse"
        Me.Browse.Size = New System.Drawing.Size(75, 20)
        Me.Browse.TabIndex = 20
        Me.Browse.Text = "Browse"
        Me.Browse.UseVisualStyleBackColor = True
        '
        'TimeSerieFileBox
        '
        Me.TimeSerieFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeSerieFileBox.HideSelection = False
        Me.TimeSerieFileBox.Location = New System.Drawing.Point(9, 178)
        Me.TimeSerieFileBox.Name = "TimeSerieFileBox"
        Me.TimeSerieFileBox.Size = New System.Drawing.Size(477, 20)
        Me.TimeSerieFileBox.TabIndex = 19
        Me.TimeSerieFileBox.Text = "PRTTIME.DAT"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 159)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(594, 15)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Meteorological data are written to a time-series file when 1 grid cell is defined," & _
            " time-series output file:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'CalmetRangeEndCell
        '
        Me.CalmetRangeEndCell.AutoSize = True
        Me.CalmetRangeEndCell.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalmetRangeEndCell.Location = New System.Drawing.Point(197, 132)
        Me.CalmetRangeEndCell.Name = "CalmetRangeEndCell"
        Me.CalmetRangeEndCell.Size = New System.Drawing.Size(19, 14)
        Me.CalmetRangeEndCell.TabIndex = 17
        Me.CalmetRangeEndCell.Text = "---"
        Me.CalmetRangeEndCell.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CalmetRangeBeginCell
        '
        Me.CalmetRangeBeginCell.AutoSize = True
        Me.CalmetRangeBeginCell.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalmetRangeBeginCell.Location = New System.Drawing.Point(114, 132)
        Me.CalmetRangeBeginCell.Name = "CalmetRangeBeginCell"
        Me.CalmetRangeBeginCell.Size = New System.Drawing.Size(19, 14)
        Me.CalmetRangeBeginCell.TabIndex = 16
        Me.CalmetRangeBeginCell.Text = "---"
        Me.CalmetRangeBeginCell.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "CALMET Range:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(191, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Index j (Northing)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(106, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Index i (Easting)"
        '
        'EndCellxBox
        '
        Me.EndCellxBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndCellxBox.Location = New System.Drawing.Point(117, 109)
        Me.EndCellxBox.Name = "EndCellxBox"
        Me.EndCellxBox.Size = New System.Drawing.Size(54, 20)
        Me.EndCellxBox.TabIndex = 10
        Me.EndCellxBox.Text = "0"
        Me.EndCellxBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EndCellyBox
        '
        Me.EndCellyBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndCellyBox.Location = New System.Drawing.Point(196, 109)
        Me.EndCellyBox.Name = "EndCellyBox"
        Me.EndCellyBox.Size = New System.Drawing.Size(54, 20)
        Me.EndCellyBox.TabIndex = 9
        Me.EndCellyBox.Text = "0"
        Me.EndCellyBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BeginCellyBox
        '
        Me.BeginCellyBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BeginCellyBox.Location = New System.Drawing.Point(196, 80)
        Me.BeginCellyBox.Name = "BeginCellyBox"
        Me.BeginCellyBox.Size = New System.Drawing.Size(54, 20)
        Me.BeginCellyBox.TabIndex = 8
        Me.BeginCellyBox.Text = "0"
        Me.BeginCellyBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BeginCellxBox
        '
        Me.BeginCellxBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BeginCellxBox.Location = New System.Drawing.Point(117, 80)
        Me.BeginCellxBox.Name = "BeginCellxBox"
        Me.BeginCellxBox.Size = New System.Drawing.Size(54, 20)
        Me.BeginCellxBox.TabIndex = 7
        Me.BeginCellxBox.Text = "0"
        Me.BeginCellxBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Ending CELL (i,j):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Beginning CELL (i,j):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(267, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 42)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Enter 0 to indicate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " the entire grid " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in CALMET file"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(265, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Portion of meteorological grid to print/plot:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(321, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(379, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Enter1 to process every period,  enter 2 to process every second period etc."
        '
        'TimeIntervallBox
        '
        Me.TimeIntervallBox.Location = New System.Drawing.Point(262, 14)
        Me.TimeIntervallBox.Name = "TimeIntervallBox"
        Me.TimeIntervallBox.Size = New System.Drawing.Size(53, 20)
        Me.TimeIntervallBox.TabIndex = 1
        Me.TimeIntervallBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TimeIntervallBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(265, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Time interval between printed/plotted fields:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.EndMinBox)
        Me.GroupBox2.Controls.Add(Me.EndSecBox)
        Me.GroupBox2.Controls.Add(Me.EndHourBox)
        Me.GroupBox2.Controls.Add(Me.StartMinBox)
        Me.GroupBox2.Controls.Add(Me.StartSecBox)
        Me.GroupBox2.Controls.Add(Me.StartHourBox)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.JulianDayEnd)
        Me.GroupBox2.Controls.Add(Me.JulianDayStart)
        Me.GroupBox2.Controls.Add(Me.EndDateBox)
        Me.GroupBox2.Controls.Add(Me.StartDateBox)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.CalmetImportedEndTime)
        Me.GroupBox2.Controls.Add(Me.CalmetImportedEndDate)
        Me.GroupBox2.Controls.Add(Me.CalmetImportedBeginDate)
        Me.GroupBox2.Controls.Add(Me.CalmetImportedBeginTime)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(12, 213)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(709, 165)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Processing Period"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(440, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Julian Day"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(130, 105)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Julian Day "
        '
        'EndMinBox
        '
        Me.EndMinBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMinBox.Location = New System.Drawing.Point(454, 135)
        Me.EndMinBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndMinBox.Name = "EndMinBox"
        Me.EndMinBox.Size = New System.Drawing.Size(53, 20)
        Me.EndMinBox.TabIndex = 45
        '
        'EndSecBox
        '
        Me.EndSecBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndSecBox.Location = New System.Drawing.Point(516, 135)
        Me.EndSecBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndSecBox.Name = "EndSecBox"
        Me.EndSecBox.Size = New System.Drawing.Size(53, 20)
        Me.EndSecBox.TabIndex = 44
        '
        'EndHourBox
        '
        Me.EndHourBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndHourBox.Location = New System.Drawing.Point(395, 135)
        Me.EndHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.EndHourBox.Name = "EndHourBox"
        Me.EndHourBox.Size = New System.Drawing.Size(53, 20)
        Me.EndHourBox.TabIndex = 43
        '
        'StartMinBox
        '
        Me.StartMinBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMinBox.Location = New System.Drawing.Point(157, 135)
        Me.StartMinBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartMinBox.Name = "StartMinBox"
        Me.StartMinBox.Size = New System.Drawing.Size(53, 20)
        Me.StartMinBox.TabIndex = 42
        '
        'StartSecBox
        '
        Me.StartSecBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartSecBox.Location = New System.Drawing.Point(216, 135)
        Me.StartSecBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartSecBox.Name = "StartSecBox"
        Me.StartSecBox.Size = New System.Drawing.Size(53, 20)
        Me.StartSecBox.TabIndex = 41
        '
        'StartHourBox
        '
        Me.StartHourBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartHourBox.Location = New System.Drawing.Point(98, 135)
        Me.StartHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.StartHourBox.Name = "StartHourBox"
        Me.StartHourBox.Size = New System.Drawing.Size(53, 20)
        Me.StartHourBox.TabIndex = 40
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(313, 137)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 13)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "HH:MM:SS:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(20, 137)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "HH:MM:SS:"
        '
        'JulianDayEnd
        '
        Me.JulianDayEnd.AutoSize = True
        Me.JulianDayEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayEnd.Location = New System.Drawing.Point(502, 107)
        Me.JulianDayEnd.Name = "JulianDayEnd"
        Me.JulianDayEnd.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayEnd.TabIndex = 37
        Me.JulianDayEnd.Text = "---"
        '
        'JulianDayStart
        '
        Me.JulianDayStart.AutoSize = True
        Me.JulianDayStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayStart.Location = New System.Drawing.Point(194, 105)
        Me.JulianDayStart.Name = "JulianDayStart"
        Me.JulianDayStart.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayStart.TabIndex = 36
        Me.JulianDayStart.Text = "---"
        '
        'EndDateBox
        '
        Me.EndDateBox.Location = New System.Drawing.Point(395, 82)
        Me.EndDateBox.Name = "EndDateBox"
        Me.EndDateBox.Size = New System.Drawing.Size(178, 20)
        Me.EndDateBox.TabIndex = 35
        '
        'StartDateBox
        '
        Me.StartDateBox.CustomFormat = "D"
        Me.StartDateBox.Location = New System.Drawing.Point(98, 82)
        Me.StartDateBox.Name = "StartDateBox"
        Me.StartDateBox.Size = New System.Drawing.Size(171, 20)
        Me.StartDateBox.TabIndex = 34
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(313, 86)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Date:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(20, 86)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Date:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(303, 59)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "END TIME:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 13)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "START TIME:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(484, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(115, 13)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "End Time (HH:MM:SS)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(197, 38)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(118, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Start Time (HH:MM:SS)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(418, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Date"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(137, 38)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Date"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(331, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "To"
        '
        'CalmetImportedEndTime
        '
        Me.CalmetImportedEndTime.AutoSize = True
        Me.CalmetImportedEndTime.Location = New System.Drawing.Point(514, 16)
        Me.CalmetImportedEndTime.Name = "CalmetImportedEndTime"
        Me.CalmetImportedEndTime.Size = New System.Drawing.Size(19, 13)
        Me.CalmetImportedEndTime.TabIndex = 20
        Me.CalmetImportedEndTime.Text = "---"
        Me.CalmetImportedEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CalmetImportedEndDate
        '
        Me.CalmetImportedEndDate.AutoSize = True
        Me.CalmetImportedEndDate.Location = New System.Drawing.Point(421, 16)
        Me.CalmetImportedEndDate.Name = "CalmetImportedEndDate"
        Me.CalmetImportedEndDate.Size = New System.Drawing.Size(19, 13)
        Me.CalmetImportedEndDate.TabIndex = 19
        Me.CalmetImportedEndDate.Text = "---"
        Me.CalmetImportedEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CalmetImportedBeginDate
        '
        Me.CalmetImportedBeginDate.AutoSize = True
        Me.CalmetImportedBeginDate.Location = New System.Drawing.Point(140, 16)
        Me.CalmetImportedBeginDate.Name = "CalmetImportedBeginDate"
        Me.CalmetImportedBeginDate.Size = New System.Drawing.Size(19, 13)
        Me.CalmetImportedBeginDate.TabIndex = 18
        Me.CalmetImportedBeginDate.Text = "---"
        Me.CalmetImportedBeginDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CalmetImportedBeginTime
        '
        Me.CalmetImportedBeginTime.AutoSize = True
        Me.CalmetImportedBeginTime.Location = New System.Drawing.Point(228, 16)
        Me.CalmetImportedBeginTime.Name = "CalmetImportedBeginTime"
        Me.CalmetImportedBeginTime.Size = New System.Drawing.Size(19, 13)
        Me.CalmetImportedBeginTime.TabIndex = 17
        Me.CalmetImportedBeginTime.Text = "---"
        Me.CalmetImportedBeginTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(123, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "CALMET data available :"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(257, 487)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(362, 487)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(362, 487)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 4
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(257, 487)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 5
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TimeIntervalBox)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox3.Location = New System.Drawing.Point(14, 388)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(706, 93)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Additional options for 3D.DAT "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FullTimeButton)
        Me.Panel1.Controls.Add(Me.ActualPeriodButton)
        Me.Panel1.Location = New System.Drawing.Point(175, 43)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 43)
        Me.Panel1.TabIndex = 4
        '
        'FullTimeButton
        '
        Me.FullTimeButton.AutoSize = True
        Me.FullTimeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullTimeButton.Location = New System.Drawing.Point(3, 21)
        Me.FullTimeButton.Name = "FullTimeButton"
        Me.FullTimeButton.Size = New System.Drawing.Size(413, 17)
        Me.FullTimeButton.TabIndex = 1
        Me.FullTimeButton.Text = "Full time interval between fields with new begin time computed from end time in f" & _
            "ile."
        Me.FullTimeButton.UseVisualStyleBackColor = True
        '
        'ActualPeriodButton
        '
        Me.ActualPeriodButton.AutoSize = True
        Me.ActualPeriodButton.Checked = True
        Me.ActualPeriodButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActualPeriodButton.Location = New System.Drawing.Point(3, 2)
        Me.ActualPeriodButton.Name = "ActualPeriodButton"
        Me.ActualPeriodButton.Size = New System.Drawing.Size(431, 17)
        Me.ActualPeriodButton.TabIndex = 0
        Me.ActualPeriodButton.TabStop = True
        Me.ActualPeriodButton.Text = "Actual period from begin/end time pair or instantaneous if only a single time is " & _
            "available" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ActualPeriodButton.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(146, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Interpretation of time periods :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(283, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "seconds"
        '
        'TimeIntervalBox
        '
        Me.TimeIntervalBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeIntervalBox.Location = New System.Drawing.Point(229, 13)
        Me.TimeIntervalBox.Name = "TimeIntervalBox"
        Me.TimeIntervalBox.Size = New System.Drawing.Size(48, 20)
        Me.TimeIntervalBox.TabIndex = 1
        Me.TimeIntervalBox.Text = "3600"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(207, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Time interval between 3D.DAT data fields:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmPRTMETProc
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(724, 529)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPRTMETProc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Processing Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TimeIntervallBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.EndMinBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndSecBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartMinBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartSecBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TimeIntervallBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BeginCellxBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents EndCellxBox As System.Windows.Forms.TextBox
    Friend WithEvents EndCellyBox As System.Windows.Forms.TextBox
    Friend WithEvents BeginCellyBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CalmetRangeEndCell As System.Windows.Forms.Label
    Friend WithEvents CalmetRangeBeginCell As System.Windows.Forms.Label
    Friend WithEvents Browse As System.Windows.Forms.Button
    Friend WithEvents TimeSerieFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CalmetImportedEndTime As System.Windows.Forms.Label
    Friend WithEvents CalmetImportedEndDate As System.Windows.Forms.Label
    Friend WithEvents CalmetImportedBeginDate As System.Windows.Forms.Label
    Friend WithEvents CalmetImportedBeginTime As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents EndDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents JulianDayStart As System.Windows.Forms.Label
    Friend WithEvents StartHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents JulianDayEnd As System.Windows.Forms.Label
    Friend WithEvents StartMinBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartSecBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndMinBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndSecBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AverageSelectedCellsButton As System.Windows.Forms.RadioButton
    Friend WithEvents DoNotAverageSelectedCellsButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TimeIntervalBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FullTimeButton As System.Windows.Forms.RadioButton
    Friend WithEvents ActualPeriodButton As System.Windows.Forms.RadioButton
End Class
