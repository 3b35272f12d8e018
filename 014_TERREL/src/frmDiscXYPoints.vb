Public Class frmDiscXYPoints

#Region "Attributes"

    Public PrevFormCopy As Form     ' pointer to the previous form
    Public AppParamsInfoCopy As AppParamsInfo  ' pointer to the appparams obj
#End Region

#Region "Constructor"

    ''' <summary>
    ''' In sequential mode f is kept so Previous can reopen it, and Previous/Done are shown.
    ''' Otherwise OK/Cancel are shown and PrevFormCopy stays Nothing.
    ''' </summary>
    Public Sub New(ByVal f As Form, ByVal AppParams As AppParamsInfo, ByVal SequentialMode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'if the form is open in sequential mode
        If SequentialMode = True Then
            Me.ButtonPrevious.Visible = True
            Me.ButtonTerminate.Visible = True
            PrevFormCopy = f
        Else
            Me.ButtonOK.Visible = True
            Me.ButtonCancel.Visible = True
        End If

        'store Appparams obj in AppParamsInfoCopy
        AppParamsInfoCopy = AppParams

    End Sub

#End Region

#Region "Utility functions"

    Private Function FormChanged() As Boolean
        'checks if the control parameters have been modified

        Dim ParamChanged As Boolean = False

        'if changes,set paramsedited property to true

        If (AppParamsInfoCopy.ElevMethod = 0 And Me.InterpolMethodButton.Checked = True) Or _
           (AppParamsInfoCopy.ElevMethod = 1 And Me.PeakMethodButton.Checked = True) Or _
           RecListChanged() Then
            ParamChanged = True
        End If

        ' ParamsEdited is only ever set to True here, never cleared.
        If ParamChanged Then AppParamsInfoCopy.ParamsEdited = True

        Return ParamChanged

    End Function

    Private Function ParametersCorrect() As Boolean

        'Check if parameters entered by the user are correct
        Dim r As Integer, c As Integer
        Dim IsCorrect As Boolean = True

        'See if we need to do any checking, exit function if no check
        If Me.ErrorCheckerEnabled.Checked = False Then Return True

        ' is the search radius text box a number?
        If Not IsNumeric(Me.SearchRadiusBox.Text) Then
            MessageBox.Show("Please enter a positive value for the interpolation", Utils.AppName, MessageBoxButtons.OK)
            Return False
        End If

        'for each row of the grid, check if x and y coords are provided
        For r = 0 To Me.DataXYTable.RowCount - 2
            'for each receptor in the table
            For c = 1 To 2
                If IsNothing(Me.DataXYTable.Item(c, r).Value) Then
                    MessageBox.Show("Please enter x and y coordinnates for" & _
                    " receptor at row " & r + 1, Utils.AppName, MessageBoxButtons.OK)
                    Return False
                End If
            Next
        Next

        'determines the number of valid columns, for writing the xyin_converted.dat file
        AppParamsInfoCopy.xyValidColCount = 0
        ' Only row 0 decides the column count: a value in its receptor-height column (index 4)
        ' means 4 valid columns, otherwise 2. Blank heights in later rows do not change this.
        If IsNothing(Me.DataXYTable.Item(4, 0).Value) Then
            AppParamsInfoCopy.xyValidColCount = 2
        Else
            AppParamsInfoCopy.xyValidColCount = 4
        End If

        Return IsCorrect

    End Function

    Private Sub CopyParametersTo(ByVal p As AppParamsInfo)
        'copies elevation parameters into an AppParam obj
        'initialize processing data if parameters have changed

        'Copy the two elevs method
        If PeakMethodButton.Checked Then
            p.ElevMethod = 0
        Else
            p.ElevMethod = 1
        End If

        p.ElevMethodVal = SearchRadiusBox.Text

        'Copy the items in the Datagridview control into RecList
        'if table filled from row 0, offset the uppper bound by one

        Dim r As Integer, c As Integer

        ' c is still 0 here, so this tests the receptor-number cell of the last grid row. That row
        ' is the grid's new-row placeholder, and when it is blank it is left out. Example: 3
        ' filled rows plus the placeholder gives RowCount 4, so RecList(2, 4) holds 3 receptors by
        ' 5 columns.
        If IsNothing(Me.DataXYTable.Item(c, Me.DataXYTable.RowCount - 1).Value) Then
            ReDim p.RecList(Me.DataXYTable.RowCount - 2, Me.DataXYTable.ColumnCount - 1)
        Else
            ReDim p.RecList(Me.DataXYTable.RowCount - 1, Me.DataXYTable.ColumnCount - 1)
        End If

        For r = 0 To p.RecList.GetUpperBound(0)
            For c = 0 To p.RecList.GetUpperBound(1)
                p.RecList(r, c) = Me.DataXYTable.Item(c, r).Value
            Next
        Next

        'Copy the XY input and output paths
        p.xyInputFileName = Me.RecInputFileBox.Text
        ' With no input file, the points typed into the table go to xyin_converted.dat in the
        ' working directory.
        If p.xyInputFileName = "" Then
            p.xyValidFormatFilename = p.WorkingDirectory & "\xyin_converted.dat"
        End If

        p.xyOutputFileName = Me.RecOutputfileBox.Text

    End Sub

    Public Sub GetParametersFrom(ByVal p As AppParamsInfo)
        'Load up the form using the current values of a given appparams obj

        'load the two elevs checkboxes
        If p.ElevMethod = 0 Then
            Me.PeakMethodButton.Checked = True
            Me.InterpolMethodButton.Checked = False
        Else
            Me.PeakMethodButton.Checked = False
            Me.InterpolMethodButton.Checked = True
        End If

        Me.SearchRadiusBox.Text = p.ElevMethodVal

        'wipe out datagridview before loading it up
        Me.DataXYTable.Rows.Clear()

        'load up the grid control by copying the recs in XYList list
        'defines the maximum number of columns to display
        If Not IsNothing(p.RecList) Then
            'if RecList was already set, offset the upper bound by one

            If p.RecList.GetUpperBound(0) >= 0 Then Me.DataXYTable.Rows.Add(p.RecList.GetUpperBound(0) + 1)

            Dim r As Integer, c As Integer
            For r = 0 To p.RecList.GetUpperBound(0)
                For c = 0 To p.RecList.GetUpperBound(1)
                    Me.DataXYTable.Item(c, r).Value = p.RecList(r, c)
                Next
            Next
        End If

        'Copy the XY input and output paths
        Me.RecInputFileBox.Text = p.xyInputFileName
        Me.RecOutputfileBox.Text = p.xyOutputFileName

    End Sub

#End Region

#Region "Interface handlers"
    'Code for buttons

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        'check if the entered parameters are satisfactory
        If Not ParametersCorrect() Then
            Exit Sub
        End If

        If FormChanged() Then
            CopyParametersTo(AppParamsInfoCopy)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        'Do nothing, simply return to previous form
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click

        'check if the entered parameters are satisfactory
        If Not ParametersCorrect() Then
            Exit Sub
        End If

        If FormChanged() Then
            CopyParametersTo(AppParamsInfoCopy)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            PrevFormCopy.Show()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            PrevFormCopy.Show()
        End If

    End Sub

    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click
        'Sequential Mode
        'copy parameters from form o the AppParams, return to main window

        'check if the entered parameters are satisfactory
        If Not ParametersCorrect() Then
            Exit Sub
        End If

        If FormChanged() Then
            CopyParametersTo(AppParamsInfoCopy)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        ' Done ends the sequence, so the main window's sequence button is disabled before that
        ' window is shown again.
        frmMain.SeqButton.Enabled = False
        frmMain.SeqButton.Text = "Sequential Mode Completed"

        frmMain.Show()

    End Sub

#End Region

#Region "Eventhandlers"

    Private Sub frmDiscXYPoints_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ans As MsgBoxResult

        'see if app is closing by user link
        If e.CloseReason = CloseReason.UserClosing Then
            ans = MsgBox("Do you want to save your changes before closing ? ", MsgBoxStyle.YesNoCancel)

            Select Case ans

                Case MsgBoxResult.Yes
                    'check if the entered parameters are satisfactory
                    If Not ParametersCorrect() Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Yes saves only when the entries pass the checks and something differs from
                    ' the stored settings.
                    If FormChanged() Then CopyParametersTo(AppParamsInfoCopy)

                Case MsgBoxResult.Cancel
                    ' Cancel keeps the dialog open with its edits.
                    e.Cancel = True

                Case MsgBoxResult.No

            End Select

        End If

    End Sub

    Private Sub BrowseXYFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseXYFile.Click

        Dim objFileDialog As New OpenFileDialog

        'Set the OpenFileDialog properties
        objFileDialog.Filter = "XY points file (*.dat)|*.dat|CALPUFF Input file (*.inp)|*.inp|CSV file (*.csv)|*.csv|All (*.*)|*.*"

        'Check if a (x,y) input file from a previous run has been selected
        If Trim(Me.RecInputFileBox.Text) = "" Then
            objFileDialog.InitialDirectory = AppParamsInfoCopy.WorkingDirectory
        Else
            ' Browsing starts in the folder of the file loaded before.
            objFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(RecInputFileBox.Text)
        End If

        objFileDialog.Title = "Choose a " & _
            Utils.AppName & "  (x,y) point file"

        If objFileDialog.ShowDialog() = DialogResult.OK Then

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'the appparams obj tries to read the (x,y) file and return the
            'number of receptors

            If AppParamsInfoCopy.ReadXYInputFile(objFileDialog.FileName) Then

                ' The path is shown only after the file was read successfully, so a failed read
                ' leaves the table and path as they were.
                Me.RecInputFileBox.Text = objFileDialog.FileName

                'copy xylist into the datagridview

                CopyListIntoTable()

            End If

            Cursor.Current = System.Windows.Forms.Cursors.Default

        End If

    End Sub

    Private Sub CopyListIntoTable()

        Dim r As Integer, c As Integer

        Me.DataXYTable.Rows.Clear()

        'one row a receptor, so offset the upper bound by one (the new-row placeholder stays empty)
        If AppParamsInfoCopy.RecList.GetUpperBound(0) >= 0 Then Me.DataXYTable.Rows.Add(AppParamsInfoCopy.RecList.GetUpperBound(0) + 1)

        For r = 0 To AppParamsInfoCopy.RecList.GetUpperBound(0)
            For c = 0 To AppParamsInfoCopy.RecList.GetUpperBound(1)
                Me.DataXYTable.Item(c, r).Value = CStr(AppParamsInfoCopy.RecList(r, c))
            Next
        Next

    End Sub

    Private Sub dgv_EditingControlShowing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
    Handles DataXYTable.EditingControlShowing
        'Add the handlers to the control
        RemoveHandler e.Control.KeyPress, AddressOf CellValidation
        AddHandler e.Control.KeyPress, AddressOf CellValidation
    End Sub

    Private Sub CellValidation(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'Alread assigned to the editing control when it is shown
        If Not IsNumeric(e.KeyChar) And _
        e.KeyChar <> "-" And e.KeyChar <> "." And Not e.KeyChar = vbBack Then

            e.Handled = True
        End If

    End Sub

    Private Sub InterpolMethodButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterpolMethodButton.CheckedChanged

        If InterpolMethodButton.Checked = True Then
            ' The same radius box serves both methods; only its label changes.
            Me.Label2.Text = "Maximum interpolation radius about each (X,Y): "
        Else
            Me.Label2.Text = "Search radius about each (X,Y) for locating terrain peak: "
        End If

    End Sub

    Private Sub SearchRadiusBox_keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchRadiusBox.KeyDown
        Utils.CheckIsKeyNumericDbl(e)
    End Sub

#End Region


#Region "Validation"

    Private Function RecListChanged() As Boolean
        'The RecList changes when the datagrid view is modified. The recs are disc xy 
        'pointsused for mapping elevations within the grid domain
        'compatres AppParamsInfoCopy.RecList and table values, returns true if diff
        Dim r As Integer, c As Integer

        'if RecList is empty, no need to check anything
        If IsNothing(AppParamsInfoCopy.RecList) Then
            ' With no stored list yet, the table always counts as changed, so the first save
            ' copies it.
            Return True
        End If

        ' A difference in size or in either file name counts as a change before any cell-by-cell
        ' check.
        If Me.DataXYTable.RowCount - 2 <> UBound(AppParamsInfoCopy.RecList, 1) Or _
            Me.DataXYTable.ColumnCount - 1 <> UBound(AppParamsInfoCopy.RecList, 2) Or _
            Me.RecInputFileBox.Text <> AppParamsInfoCopy.xyInputFileName Or _
            Me.RecOutputfileBox.Text <> AppParamsInfoCopy.xyOutputFileName Then

            Return True
        End If

        For r = 0 To UBound(AppParamsInfoCopy.RecList, 1)
            For c = 0 To Me.DataXYTable.ColumnCount - 1
                If Me.DataXYTable.Item(c, r).Value <> AppParamsInfoCopy.RecList(r, c) Then
                    Return True
                End If

            Next
        Next

    End Function


    Private Sub RowsAdded(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs _
                ) Handles DataXYTable.RowsAdded

        If Not AppParamsInfoCopy Is Nothing Then
            ' The Nothing test matters because designer setup can add rows before the constructor
            ' stores AppParams. Any added row, including rows added while loading, points the run
            ' at the converted file in the working directory.
            AppParamsInfoCopy.xyValidFormatFilename = _
            AppParamsInfoCopy.WorkingDirectory & "\xyin_converted.dat"
        End If

    End Sub

    Private Sub RowsRemoved(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs _
                            ) Handles DataXYTable.RowsRemoved
        Dim c As Integer

        If Not AppParamsInfoCopy Is Nothing Then
            ' Deleting rows also means the table no longer matches a loaded file as-is.
            AppParamsInfoCopy.xyValidFormatFilename = _
            AppParamsInfoCopy.WorkingDirectory & "\xyin_converted.dat"
        End If

        'when rows are removed, datagridview always disables the first object,
        'if there is only one row left, enable the whole row
        If Me.DataXYTable.RowCount = 1 Then
            For c = 0 To Me.DataXYTable.ColumnCount - 1
                Me.DataXYTable.Item(c, 0).Value = ""
            Next
        End If

    End Sub

#End Region

End Class
