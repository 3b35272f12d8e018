<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStations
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FileFormattedBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PrevStationsListBox = New System.Windows.Forms.CheckedListBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PrevSurfFileBox = New System.Windows.Forms.TextBox()
        Me.NoButton = New System.Windows.Forms.RadioButton()
        Me.YesButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BrowseMetFiles = New System.Windows.Forms.Button()
        Me.StationListBox = New PMERGE.MyDataGridView()
        Me.StationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StationNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonTerminate = New System.Windows.Forms.Button()
        Me.ButtonPrevious = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.StationListBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.FileFormattedBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PrevStationsListBox)
        Me.GroupBox1.Controls.Add(Me.BrowseButton)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PrevSurfFileBox)
        Me.GroupBox1.Controls.Add(Me.NoButton)
        Me.GroupBox1.Controls.Add(Me.YesButton)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(9, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Previous PRECIP.DAT"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(351, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Format of previous file:"
        '
        'FileFormattedBox
        '
        Me.FileFormattedBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FileFormattedBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileFormattedBox.FormattingEnabled = True
        Me.FileFormattedBox.Items.AddRange(New Object() {"Formatted", "Unformatted"})
        Me.FileFormattedBox.Location = New System.Drawing.Point(465, 78)
        Me.FileFormattedBox.Name = "FileFormattedBox"
        Me.FileFormattedBox.Size = New System.Drawing.Size(96, 21)
        Me.FileFormattedBox.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(206, 26)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Select station(s) in previous PRECIP.DAT " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from list:"
        '
        'PrevStationsListBox
        '
        Me.PrevStationsListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevStationsListBox.FormattingEnabled = True
        Me.PrevStationsListBox.Location = New System.Drawing.Point(210, 78)
        Me.PrevStationsListBox.Name = "PrevStationsListBox"
        Me.PrevStationsListBox.Size = New System.Drawing.Size(124, 64)
        Me.PrevStationsListBox.TabIndex = 8
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(579, 43)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(101, 20)
        Me.BrowseButton.TabIndex = 5
        Me.BrowseButton.Text = "Browse"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Name of previous input PRECIP.DAT file:"
        '
        'PrevSurfFileBox
        '
        Me.PrevSurfFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevSurfFileBox.Location = New System.Drawing.Point(210, 43)
        Me.PrevSurfFileBox.Name = "PrevSurfFileBox"
        Me.PrevSurfFileBox.Size = New System.Drawing.Size(351, 20)
        Me.PrevSurfFileBox.TabIndex = 3
        '
        'NoButton
        '
        Me.NoButton.AutoSize = True
        Me.NoButton.Location = New System.Drawing.Point(280, 20)
        Me.NoButton.Name = "NoButton"
        Me.NoButton.Size = New System.Drawing.Size(41, 17)
        Me.NoButton.TabIndex = 2
        Me.NoButton.TabStop = True
        Me.NoButton.Text = "No"
        Me.NoButton.UseVisualStyleBackColor = True
        '
        'YesButton
        '
        Me.YesButton.AutoSize = True
        Me.YesButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.YesButton.Location = New System.Drawing.Point(210, 20)
        Me.YesButton.Name = "YesButton"
        Me.YesButton.Size = New System.Drawing.Size(46, 17)
        Me.YesButton.TabIndex = 1
        Me.YesButton.TabStop = True
        Me.YesButton.Text = "Yes"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Use a previous PRECIP.DAT file?"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BrowseMetFiles)
        Me.GroupBox2.Controls.Add(Me.StationListBox)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(13, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(688, 212)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Station(s) information"
        '
        'BrowseMetFiles
        '
        Me.BrowseMetFiles.Location = New System.Drawing.Point(575, 34)
        Me.BrowseMetFiles.Name = "BrowseMetFiles"
        Me.BrowseMetFiles.Size = New System.Drawing.Size(101, 23)
        Me.BrowseMetFiles.TabIndex = 37
        Me.BrowseMetFiles.Text = "Insert file(s)..."
        Me.BrowseMetFiles.UseVisualStyleBackColor = True
        '
        'StationListBox
        '
        Me.StationListBox.AllowUserToResizeColumns = False
        Me.StationListBox.BackgroundColor = System.Drawing.SystemColors.Control
        Me.StationListBox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StationListBox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StationName, Me.StationNumber, Me.TimeZone})
        Me.StationListBox.Location = New System.Drawing.Point(9, 63)
        Me.StationListBox.Name = "StationListBox"
        Me.StationListBox.Size = New System.Drawing.Size(667, 133)
        Me.StationListBox.TabIndex = 0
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
        'ButtonTerminate
        '
        Me.ButtonTerminate.Location = New System.Drawing.Point(363, 393)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTerminate.TabIndex = 106
        Me.ButtonTerminate.Text = "Terminate"
        Me.ButtonTerminate.UseVisualStyleBackColor = True
        Me.ButtonTerminate.Visible = False
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(278, 393)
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
        Me.ButtonCancel.Location = New System.Drawing.Point(363, 392)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 104
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(277, 392)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 103
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'frmStations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 428)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmStations"
        Me.Text = "Precipitation Stations"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.StationListBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NoButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrevSurfFileBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BrowseMetFiles As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PrevStationsListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FileFormattedBox As System.Windows.Forms.ComboBox
    Friend WithEvents StationListBox As PMERGE.MyDataGridView
    Friend WithEvents StationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StationNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeZone As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
