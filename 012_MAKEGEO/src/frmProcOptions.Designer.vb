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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcOptions))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.BrowseLuFile = New System.Windows.Forms.Button
        Me.LuFileBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.JCellBox = New System.Windows.Forms.TextBox
        Me.ICellBox = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Lu2FileBrowse = New System.Windows.Forms.Button
        Me.Lu2FileBox = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.NoLu2Button = New System.Windows.Forms.RadioButton
        Me.YesLu2Button = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NoTerrButton = New System.Windows.Forms.RadioButton
        Me.YesTerrButton = New System.Windows.Forms.RadioButton
        Me.BrowseTerFile = New System.Windows.Forms.Button
        Me.TerrFileBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonTerminate = New System.Windows.Forms.Button
        Me.ErrorCheckerEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.BrowseLuFile)
        Me.GroupBox2.Controls.Add(Me.LuFileBox)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.JCellBox)
        Me.GroupBox2.Controls.Add(Me.ICellBox)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Lu2FileBrowse)
        Me.GroupBox2.Controls.Add(Me.Lu2FileBox)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.BrowseTerFile)
        Me.GroupBox2.Controls.Add(Me.TerrFileBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(628, 376)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(217, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Fractional land use data file from CTGPROC:"
        '
        'BrowseLuFile
        '
        Me.BrowseLuFile.Location = New System.Drawing.Point(523, 114)
        Me.BrowseLuFile.Name = "BrowseLuFile"
        Me.BrowseLuFile.Size = New System.Drawing.Size(89, 23)
        Me.BrowseLuFile.TabIndex = 21
        Me.BrowseLuFile.Text = "Browse"
        Me.BrowseLuFile.UseVisualStyleBackColor = True
        '
        'LuFileBox
        '
        Me.LuFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LuFileBox.Location = New System.Drawing.Point(9, 116)
        Me.LuFileBox.Name = "LuFileBox"
        Me.LuFileBox.Size = New System.Drawing.Size(482, 20)
        Me.LuFileBox.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Terrain file:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 206)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Second fractional land use file:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(477, 332)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Cell:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(571, 313)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Index J"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(511, 313)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Index I"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 313)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(422, 39)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'JCellBox
        '
        Me.JCellBox.Location = New System.Drawing.Point(572, 329)
        Me.JCellBox.Name = "JCellBox"
        Me.JCellBox.Size = New System.Drawing.Size(40, 20)
        Me.JCellBox.TabIndex = 13
        Me.JCellBox.Text = "1"
        Me.JCellBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ICellBox
        '
        Me.ICellBox.Location = New System.Drawing.Point(510, 329)
        Me.ICellBox.Name = "ICellBox"
        Me.ICellBox.Size = New System.Drawing.Size(40, 20)
        Me.ICellBox.TabIndex = 12
        Me.ICellBox.Text = "1"
        Me.ICellBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 245)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(366, 26)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "(This option allows a lower resolution dataset to supplement " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a higher resolution dataset w" & _
            "here the higher resolution data are unavailable.)"
        '
        'Lu2FileBrowse
        '
        Me.Lu2FileBrowse.Location = New System.Drawing.Point(523, 220)
        Me.Lu2FileBrowse.Name = "Lu2FileBrowse"
        Me.Lu2FileBrowse.Size = New System.Drawing.Size(89, 23)
        Me.Lu2FileBrowse.TabIndex = 10
        Me.Lu2FileBrowse.Text = "Browse"
        Me.Lu2FileBrowse.UseVisualStyleBackColor = True
        '
        'Lu2FileBox
        '
        Me.Lu2FileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lu2FileBox.Location = New System.Drawing.Point(9, 222)
        Me.Lu2FileBox.Name = "Lu2FileBox"
        Me.Lu2FileBox.Size = New System.Drawing.Size(482, 20)
        Me.Lu2FileBox.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.NoLu2Button)
        Me.Panel4.Controls.Add(Me.YesLu2Button)
        Me.Panel4.Location = New System.Drawing.Point(215, 177)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(107, 25)
        Me.Panel4.TabIndex = 8
        '
        'NoLu2Button
        '
        Me.NoLu2Button.AutoSize = True
        Me.NoLu2Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoLu2Button.Location = New System.Drawing.Point(58, 5)
        Me.NoLu2Button.Name = "NoLu2Button"
        Me.NoLu2Button.Size = New System.Drawing.Size(39, 17)
        Me.NoLu2Button.TabIndex = 7
        Me.NoLu2Button.Text = "No"
        Me.NoLu2Button.UseVisualStyleBackColor = True
        '
        'YesLu2Button
        '
        Me.YesLu2Button.AutoSize = True
        Me.YesLu2Button.Checked = True
        Me.YesLu2Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YesLu2Button.Location = New System.Drawing.Point(9, 5)
        Me.YesLu2Button.Name = "YesLu2Button"
        Me.YesLu2Button.Size = New System.Drawing.Size(43, 17)
        Me.YesLu2Button.TabIndex = 6
        Me.YesLu2Button.TabStop = True
        Me.YesLu2Button.Text = "Yes"
        Me.YesLu2Button.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Read in a second fractional land use file?"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NoTerrButton)
        Me.Panel1.Controls.Add(Me.YesTerrButton)
        Me.Panel1.Location = New System.Drawing.Point(215, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(107, 26)
        Me.Panel1.TabIndex = 6
        '
        'NoTerrButton
        '
        Me.NoTerrButton.AutoSize = True
        Me.NoTerrButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoTerrButton.Location = New System.Drawing.Point(58, 5)
        Me.NoTerrButton.Name = "NoTerrButton"
        Me.NoTerrButton.Size = New System.Drawing.Size(39, 17)
        Me.NoTerrButton.TabIndex = 7
        Me.NoTerrButton.Text = "No"
        Me.NoTerrButton.UseVisualStyleBackColor = True
        '
        'YesTerrButton
        '
        Me.YesTerrButton.AutoSize = True
        Me.YesTerrButton.Checked = True
        Me.YesTerrButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YesTerrButton.Location = New System.Drawing.Point(9, 5)
        Me.YesTerrButton.Name = "YesTerrButton"
        Me.YesTerrButton.Size = New System.Drawing.Size(43, 17)
        Me.YesTerrButton.TabIndex = 6
        Me.YesTerrButton.TabStop = True
        Me.YesTerrButton.Text = "Yes"
        Me.YesTerrButton.UseVisualStyleBackColor = True
        '
        'BrowseTerFile
        '
        Me.BrowseTerFile.Location = New System.Drawing.Point(523, 62)
        Me.BrowseTerFile.Name = "BrowseTerFile"
        Me.BrowseTerFile.Size = New System.Drawing.Size(89, 23)
        Me.BrowseTerFile.TabIndex = 3
        Me.BrowseTerFile.Text = "Browse"
        Me.BrowseTerFile.UseVisualStyleBackColor = True
        '
        'TerrFileBox
        '
        Me.TerrFileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TerrFileBox.Location = New System.Drawing.Point(9, 64)
        Me.TerrFileBox.Name = "TerrFileBox"
        Me.TerrFileBox.Size = New System.Drawing.Size(482, 20)
        Me.TerrFileBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Read in a gridded terrain file?"
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPrevious.Location = New System.Drawing.Point(223, 398)
        Me.ButtonPrevious.Name = "ButtonPrevious"
        Me.ButtonPrevious.Size = New System.Drawing.Size(82, 23)
        Me.ButtonPrevious.TabIndex = 7
        Me.ButtonPrevious.Text = "Previous"
        Me.ButtonPrevious.UseVisualStyleBackColor = False
        Me.ButtonPrevious.Visible = False
        '
        'ButtonNext
        '
        Me.ButtonNext.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonNext.Location = New System.Drawing.Point(342, 398)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(82, 23)
        Me.ButtonNext.TabIndex = 6
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = False
        Me.ButtonNext.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(342, 398)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(82, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        Me.ButtonCancel.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonOK.Location = New System.Drawing.Point(223, 398)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(82, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        Me.ButtonOK.Visible = False
        '
        'ButtonTerminate
        '
        Me.ButtonTerminate.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonTerminate.Location = New System.Drawing.Point(342, 398)
        Me.ButtonTerminate.Name = "ButtonTerminate"
        Me.ButtonTerminate.Size = New System.Drawing.Size(82, 23)
        Me.ButtonTerminate.TabIndex = 49
        Me.ButtonTerminate.Text = "Done"
        Me.ButtonTerminate.UseVisualStyleBackColor = False
        Me.ButtonTerminate.Visible = False
        '
        'ErrorCheckerEnabled
        '
        Me.ErrorCheckerEnabled.AutoSize = True
        Me.ErrorCheckerEnabled.Checked = True
        Me.ErrorCheckerEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ErrorCheckerEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorCheckerEnabled.Location = New System.Drawing.Point(12, 402)
        Me.ErrorCheckerEnabled.Name = "ErrorCheckerEnabled"
        Me.ErrorCheckerEnabled.Size = New System.Drawing.Size(131, 17)
        Me.ErrorCheckerEnabled.TabIndex = 50
        Me.ErrorCheckerEnabled.Text = "Error checker enabled"
        Me.ErrorCheckerEnabled.UseVisualStyleBackColor = True
        '
        'frmProcOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 442)
        Me.Controls.Add(Me.ErrorCheckerEnabled)
        Me.Controls.Add(Me.ButtonPrevious)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonTerminate)
        Me.Name = "frmProcOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Processing options"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents BrowseTerFile As System.Windows.Forms.Button
    Friend WithEvents TerrFileBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonTerminate As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents NoTerrButton As System.Windows.Forms.RadioButton
    Friend WithEvents YesTerrButton As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorCheckerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lu2FileBrowse As System.Windows.Forms.Button
    Friend WithEvents Lu2FileBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents NoLu2Button As System.Windows.Forms.RadioButton
    Friend WithEvents YesLu2Button As System.Windows.Forms.RadioButton
    Friend WithEvents JCellBox As System.Windows.Forms.TextBox
    Friend WithEvents ICellBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BrowseLuFile As System.Windows.Forms.Button
    Friend WithEvents LuFileBox As System.Windows.Forms.TextBox
End Class
