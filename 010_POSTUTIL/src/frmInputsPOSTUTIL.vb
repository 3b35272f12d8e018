Partial Public Class frmInputsPOSTUTIL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' InitializeComponent never assigns components, so this check is what keeps Dispose from
        ' failing on Nothing.
        If disposing AndAlso components IsNot Nothing Then
            ' Child controls live in the form's Controls collection and are disposed by the base
            ' Form, so this container only covers non-visual components.
            components.Dispose()
        End If
        ' This runs whether disposing is True or False, so base cleanup also happens on the
        ' finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PeriodLengthBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.EndHourBox = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.JulianDayEnd = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.StartHourBox = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.JulianDayStart = New System.Windows.Forms.Label
        Me.EndDateBox = New System.Windows.Forms.DateTimePicker
        Me.StartDateBox = New System.Windows.Forms.DateTimePicker
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ProjectTitleBox = New System.Windows.Forms.TextBox
        Me.BrowseDataFile = New System.Windows.Forms.Button
        Me.BrowseListFile = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.OutputDataFileBox = New System.Windows.Forms.TextBox
        Me.OutputListFileBox = New System.Windows.Forms.TextBox
        Me.NoLowerCaseButton = New System.Windows.Forms.RadioButton
        Me.YesLowerCaseButton = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.BrowseCalpuffFiles = New System.Windows.Forms.Button
        Me.NoAmoniaProcessButton = New System.Windows.Forms.RadioButton
        Me.YesAmoniaProcessButton = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboGasPartPhaseModel = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ModelLayerBox = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.SelectButton = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.NoStopRunIfDuplicatesButton = New System.Windows.Forms.RadioButton
        Me.YesStopRunIfDuplicatesButton = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.CalpuffFilesTable = New MyDataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ErrorCheckerBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.EndHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartHourBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.CalpuffFilesTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(274, 502)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 9
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(379, 502)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 8
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(379, 502)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(274, 502)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.PeriodLengthBox)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.EndHourBox)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.JulianDayEnd)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.StartHourBox)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.JulianDayStart)
        Me.GroupBox2.Controls.Add(Me.EndDateBox)
        Me.GroupBox2.Controls.Add(Me.StartDateBox)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(724, 133)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Processing Period"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(431, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "(The hour to specify is the starting hour of the period)"
        '
        'PeriodLengthBox
        '
        Me.PeriodLengthBox.Location = New System.Drawing.Point(635, 86)
        Me.PeriodLengthBox.Name = "PeriodLengthBox"
        Me.PeriodLengthBox.Size = New System.Drawing.Size(51, 20)
        Me.PeriodLengthBox.TabIndex = 55
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(447, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "OR"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(489, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Number of hours to process:"
        '
        'EndHourBox
        '
        Me.EndHourBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndHourBox.Location = New System.Drawing.Point(349, 86)
        Me.EndHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.EndHourBox.Name = "EndHourBox"
        Me.EndHourBox.Size = New System.Drawing.Size(53, 20)
        Me.EndHourBox.TabIndex = 51
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(303, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Hour:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(128, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Julian Day "
        '
        'JulianDayEnd
        '
        Me.JulianDayEnd.AutoSize = True
        Me.JulianDayEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JulianDayEnd.Location = New System.Drawing.Point(192, 119)
        Me.JulianDayEnd.Name = "JulianDayEnd"
        Me.JulianDayEnd.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayEnd.TabIndex = 48
        Me.JulianDayEnd.Text = "---"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(176, 205)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Julian Day"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(128, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Julian Day "
        '
        'StartHourBox
        '
        Me.StartHourBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartHourBox.Location = New System.Drawing.Point(349, 37)
        Me.StartHourBox.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.StartHourBox.Name = "StartHourBox"
        Me.StartHourBox.Size = New System.Drawing.Size(53, 20)
        Me.StartHourBox.TabIndex = 40
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(303, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "Hour:"
        '
        'JulianDayStart
        '
        Me.JulianDayStart.AutoSize = True
        Me.JulianDayStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JulianDayStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JulianDayStart.Location = New System.Drawing.Point(192, 62)
        Me.JulianDayStart.Name = "JulianDayStart"
        Me.JulianDayStart.Size = New System.Drawing.Size(16, 13)
        Me.JulianDayStart.TabIndex = 36
        Me.JulianDayStart.Text = "---"
        '
        'EndDateBox
        '
        Me.EndDateBox.Location = New System.Drawing.Point(96, 86)
        Me.EndDateBox.Name = "EndDateBox"
        Me.EndDateBox.Size = New System.Drawing.Size(156, 20)
        Me.EndDateBox.TabIndex = 35
        '
        'StartDateBox
        '
        Me.StartDateBox.CustomFormat = "D"
        Me.StartDateBox.Location = New System.Drawing.Point(96, 37)
        Me.StartDateBox.Name = "StartDateBox"
        Me.StartDateBox.Size = New System.Drawing.Size(156, 20)
        Me.StartDateBox.TabIndex = 34
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(24, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Date:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(24, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Date:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(10, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "END TIME:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(10, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 13)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "START TIME:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ProjectTitleBox)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(724, 76)
        Me.GroupBox4.TabIndex = 28
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Title"
        '
        'ProjectTitleBox
        '
        Me.ProjectTitleBox.Location = New System.Drawing.Point(13, 19)
        Me.ProjectTitleBox.MaxLength = 240
        Me.ProjectTitleBox.Multiline = True
        Me.ProjectTitleBox.Name = "ProjectTitleBox"
        Me.ProjectTitleBox.Size = New System.Drawing.Size(694, 49)
        Me.ProjectTitleBox.TabIndex = 0
        '
        'BrowseDataFile
        '
        Me.BrowseDataFile.Location = New System.Drawing.Point(574, 249)
        Me.BrowseDataFile.Name = "BrowseDataFile"
        Me.BrowseDataFile.Size = New System.Drawing.Size(82, 23)
        Me.BrowseDataFile.TabIndex = 30
        Me.BrowseDataFile.Text = "Browse"
        Me.BrowseDataFile.UseVisualStyleBackColor = True
        '
        'BrowseListFile
        '
        Me.BrowseListFile.Location = New System.Drawing.Point(574, 222)
        Me.BrowseListFile.Name = "BrowseListFile"
        Me.BrowseListFile.Size = New System.Drawing.Size(82, 23)
        Me.BrowseListFile.TabIndex = 29
        Me.BrowseListFile.Text = "Browse"
        Me.BrowseListFile.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Enter POSTUTIL Output Data file:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(196, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Enter POSTUTIL Output List File:"
        '
        'OutputDataFileBox
        '
        Me.OutputDataFileBox.Location = New System.Drawing.Point(208, 251)
        Me.OutputDataFileBox.Name = "OutputDataFileBox"
        Me.OutputDataFileBox.Size = New System.Drawing.Size(346, 20)
        Me.OutputDataFileBox.TabIndex = 26
        '
        'OutputListFileBox
        '
        Me.OutputListFileBox.Location = New System.Drawing.Point(208, 225)
        Me.OutputListFileBox.Name = "OutputListFileBox"
        Me.OutputListFileBox.Size = New System.Drawing.Size(346, 20)
        Me.OutputListFileBox.TabIndex = 25
        '
        'NoLowerCaseButton
        '
        Me.NoLowerCaseButton.AutoSize = True
        Me.NoLowerCaseButton.Location = New System.Drawing.Point(56, 3)
        Me.NoLowerCaseButton.Name = "NoLowerCaseButton"
        Me.NoLowerCaseButton.Size = New System.Drawing.Size(39, 17)
        Me.NoLowerCaseButton.TabIndex = 39
        Me.NoLowerCaseButton.Text = "No"
        Me.NoLowerCaseButton.UseVisualStyleBackColor = True
        '
        'YesLowerCaseButton
        '
        Me.YesLowerCaseButton.AutoSize = True
        Me.YesLowerCaseButton.Checked = True
        Me.YesLowerCaseButton.Location = New System.Drawing.Point(7, 3)
        Me.YesLowerCaseButton.Name = "YesLowerCaseButton"
        Me.YesLowerCaseButton.Size = New System.Drawing.Size(43, 17)
        Me.YesLowerCaseButton.TabIndex = 38
        Me.YesLowerCaseButton.TabStop = True
        Me.YesLowerCaseButton.Text = "Yes"
        Me.YesLowerCaseButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.YesLowerCaseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.YesLowerCaseButton.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(389, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(204, 20)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Convert file names to lower case?"
        '
        'BrowseCalpuffFiles
        '
        Me.BrowseCalpuffFiles.Location = New System.Drawing.Point(202, 17)
        Me.BrowseCalpuffFiles.Name = "BrowseCalpuffFiles"
        Me.BrowseCalpuffFiles.Size = New System.Drawing.Size(82, 23)
        Me.BrowseCalpuffFiles.TabIndex = 36
        Me.BrowseCalpuffFiles.Text = "Browse"
        Me.BrowseCalpuffFiles.UseVisualStyleBackColor = True
        '
        'NoAmoniaProcessButton
        '
        Me.NoAmoniaProcessButton.AutoSize = True
        Me.NoAmoniaProcessButton.Checked = True
        Me.NoAmoniaProcessButton.Location = New System.Drawing.Point(56, 11)
        Me.NoAmoniaProcessButton.Name = "NoAmoniaProcessButton"
        Me.NoAmoniaProcessButton.Size = New System.Drawing.Size(39, 17)
        Me.NoAmoniaProcessButton.TabIndex = 35
        Me.NoAmoniaProcessButton.TabStop = True
        Me.NoAmoniaProcessButton.Text = "No"
        Me.NoAmoniaProcessButton.UseVisualStyleBackColor = True
        '
        'YesAmoniaProcessButton
        '
        Me.YesAmoniaProcessButton.AutoSize = True
        Me.YesAmoniaProcessButton.Location = New System.Drawing.Point(7, 11)
        Me.YesAmoniaProcessButton.Name = "YesAmoniaProcessButton"
        Me.YesAmoniaProcessButton.Size = New System.Drawing.Size(43, 17)
        Me.YesAmoniaProcessButton.TabIndex = 34
        Me.YesAmoniaProcessButton.Text = "Yes"
        Me.YesAmoniaProcessButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.YesAmoniaProcessButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.YesAmoniaProcessButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(390, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(306, 30)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Recompute the HNO3/NO3 partition " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for concentr" & _
            "ations?"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Enter the CALPUFF file name(s):"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboGasPartPhaseModel)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.ModelLayerBox)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.SelectButton)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.BrowseCalpuffFiles)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CalpuffFilesTable)
        Me.GroupBox1.Controls.Add(Me.BrowseDataFile)
        Me.GroupBox1.Controls.Add(Me.BrowseListFile)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.OutputDataFileBox)
        Me.GroupBox1.Controls.Add(Me.OutputListFileBox)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 214)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(720, 282)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inputs/Outputs"
        '
        'cboGasPartPhaseModel
        '
        Me.cboGasPartPhaseModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGasPartPhaseModel.FormattingEnabled = True
        Me.cboGasPartPhaseModel.Items.AddRange(New Object() {"MESOPUFF-II CHEMEQ", "ISORROPIA"})
        Me.cboGasPartPhaseModel.Location = New System.Drawing.Point(550, 138)
        Me.cboGasPartPhaseModel.Name = "cboGasPartPhaseModel"
        Me.cboGasPartPhaseModel.Size = New System.Drawing.Size(149, 21)
        Me.cboGasPartPhaseModel.TabIndex = 50
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(390, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(178, 30)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Gas-Particulate Phase Equilibrium Model used?"
        '
        'ModelLayerBox
        '
        Me.ModelLayerBox.Location = New System.Drawing.Point(637, 188)
        Me.ModelLayerBox.Name = "ModelLayerBox"
        Me.ModelLayerBox.Size = New System.Drawing.Size(62, 20)
        Me.ModelLayerBox.TabIndex = 48
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(389, 179)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(242, 39)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Model layer to process concentration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from files (0 to a" & _
            "ccept all data in file)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Always use 0 when processing deposition"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.NoAmoniaProcessButton)
        Me.Panel3.Controls.Add(Me.YesAmoniaProcessButton)
        Me.Panel3.Location = New System.Drawing.Point(612, 88)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(102, 32)
        Me.Panel3.TabIndex = 45
        '
        'SelectButton
        '
        Me.SelectButton.Location = New System.Drawing.Point(290, 17)
        Me.SelectButton.Name = "SelectButton"
        Me.SelectButton.Size = New System.Drawing.Size(82, 23)
        Me.SelectButton.TabIndex = 46
        Me.SelectButton.Text = "Scale All"
        Me.SelectButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.NoStopRunIfDuplicatesButton)
        Me.Panel2.Controls.Add(Me.YesStopRunIfDuplicatesButton)
        Me.Panel2.Location = New System.Drawing.Point(612, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(103, 34)
        Me.Panel2.TabIndex = 44
        '
        'NoStopRunIfDuplicatesButton
        '
        Me.NoStopRunIfDuplicatesButton.AutoSize = True
        Me.NoStopRunIfDuplicatesButton.Checked = True
        Me.NoStopRunIfDuplicatesButton.Location = New System.Drawing.Point(56, 10)
        Me.NoStopRunIfDuplicatesButton.Name = "NoStopRunIfDuplicatesButton"
        Me.NoStopRunIfDuplicatesButton.Size = New System.Drawing.Size(39, 17)
        Me.NoStopRunIfDuplicatesButton.TabIndex = 42
        Me.NoStopRunIfDuplicatesButton.TabStop = True
        Me.NoStopRunIfDuplicatesButton.Text = "No"
        Me.NoStopRunIfDuplicatesButton.UseVisualStyleBackColor = True
        '
        'YesStopRunIfDuplicatesButton
        '
        Me.YesStopRunIfDuplicatesButton.AutoSize = True
        Me.YesStopRunIfDuplicatesButton.Location = New System.Drawing.Point(7, 10)
        Me.YesStopRunIfDuplicatesButton.Name = "YesStopRunIfDuplicatesButton"
        Me.YesStopRunIfDuplicatesButton.Size = New System.Drawing.Size(43, 17)
        Me.YesStopRunIfDuplicatesButton.TabIndex = 41
        Me.YesStopRunIfDuplicatesButton.Text = "Yes"
        Me.YesStopRunIfDuplicatesButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.YesStopRunIfDuplicatesButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.YesStopRunIfDuplicatesButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NoLowerCaseButton)
        Me.Panel1.Controls.Add(Me.YesLowerCaseButton)
        Me.Panel1.Location = New System.Drawing.Point(612, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(102, 25)
        Me.Panel1.TabIndex = 43
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(389, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(213, 41)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Stop run if duplicated species are found? (No = duplicates are summed)"
        '
        'CalpuffFilesTable
        '
        Me.CalpuffFilesTable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.CalpuffFilesTable.BackgroundColor = System.Drawing.SystemColors.Control
        Me.CalpuffFilesTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CalpuffFilesTable.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalpuffFilesTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.CalpuffFilesTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CalpuffFilesTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CalpuffFilesTable.DefaultCellStyle = DataGridViewCellStyle10
        Me.CalpuffFilesTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.CalpuffFilesTable.Location = New System.Drawing.Point(9, 46)
        Me.CalpuffFilesTable.Name = "CalpuffFilesTable"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalpuffFilesTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.CalpuffFilesTable.RowHeadersWidth = 60
        Me.CalpuffFilesTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CalpuffFilesTable.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.CalpuffFilesTable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CalpuffFilesTable.Size = New System.Drawing.Size(363, 173)
        Me.CalpuffFilesTable.TabIndex = 31
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "CALPUFF data file name(s)"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.NullValue = False
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "To be scaled"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 55
        '
        'ErrorCheckerBox1
        '
        Me.ErrorCheckerBox1.AutoSize = True
        Me.ErrorCheckerBox1.Checked = True
        Me.ErrorCheckerBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerBox1.Location = New System.Drawing.Point(16, 506)
        Me.ErrorCheckerBox1.Name = "ErrorCheckerBox1"
        Me.ErrorCheckerBox1.Size = New System.Drawing.Size(153, 17)
        Me.ErrorCheckerBox1.TabIndex = 41
        Me.ErrorCheckerBox1.Text = "Enable Form Error Checker"
        Me.ErrorCheckerBox1.UseVisualStyleBackColor = True
        '
        'frmInputsPOSTUTIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 534)
        Me.Controls.Add(Me.ErrorCheckerBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(764, 568)
        Me.Name = "frmInputsPOSTUTIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inputs"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.EndHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartHourBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.CalpuffFilesTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Previous and OK share one position, as do Next and Cancel. The constructor makes only one
    ''' pair visible, chosen by SequentialMode.
    ''' </summary>
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    ''' <summary>
    ''' Its DialogResult is set to Cancel in the designer, so a click closes a modal form and
    ''' returns Cancel without any Click handler.
    ''' </summary>
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike Cancel, OK has no DialogResult set here, so closing the form on OK depends on handler
    ''' code.
    ''' </summary>
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both hour boxes run from 0 to 23. The period code adds the hour to the midnight of the
    ''' chosen date.
    ''' </summary>
    Friend WithEvents StartHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents JulianDayStart As System.Windows.Forms.Label
    Friend WithEvents EndDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateBox As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' This and PeriodLengthBox sit on either side of an "OR" label, so the user gives either an
    ''' end hour or a number of hours.
    ''' </summary>
    Friend WithEvents EndHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents JulianDayEnd As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' MaxLength of 240 limits only what the user types, because text assigned in code is not cut
    ''' to that length.
    ''' </summary>
    Friend WithEvents ProjectTitleBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseDataFile As System.Windows.Forms.Button
    Friend WithEvents BrowseListFile As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OutputDataFileBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputListFileBox As System.Windows.Forms.TextBox
    Friend WithEvents NoLowerCaseButton As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Yes is checked at startup, so file names are lowercased unless the user picks No.
    ''' </summary>
    Friend WithEvents YesLowerCaseButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BrowseCalpuffFiles As System.Windows.Forms.Button
    ''' <summary>
    ''' No is checked at startup, so the HNO3/NO3 partition is not recomputed by default.
    ''' </summary>
    Friend WithEvents NoAmoniaProcessButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesAmoniaProcessButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Column 0 holds the file name and column 1 the scale flag. The code reads them as Item(0, i)
    ''' and Item(1, i), so the column order must not change.
    ''' </summary>
    Friend WithEvents CalpuffFilesTable As MyDataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' No is checked at startup, which by the label text means duplicated species are summed rather
    ''' than stopping the run.
    ''' </summary>
    Friend WithEvents NoStopRunIfDuplicatesButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesStopRunIfDuplicatesButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' NullValue is False, so the new-row line and unset cells draw as unchecked rather than empty.
    ''' </summary>
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Each panel holds one Yes/No pair. Radio buttons are exclusive only within their parent
    ''' container, so moving a button into another panel would merge it into that pair's group.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Its caption reads "Scale All", and it sits beside the table whose second column holds the
    ''' scale flags.
    ''' </summary>
    Friend WithEvents SelectButton As System.Windows.Forms.Button
    ''' <summary>
    ''' It is checked by default. When unchecked, ParametersCorrect skips every check except
    ''' removing empty rows.
    ''' </summary>
    Friend WithEvents ErrorCheckerBox1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This is a plain text box, not a numeric control. Its contents are parsed in code, and it is
    ''' kept in step with the end date and hour.
    ''' </summary>
    Friend WithEvents PeriodLengthBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a plain text box with no numeric limits of its own. Its label asks for 0 to take all
    ''' layers, and 0 must always be used for deposition.
    ''' </summary>
    Friend WithEvents ModelLayerBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' The item order matters because GasPartModel is stored 1-based: 1 is the first item and 2 the
    ''' second.
    ''' </summary>
    Friend WithEvents cboGasPartPhaseModel As System.Windows.Forms.ComboBox
End Class
