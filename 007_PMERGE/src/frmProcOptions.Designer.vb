<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcOptions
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
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.EndMinBox = New System.Windows.Forms.NumericUpDown()
        Me.EndSecBox = New System.Windows.Forms.NumericUpDown()
        Me.EndHourBox = New System.Windows.Forms.NumericUpDown()
        Me.StartMinBox = New System.Windows.Forms.NumericUpDown()
        Me.StartSecBox = New System.Windows.Forms.NumericUpDown()
        Me.StartHourBox = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.JulianDayEnd = New System.Windows.Forms.Label()
        Me.JulianDayStart = New System.Windows.Forms.Label()
        Me.EndDateBox = New System.Windows.Forms.DateTimePicker()
        Me.StartDateBox = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MaxHoursAcceptedBox = New System.Windows.Forms.TextBox()
        Me.TimeZoneBox = New System.Windows.Forms.ComboBox()
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.EndMinBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndSecBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartMinBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartSecBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(628, 201)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Processing Period"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(454, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Julian Day"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(144, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Julian Day "
        '
        'EndMinBox
        '
        Me.EndMinBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMinBox.Location = New System.Drawing.Point(468, 129)
        Me.EndMinBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndMinBox.Name = "EndMinBox"
        Me.EndMinBox.Size = New System.Drawing.Size(53, 20)
        Me.EndMinBox.TabIndex = 45
        '
        'EndSecBox
        '
        Me.EndSecBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndSecBox.Location = New System.Drawing.Point(530, 129)
        Me.EndSecBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndSecBox.Name = "EndSecBox"
        Me.EndSecBox.Size = New System.Drawing.Size(53, 20)
        Me.EndSecBox.TabIndex = 44
        '
        'EndHourBox
        '
        Me.EndHourBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndHourBox.Location = New System.Drawing.Point(409, 129)
        Me.EndHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.EndHourBox.Name = "EndHourBox"
        Me.EndHourBox.Size = New System.Drawing.Size(53, 20)
        Me.EndHourBox.TabIndex = 43
        '
        'StartMinBox
        '
        Me.StartMinBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMinBox.Location = New System.Drawing.Point(171, 129)
        Me.StartMinBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartMinBox.Name = "StartMinBox"
        Me.StartMinBox.Size = New System.Drawing.Size(53, 20)
        Me.StartMinBox.TabIndex = 42
        '
        'StartSecBox
        '
        Me.StartSecBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartSecBox.Location = New System.Drawing.Point(230, 129)
        Me.StartSecBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartSecBox.Name = "StartSecBox"
        Me.StartSecBox.Size = New System.Drawing.Size(53, 20)
        Me.StartSecBox.TabIndex = 41
        '
        'StartHourBox
        '
        Me.StartHourBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartHourBox.Location = New System.Drawing.Point(112, 129)
        Me.StartHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.StartHourBox.Name = "StartHourBox"
        Me.StartHourBox.Size = New System.Drawing.Size(53, 20)
        Me.StartHourBox.TabIndex = 40
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(327, 131)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 13)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "HH:MM:SS:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(34, 131)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "HH:MM:SS:"
        '
        'JulianDayEnd
        '
        Me.JulianDayEnd.AutoSize = True
        Me.JulianDayEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayEnd.Location = New System.Drawing.Point(516, 86)
        Me.JulianDayEnd.Name = "JulianDayEnd"
        Me.JulianDayEnd.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayEnd.TabIndex = 37
        Me.JulianDayEnd.Text = "---"
        '
        'JulianDayStart
        '
        Me.JulianDayStart.AutoSize = True
        Me.JulianDayStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayStart.Location = New System.Drawing.Point(208, 84)
        Me.JulianDayStart.Name = "JulianDayStart"
        Me.JulianDayStart.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayStart.TabIndex = 36
        Me.JulianDayStart.Text = "---"
        '
        'EndDateBox
        '
        Me.EndDateBox.Location = New System.Drawing.Point(409, 61)
        Me.EndDateBox.Name = "EndDateBox"
        Me.EndDateBox.Size = New System.Drawing.Size(178, 20)
        Me.EndDateBox.TabIndex = 35
        '
        'StartDateBox
        '
        Me.StartDateBox.CustomFormat = "D"
        Me.StartDateBox.Location = New System.Drawing.Point(112, 61)
        Me.StartDateBox.Name = "StartDateBox"
        Me.StartDateBox.Size = New System.Drawing.Size(171, 20)
        Me.StartDateBox.TabIndex = 34
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(327, 65)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Date:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(34, 65)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Date:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(317, 38)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "END TIME:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(20, 38)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 13)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "START TIME:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.MaxHoursAcceptedBox)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(12, 321)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(628, 55)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Processing Options"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Maximum accumulation period accepted (hrs):"
        '
        'MaxHoursAcceptedBox
        '
        Me.MaxHoursAcceptedBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxHoursAcceptedBox.Location = New System.Drawing.Point(330, 22)
        Me.MaxHoursAcceptedBox.Name = "MaxHoursAcceptedBox"
        Me.MaxHoursAcceptedBox.Size = New System.Drawing.Size(53, 20)
        Me.MaxHoursAcceptedBox.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TimeZoneBox)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 238)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(628, 77)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Base time zone"
        '
        'TimeZoneBox
        '
        Me.TimeZoneBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TimeZoneBox.FormattingEnabled = True
        Me.TimeZoneBox.Items.AddRange(New Object() {"(UTC-01:00) Azores, Cape Verde Island", "(UTC+00:00) Casablanca, Monrovia", "(UTC+00:00) Greenwich Mean Time: Dublin, Edinburgh, Lisbon, London", "(UTC+01:00) Amsterdam, Copenhagen, Madrid, Paris, Vilnius", "(UTC+01:00) Belgrad, Sarajevo, Skopje, Sofija, Zagreb", "(UTC+01:00) Bratislava, Budapest, Ljubljana, Prague, Warsaw", "(UTC+01:00) Brussels, Berlin, Bern, Rome, Stokholm, Vienna", "(UTC+02:00) Athens, Istanbul, Minsk", "(UTC+02:00) Bucharest", "(UTC+02:00) Cairo", "(UTC+02:00) Harare, Pretoria", "(UTC+02:00) Helsinki, Riga, Tallinn", "(UTC+02:00) Israel", "(UTC+03:00) Saudi Arabia", "(UTC+03:00) Moscow, St. Petersburg, Volgograd", "(UTC+03:00) Nairobi", "(UTC+03:30) Tehran", "(UTC+04:00) Abu Dhabi, Muscat", "(UTC+04:00) Baku, Tbilisi", "(UTC+04:30) Kabul", "(UTC+05:00) Ekaterinburg", "(UTC+05:00) Islamabad, Karachi, Teshkent", "(UTC+05:30) Bombay, Calcutta, Madras, New Delhi", "(UTC+06:00) Almaty, Dhaka", "(UTC+06:00) Colombo", "(UTC+07:00) Bangkok, Hanoi, Jakarta", "(UTC+08:00) Beijing, Chongquin, Hong Kong, Urumqi", "(UTC+08:00) Perth", "(UTC+08:00) Singapore", "(UTC+08:00) Taipei", "(UTC+09:00) Osaka, Sapporo, Tokyo", "(UTC+09:00) Seoul", "(UTC+09:00) Yakutsk", "(UTC+09:30) Adelaide", "(UTC+09:30) Darwin", "(UTC+10:00) Brisbane", "(UTC+10:00) Canberra, Melbourne, Sydney", "(UTC+10:00) Guam, Port Moresby", "(UTC+10:00) Hobart", "(UTC+10:00) Vladivostok", "(UTC+11:00) Magadan, Solomon Is., New Caledonia", "(UTC+12:00) Auckland, Wellington", "(UTC+12:00) Fiji, Kamchatka, Marshall Is.", "(UTC-02:00) Mid-Atlantic", "(UTC-03:00) Brasilia", "(UTC-03:00) Buenos Aires, Georgetown", "(UTC-03:30) Newfoundland", "(UTC-04:00) Atlantic Time (Canada)", "(UTC-04:00) Caracas, La Paz", "(UTC-05:00) Eastern Time (US & Canada)", "(UTC-05:00) Bogota, Lima, Quito", "(UTC-05:00) Indiana (East)", "(UTC-06:00) Central Time (US & Canada)", "(UTC-06:00) Mexico City, Tegucigalpa", "(UTC-06:00) Saskatchewan", "(UTC-07:00) Arizona", "(UTC-07:00) Mountain Time (US & Canada)", "(UTC-08:00) Pacific Time (US & Canada); Tijuana", "(UTC-09:00) Alaska", "(UTC-10:00) Hawaii", "(UTC-11:00) Midway Island, Samoa", "(UTC-12:00) Eniwetok, Kwajalein"})
        Me.TimeZoneBox.Location = New System.Drawing.Point(112, 30)
        Me.TimeZoneBox.Name = "TimeZoneBox"
        Me.TimeZoneBox.Size = New System.Drawing.Size(471, 21)
        Me.TimeZoneBox.TabIndex = 0
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(254, 388)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 7
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(359, 388)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 6
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(359, 388)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(254, 388)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'frmProcOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 437)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Name = "frmProcOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Processing Information"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.EndMinBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndSecBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartMinBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartSecBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents EndMinBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndSecBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartMinBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartSecBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents JulianDayEnd As System.Windows.Forms.Label
    Friend WithEvents JulianDayStart As System.Windows.Forms.Label
    Friend WithEvents EndDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MaxHoursAcceptedBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents TimeZoneBox As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
