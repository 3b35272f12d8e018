' A dialog for editing the general POSTUTIL run settings: project title, processing period,
' CALPUFF input files and which of them are scaled, output file names and processing switches. The
' constructor stores the settings object and the parent form, and GetParametersFrom then loads the
' values into the controls. OK, Previous and Next each run ParametersCorrect, FormChanged,
' CopyParametersTo and UpdateGeneralFormInfo in that order. Validation has to come first because
' FormChanged converts the period text to an integer. The period length box and the date and hour
' pickers keep each other in step through their change handlers.
Imports System.io
Imports System.windows.forms

Partial Public Class frmInputsPOSTUTIL
    'Files inputs outputs
    Dim GeneralParentForm As frmGeneralInfoPOSTUTIL
    ''' <summary>
    ''' Holds the settings object given to the constructor. Edits are written into it, and
    ''' FormChanged compares the controls against it, so it serves as the baseline until
    ''' CopyParametersTo runs.
    ''' </summary>
    Public PostUtilParamCopy As PostUtilInfo
    ''' <summary>
    ''' The species dialog opened by Next; it is created, shown modally and disposed within that
    ''' handler.
    ''' </summary>
    Public SpeciesInfos As frmSpeciesInfoPOSTUTIL
#Region "Form Initialisation"
    ''' <summary>
    ''' SequentialMode selects the Next/Previous layout over the OK/Cancel pair. The controls stay
    ''' empty until GetParametersFrom is called.
    ''' </summary>
    Public Sub New(ByVal PostUtilParam As PostUtilInfo, ByVal SequentialMode As Boolean, ByVal ParentForm As frmGeneralInfoPOSTUTIL)
        Dim nfi As New System.Globalization.DateTimeFormatInfo
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        With StartDateBox
            ' Shows day, full month name and year; the hour is edited in separate numeric boxes.
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd MMMM yyyy"
        End With
        With EndDateBox
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd MMMM yyyy"
        End With
        If SequentialMode Then
            ButtonNext.Visible = True
            ButtonPrevious.Visible = True
        Else
            ButtonCancel.Visible = True
            ButtonOK.Visible = True
        End If
        ' The toggle offers "Ignore All" only when there is at least one file and every file is
        ' flagged for scaling; with 3 files of which 2 are scaled it offers "Scale All".
        If PostUtilParam.CalpuffFilesName.Length > 0 And PostUtilParam.CalpuffFilesToBeScaled = PostUtilParam.CalpuffFilesName.Length Then
            SelectButton.Text = "Ignore All"
        Else
            SelectButton.Text = "Scale All"
        End If
        PostUtilParamCopy = PostUtilParam
        GeneralParentForm = ParentForm
    End Sub

    ''' <summary>
    ''' Fills each control from the given settings. It expects at least three ProjectTitle entries
    ''' and a 1-based GasPartModel, which is used as Items(GasPartModel - 1).
    ''' </summary>
    Public Sub GetParametersFrom(ByVal PostUtilParam As PostUtilInfo)

        'Get The Title in the Title Table
        ProjectTitleBox.Text = PostUtilParam.ProjectTitle(0) + Microsoft.VisualBasic.vbCrLf + PostUtilParam.ProjectTitle(1) + Microsoft.VisualBasic.vbCrLf + PostUtilParam.ProjectTitle(2)
        'Get the starting/ending time period
        StartDateBox.Value = PostUtilParam.ProcStartDate.Date
        EndDateBox.Value = PostUtilParam.ProcEndDate.Date
        StartHourBox.Value = PostUtilParam.ProcStartHour
        EndHourBox.Value = PostUtilParam.ProcEndHour
        PeriodLengthBox.Text = PostUtilParam.ProcPeriodLength
        'Get the Error Checker Value
        ErrorCheckerBox1.Checked = PostUtilParam.ErrorCheckerEnabled(0)


        'Get the Calpuff data file name(s)
        If PostUtilParam.CalpuffFilesName.Length > 0 Then
            ' One row more than there are files, for the grid's new-entry row, so the loop stops
            ' at RowCount - 2. Column 0 holds the name and column 1 the scale flag.
            CalpuffFilesTable.RowCount = PostUtilParam.CalpuffFilesName.Length + 1
            Dim i As Integer
            For i = 0 To CalpuffFilesTable.RowCount - 2
                CalpuffFilesTable.Item(0, i).Value = PostUtilParam.CalpuffFilesName(i)
                CalpuffFilesTable.Item(1, i).Value = PostUtilParam.CalpuffFilesToBeScaledList(i)
            Next
            CalpuffFilesTable.UpdateHeaderRowsIndex()
        End If

        'Get the lowercase convert to Boolean
        If PostUtilParam.ConvertFileNameToLowerCase Then
            YesLowerCaseButton.Checked = True
        Else
            NoLowerCaseButton.Checked = True
        End If
        'Get the Stop Run If Duplicates convert to Boolean
        If PostUtilParam.StopRunIfDuplicates Then
            YesStopRunIfDuplicatesButton.Checked = True
        Else
            NoStopRunIfDuplicatesButton.Checked = True
        End If
        'Get the Process Amonia
        If PostUtilParam.ProcessAmonia Then
            YesAmoniaProcessButton.Checked = True
        Else
            NoAmoniaProcessButton.Checked = True
        End If
        'Get Gas Part Model
        cboGasPartPhaseModel.Text = cboGasPartPhaseModel.Items(PostUtilParam.GasPartModel - 1)
        'Get the Output values
        OutputDataFileBox.Text = PostUtilParam.DataOutputFile
        OutputListFileBox.Text = PostUtilParam.ListOutputFile

        'Get the Layer index modelled
        ModelLayerBox.Text = PostUtilParam.LayerIndexModelled
    End Sub
    Private Sub CopyParametersTo(ByVal PostUtilParam As PostUtilInfo)
        'Get The Title in the Title Table
        Dim i, j, K, L As Integer
        'Look to the pervious scaling factor array to look what input list we need to reuse
        Dim NumberOfScaledFiles As Integer = 0
        ' Carriage returns are stripped so CRLF and LF text split the same way. Only the first
        ' three lines are kept, and a title with fewer lines leaves the remaining entries
        ' unchanged.
        Dim Title() As String = Microsoft.VisualBasic.Split(Replace(ProjectTitleBox.Text(), vbCr, ""), Microsoft.VisualBasic.vbLf)
        For i = 0 To Title.Length - 1
            If i > 2 Then Exit For
            PostUtilParam.ProjectTitle(i) = Title(i)
        Next

        'Get the starting/ending time period
        PostUtilParamCopy.ProcStartDate = StartDateBox.Value
        PostUtilParamCopy.ProcEndDate = EndDateBox.Value
        PostUtilParamCopy.ProcStartHour = StartHourBox.Value
        PostUtilParamCopy.ProcEndHour = EndHourBox.Value
        ' Takes the box text as is; ParametersCorrect has already checked that it is numeric.
        PostUtilParamCopy.ProcPeriodLength = PeriodLengthBox.Text
        'Get the Error Checker Value
        PostUtilParamCopy.ErrorCheckerEnabled(0) = ErrorCheckerBox1.Checked

        ' The count of checked rows sets the first dimension of the new factor array; with none
        ' checked the bound is -1 and the array is empty.
        For i = 0 To CalpuffFilesTable.RowCount - 2
            If CBool(CalpuffFilesTable.Item(1, i).Value) Then
                NumberOfScaledFiles += 1
            End If
        Next

        ' Dimensions are scaled file, input species, and a pair of values per species whose
        ' defaults are 1 and 0.
        Dim CalpuffFileSpeciesScalingFactors(NumberOfScaledFiles - 1, PostUtilParam.InputSpecies.Length - 1, 1) As Double

        ' When the number of files changed, row positions can't be matched to the old list, so
        ' every scaled file gets default factors.
        If PostUtilParam.CalpuffFilesName.Length <> CalpuffFilesTable.RowCount - 1 Then
            Initialise(CalpuffFileSpeciesScalingFactors)
        Else
            ' K walks rows of the old factor array (files scaled before) and L walks rows of the
            ' new one (files scaled now). Factors carry over only when a row keeps its name and
            ' stays scaled. Example: old A scaled, B not, C scaled; new A scaled, B scaled, C not
            ' gives new row 0 = old row 0, new row 1 = defaults, and old row 1 dropped.
            K = 0
            L = 0
            For i = 0 To PostUtilParam.CalpuffFilesName.Length - 1
                ' A renamed row counts as a new file: it gets defaults if checked, and the old
                ' row's factors are skipped if that row was scaled.
                If PostUtilParam.CalpuffFilesName(i) <> CalpuffFilesTable.Item(0, i).Value Then
                    If CBool(CalpuffFilesTable.Item(1, i).Value) Then
                        For j = 0 To CalpuffFileSpeciesScalingFactors.GetUpperBound(1)
                            CalpuffFileSpeciesScalingFactors(L, j, 0) = 1
                            CalpuffFileSpeciesScalingFactors(L, j, 1) = 0
                        Next
                        L += 1
                    End If
                    If PostUtilParam.CalpuffFilesToBeScaledList(i) Then K += 1
                ElseIf CalpuffFilesTable.Item(1, i).Value = True And Not PostUtilParam.CalpuffFilesToBeScaledList(i) Then
                    For j = 0 To CalpuffFileSpeciesScalingFactors.GetUpperBound(1)
                        CalpuffFileSpeciesScalingFactors(L, j, 0) = 1
                        CalpuffFileSpeciesScalingFactors(L, j, 1) = 0
                    Next
                    L += 1
                ElseIf CalpuffFilesTable.Item(1, i).Value = False And PostUtilParam.CalpuffFilesToBeScaledList(i) Then
                    K += 1
                ElseIf CalpuffFilesTable.Item(1, i).Value = True And PostUtilParam.CalpuffFilesToBeScaledList(i) Then
                    For j = 0 To CalpuffFileSpeciesScalingFactors.GetUpperBound(1)
                        CalpuffFileSpeciesScalingFactors(L, j, 0) = PostUtilParam.CalpuffFileSpeciesScalingFactors(K, j, 0)
                        CalpuffFileSpeciesScalingFactors(L, j, 1) = PostUtilParam.CalpuffFileSpeciesScalingFactors(K, j, 1)
                    Next
                    K += 1 : L += 1
                End If
            Next
        End If


        PostUtilParam.CalpuffFileSpeciesScalingFactors = CalpuffFileSpeciesScalingFactors
        ' The matching above read the old names and flags; only now are they resized and
        ' overwritten from the grid. Copying them earlier would make every name compare equal.
        Array.Resize(PostUtilParam.CalpuffFilesName, CalpuffFilesTable.RowCount - 1)
        Array.Resize(PostUtilParam.CalpuffFilesToBeScaledList, CalpuffFilesTable.RowCount - 1)

        ' Recounted from the grid, so it equals the number of rows in the new factor array.
        PostUtilParam.CalpuffFilesToBeScaled = 0
        For i = 0 To PostUtilParam.CalpuffFilesName.Length - 1
            PostUtilParam.CalpuffFilesName(i) = CStr(CalpuffFilesTable.Item(0, i).Value)
            PostUtilParam.CalpuffFilesToBeScaledList(i) = CBool(CalpuffFilesTable.Item(1, i).Value)
            If PostUtilParam.CalpuffFilesToBeScaledList(i) Then
                PostUtilParam.CalpuffFilesToBeScaled += 1
            End If
        Next

        PostUtilParamCopy.ProcessAmonia = YesAmoniaProcessButton.Checked
        PostUtilParamCopy.ConvertFileNameToLowerCase = YesLowerCaseButton.Checked
        PostUtilParamCopy.StopRunIfDuplicates = YesStopRunIfDuplicatesButton.Checked
        ' Stored 1-based, matching the Items(GasPartModel - 1) lookup in GetParametersFrom.
        PostUtilParamCopy.GasPartModel = cboGasPartPhaseModel.SelectedIndex + 1
        PostUtilParamCopy.ListOutputFile = OutputListFileBox.Text
        PostUtilParamCopy.DataOutputFile = OutputDataFileBox.Text
        'Get the Layer index modelled
        PostUtilParam.LayerIndexModelled = ModelLayerBox.Text

    End Sub
    ''' <summary>
    ''' Arrays are reference types, so the caller's array is filled in place even though it is
    ''' passed ByVal.
    ''' </summary>
    Private Sub Initialise(ByVal t As Double(,,))
        For i As Integer = 0 To t.GetUpperBound(0)
            For j As Integer = 0 To t.GetUpperBound(1)
                t(i, j, 0) = 1
                t(i, j, 1) = 0
            Next
        Next
    End Sub
    ''' <summary>
    ''' Shows a message and returns False at the first failed check, which leaves the dialog open.
    ''' The file, date order and sign checks run only when the error checker box is ticked.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean

        ' Empty rows are removed before the file loop here and before CopyParametersTo reads the
        ' grid.
        CalpuffFilesTable.DeleteEmptyRows()

        If ErrorCheckerBox1.Checked Then
            'verify the calpuff filenames
            Dim FullPathName As String
            For ElemCounter As Integer = 0 To CalpuffFilesTable.Rows.Count - 2
                ' A name passes if it exists as given or relative to the working directory, so
                ' both absolute and relative names are accepted.
                FullPathName = PostUtilParamCopy.WorkingDirectory + "\" & CalpuffFilesTable(0, ElemCounter).Value
                If File.Exists(CStr(CalpuffFilesTable(0, ElemCounter).Value)) = False And File.Exists(FullPathName) = False Then
                    MsgBox("The Calpuff data file " & CalpuffFilesTable(0, ElemCounter).Value & " does not exist", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next
            'If The Ending date is equal to the beginning check the ending hour
            'to be sure that the ending hour is superior to the starting hour
            If StartDateBox.Value = EndDateBox.Value Then
                If StartHourBox.Value >= EndHourBox.Value Then
                    MsgBox("The Starting hour  must be smaller that the ending hour", 48)
                    Return False
                End If
                'Else check the rest of the date If the beginning date is after the
                'end date A message is returned, And the form is not closed.
            ElseIf StartDateBox.Value > EndDateBox.Value Then
                MsgBox("The Starting date  must be earlier that the ending date", 48)
                Return False
            End If
            'Checks if the period length is correct
            If Not IsNumeric(PeriodLengthBox.Text) Then
                MsgBox("The Period lenght format is not correct", 48)
                Return False
            ElseIf Not IsNumeric(PeriodLengthBox.Text) OrElse CInt(PeriodLengthBox.Text) < 0 Then
                MessageBox.Show("The period length must be a positive number", "POSTUTIL", MessageBoxButtons.OK)
                Return False
            End If
        ElseIf Not IsNumeric(PeriodLengthBox.Text) Then
            ' With the checker off the period is still stored as a number, so other text stops here.
            MsgBox("The Period lenght format is not correct", 48)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True at the first difference between the controls and PostUtilParamCopy; nothing is
    ''' written.
    ''' </summary>
    Private Function FormChanged() As Boolean
        If PostUtilParamCopy.ErrorCheckerEnabled(0) <> ErrorCheckerBox1.Checked Then Return True
        'if the Calpuff file name have changed
        If PostUtilParamCopy.CalpuffFilesName.Length <> CalpuffFilesTable.RowCount - 1 Then
            Return True
        End If
        'if the layer modelled have changed
        If PostUtilParamCopy.LayerIndexModelled <> ModelLayerBox.Text Then
            Return True
        End If
        For i = 0 To CalpuffFilesTable.Rows.Count - 2
            If CalpuffFilesTable.Item(0, i).Value <> PostUtilParamCopy.CalpuffFilesName(i) Then
                Return True
            End If
            If CalpuffFilesTable.Item(1, i).Value <> PostUtilParamCopy.CalpuffFilesToBeScaledList(i) Then Return True
        Next
        'If The Title have been updated
        Dim Title() As String = Microsoft.VisualBasic.Split(Replace(ProjectTitleBox.Text, vbCr, ""), Microsoft.VisualBasic.vbLf)
        ' Only the title lines actually typed are compared, up to three, so deleting trailing
        ' lines alone does not register as a change.
        For ElemCounter As Integer = 0 To Title.Length - 1
            If ElemCounter > 2 Then Exit For
            If Title(ElemCounter) <> PostUtilParamCopy.ProjectTitle(ElemCounter) Then Return True
        Next
        'Verify the Start and End Date
        If StartDateBox.Value <> PostUtilParamCopy.ProcStartDate Then Return True
        If EndDateBox.Value <> PostUtilParamCopy.ProcEndDate Then Return True
        If StartHourBox.Value <> PostUtilParamCopy.ProcStartHour Or EndHourBox.Value <> PostUtilParamCopy.ProcEndHour Then
            Return True
        End If
        'Verify the length of the process period
        If CInt(PeriodLengthBox.Text) <> PostUtilParamCopy.ProcPeriodLength Then Return True
        'if Post util output data file name have changed
        If OutputDataFileBox.Text <> PostUtilParamCopy.DataOutputFile Then Return True
        'if Post util output list file name have changed
        If OutputListFileBox.Text <> PostUtilParamCopy.ListOutputFile Then Return True
        'if Lower case processing is changed
        If YesLowerCaseButton.Checked <> PostUtilParamCopy.ConvertFileNameToLowerCase Then Return True
        'Stop run I find duplicates
        If YesStopRunIfDuplicatesButton.Checked <> PostUtilParamCopy.StopRunIfDuplicates Then Return True
        'Nh4 and N03/HNo3 partition processiong
        If YesAmoniaProcessButton.Checked <> PostUtilParamCopy.ProcessAmonia Then Return True
        If cboGasPartPhaseModel.SelectedIndex <> PostUtilParamCopy.GasPartModel - 1 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Copies saved values into the parent form's summary labels. Call it only after
    ''' CopyParametersTo so the labels show the new values.
    ''' </summary>
    Private Sub UpdateGeneralFormInfo()
        ' The extra options menu is available only while ammonia processing is on.
        GeneralParentForm.XtraOptionsToolStripMenuItem.Enabled = PostUtilParamCopy.ProcessAmonia
        'Set the labels
        GeneralParentForm.StartYearLabel.Text = PostUtilParamCopy.ProcStartDate.Year
        GeneralParentForm.StartDayLabel.Text = PostUtilParamCopy.ProcStartDate.Day
        GeneralParentForm.StartMonthLabel.Text = PostUtilParamCopy.ProcStartDate.Month
        GeneralParentForm.StartHourLabel.Text = PostUtilParamCopy.ProcStartHour
        GeneralParentForm.PeriodLengthLabel.Text = PostUtilParamCopy.ProcPeriodLength
        ' An empty file name shows "..." rather than a blank label.
        If PostUtilParamCopy.DataOutputFile.Length > 0 Then
            GeneralParentForm.DataFileLabel.Text = PostUtilParamCopy.DataOutputFile
        Else
            GeneralParentForm.DataFileLabel.Text = "..."
        End If
        If PostUtilParamCopy.ListOutputFile.Length > 0 Then
            GeneralParentForm.ListFileLabel.Text = PostUtilParamCopy.ListOutputFile
        Else
            GeneralParentForm.ListFileLabel.Text = "..."
        End If
    End Sub
#End Region
#Region "Form Button Callback Routines"
    ''' <summary>
    ''' Nothing is saved and the dialog stays open if validation fails. Setting DialogResult closes
    ''' the modal form. ParamsEdited is set back to False when nothing changed.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Saves exactly as OK does but closes with Cancel, so the result alone tells Previous from OK.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrevious.Click
        If ParametersCorrect() Then
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    ''' <summary>
    ''' Saves like OK but sets no DialogResult. Instead it hides this form and opens the species
    ''' dialog on the same settings object.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNext.Click
        'If parameters are ok Then Call the input form.
        If ParametersCorrect() Then
            If FormChanged() Then
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            Me.Hide()

            ' The species form receives this form, the same settings object and sequential mode
            ' True.
            SpeciesInfos = New frmSpeciesInfoPOSTUTIL(Me, PostUtilParamCopy, True, GeneralParentForm)
            SpeciesInfos.GetParametersFrom(PostUtilParamCopy)
            SpeciesInfos.ShowDialog(Me)

            ' Disposed once the modal species dialog returns, whatever its result.
            SpeciesInfos.Dispose()
        End If
    End Sub
#End Region
#Region "Form Controls Call back routine"
    Private Sub BrowseCalpuffFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseCalpuffFiles.Click
        CalpuffFilesTable.ImportFileList("CAlPUFF data (*.con)|*.con|All (*.*)|*.*", True, "Choose one or more CALPUFF data File", PostUtilParamCopy.WorkingDirectory)
    End Sub
    ''' <summary>
    ''' One handler serves both browse buttons; the sender picks the filter, the start folder and
    ''' the box that receives the chosen path. Cancelling the file dialog leaves the box unchanged.
    ''' </summary>
    Private Sub BrowseListFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseListFile.Click, BrowseDataFile.Click
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If sender.Equals(Me.BrowseListFile) Then
            OpenFileDialog1.Filter = "POSTUTIL List  (*.lst)|*.lst|All (*.*)|*.*"
            OpenFileDialog1.InitialDirectory = PostUtilParamCopy.ConfigFileCopy.GuessBrowsingFolder(OutputListFileBox.Text)
            OpenFileDialog1.Title = "Choose a POSTUTIL List File"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OutputListFileBox.Text = OpenFileDialog1.FileName
            End If
        ElseIf sender.Equals(Me.BrowseDataFile) Then
            OpenFileDialog1.Filter = "POSTUTIL dat  (*.dat)|*.dat|All (*.*)|*.*"
            OpenFileDialog1.InitialDirectory = PostUtilParamCopy.ConfigFileCopy.GuessBrowsingFolder(OutputDataFileBox.Text)
            OpenFileDialog1.Title = "Choose a POSTUTIL output dat File"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OutputDataFileBox.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles every flag and the button label. It does nothing when the first row is the new-entry
    ''' row, meaning no files are listed.
    ''' </summary>
    Private Sub SelectButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectButton.Click

        If CalpuffFilesTable.Rows(0).IsNewRow = False Then
            Dim i As Integer
            If SelectButton.Text = "Scale All" Then
                SelectButton.Text = "Ignore All"
                For i = 0 To CalpuffFilesTable.RowCount - 2
                    CalpuffFilesTable.Item(1, i).Value = True
                Next
            Else
                SelectButton.Text = "Scale All"
                For i = 0 To CalpuffFilesTable.RowCount - 2
                    CalpuffFilesTable.Item(1, i).Value = False
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the period in whole hours as end minus start. Example: start 1 Jan hour 5 and end
    ''' 2 Jan hour 3 gives 22; an end before the start shows 0. Date changes also run the
    ''' day-of-year handlers below.
    ''' </summary>
    Private Sub DateTime_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EndDateBox.ValueChanged, StartDateBox.ValueChanged, StartHourBox.ValueChanged, EndHourBox.ValueChanged
        Dim StartProcessingDate, EndProcessingDate As Date
        Dim PeriodLength As TimeSpan
        'Calculate the period length
        StartProcessingDate = StartDateBox.Value.Date.AddHours(StartHourBox.Value)
        EndProcessingDate = EndDateBox.Value.Date.AddHours(EndHourBox.Value)
        PeriodLength = EndProcessingDate - StartProcessingDate
        'Modify the period length Label.
        If PeriodLength.TotalHours >= 0 Then
            PeriodLengthBox.Text = CInt(PeriodLength.TotalHours)
        Else
            PeriodLengthBox.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' The reverse of DateTime_ValueChanged: moves the end date and hour to start plus the typed
    ''' hours. Example: start 1 Jan hour 20 with 10 hours gives 2 Jan hour 6. Decimal text is
    ''' rounded by CInt.
    ''' </summary>
    Private Sub PeriodLengthBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles PeriodLengthBox.Validated
        ' An empty box becomes 0, which makes the end equal to the start.
        If CDbl(Trim(PeriodLengthBox.Text.Length)) = 0 Then PeriodLengthBox.Text = 0
        If PeriodLengthBox.Text.Length > 0 Then
            Dim PeriodLength As Integer
            If IsNumeric(PeriodLengthBox.Text) Then
                PeriodLength = CInt(PeriodLengthBox.Text)
                'Modify the end hour and end date
                Dim ProcessingStartDate, ProcessingEndDate As Date
                'Calculate the period length
                ProcessingStartDate = StartDateBox.Value.Date.AddHours(StartHourBox.Value)
                ProcessingEndDate = ProcessingStartDate.AddHours(PeriodLength)
                ' Setting the end pickers fires DateTime_ValueChanged, which rewrites the box from
                ' the new end. The hour is set first, so if the date also moves, the box briefly
                ' shows a value based on the old date until the date change recomputes it.
                EndHourBox.Value = ProcessingEndDate.Hour
                EndDateBox.Value = ProcessingEndDate.Date
            End If
        Else
            EndDateBox.Value = StartDateBox.Value
            EndHourBox.Value = StartHourBox.Value
        End If
    End Sub
    ''' <summary>
    ''' Day of year, 1 to 366, for the chosen end date.
    ''' </summary>
    Private Sub EndDateBox_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EndDateBox.ValueChanged
        'Change the number of days since the first day of the year to process        
        JulianDayEnd.Text = DirectCast(sender, DateTimePicker).Value.DayOfYear
    End Sub
    Private Sub StartDateBox_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StartDateBox.ValueChanged
        'Change the number of days since the first day of the year to process        
        JulianDayStart.Text = DirectCast(sender, DateTimePicker).Value.DayOfYear
    End Sub
    ''' <summary>
    ''' Each key press in the layer box is passed to Utils.CheckIsKeyNumericInt with its event
    ''' arguments before the box handles it.
    ''' </summary>
    Private Sub ModelLayerBox_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ModelLayerBox.KeyDown
        Utils.CheckIsKeyNumericInt(e)
    End Sub

#End Region
End Class
