''' <summary>
''' Dialog for editing the species settings held in a PostUtilInfo object: the input species, the
''' computed species with their factor matrix, the species written out, and A/B scaling factors for
''' each flagged Calpuff file. GetParametersFrom loads the object into four grid tables. Each
''' submitting button runs ParametersCorrect, FormChanged, CopyParametersTo and
''' UpdateGeneralFormInfo in that order, so the object is rewritten and the parent's labels
''' refreshed only when validated table content differs from it. In sequential mode the form is one
''' step of a chain that goes back to the inputs form or on to the extra-options form; otherwise it
''' is an OK/Cancel dialog. The scaling table is kept as consecutive blocks, one per flagged file,
''' each with one row per input species.
''' </summary>
Public Class frmSpeciesInfoPOSTUTIL
    ''' <summary>
    ''' Target of UpdateGeneralFormInfo, which rewrites its three species labels after a submit that
    ''' changed something.
    ''' </summary>
    Private GeneralParentForm As frmGeneralInfoPOSTUTIL 'Pointer to the frmGeneralInfoPOSTUTIL form.
    ''' <summary>
    ''' Serves both as the baseline FormChanged compares the tables against and as the object
    ''' CopyParametersTo overwrites; the same object is handed on to the extra-options form by
    ''' ButtonNext_Click.
    ''' </summary>
    Private PostUtilParamCopy As PostUtilInfo 'Pointer to the class PostUtilParam that contains all the parameters needed to run POSTUTIL.
    ''' <summary>
    ''' Assigned only in sequential mode, which is also the only mode where ButtonPrevious is
    ''' visible and this field is used.
    ''' </summary>
    Private InputsCopy As frmInputsPOSTUTIL 'Pointer to the frmInputsPostUtil form.
    ''' <summary>
    ''' A new instance is built on every Next click and disposed once its modal dialog returns.
    ''' </summary>
    Private XtraOptionsCopy As frmXtraOptionsPOSTUTIL 'Pointer to the frmXtraOptionsPOSTUTIL form.

    ''' <summary>
    ''' Chooses which buttons are visible and which tables start enabled; it does not fill the
    ''' tables, so GetParametersFrom must be called afterwards. The form argument is stored only in
    ''' sequential mode.
    ''' </summary>
    Public Sub New(ByVal form As frmInputsPOSTUTIL, ByVal PostUtilParam As PostUtilInfo, ByVal SequentialMode As Boolean, ByVal ParentForm As frmGeneralInfoPOSTUTIL) 'New frmSpeciesInfoPOSTUTIL constructor. It caches in PostUtilParamCopy and PostUtilParam, which should be the same.
        Dim ColID As Integer

        InitializeComponent() 'This must be included when  creating the form.

        PostUtilParamCopy = PostUtilParam

        GeneralParentForm = ParentForm 'Caches the parent form (frmGeneralInfoPOSTUTIL form).

        ' Sequential mode always shows Previous; it shows Next when ammonia processing follows,
        ' else Terminate ends the chain here.
        If SequentialMode Then
            ButtonPrevious.Visible = True
            If PostUtilParamCopy.ProcessAmonia Then
                ButtonNext.Visible = True
            Else
                ButtonTerminate.Visible = True
            End If 'PostUtilParamCopy.ProcessAmonia
            InputsCopy = form
        Else
            ButtonOK.Visible = True
            ButtonCancel.Visible = True
        End If 'SequentialMode

        PostUtilParamCopy = PostUtilParam

        GeneralParentForm = ParentForm 'Caches the parent form (frmGeneralInfoPOSTUTIL form).

        ' With no input species there are no columns for computed-species factors and no rows to
        ' scale, so both tables and their copy buttons start disabled until CellValidated
        ' re-enables the buttons.
        If PostUtilParamCopy.InputSpecies.Length = 0 Then
            CopyToSpeciesToBeComputedTableButton.Enabled = False
            SpeciesToBecomputedTable.Enabled = False

            CopyToFileToBeScaledTableButon.Enabled = False
            FileToBeScaledTable.Enabled = False
        Else
            CopyToSpeciesToBeComputedTableButton.Enabled = True
            SpeciesToBecomputedTable.Enabled = True

            ' Scaling is only offered when at least one Calpuff file is flagged for scaling.
            If PostUtilParamCopy.CalpuffFilesToBeScaled = 0 Then
                CopyToFileToBeScaledTableButon.Enabled = False
                FileToBeScaledTable.Enabled = False
            Else
                CopyToFileToBeScaledTableButon.Enabled = True
                FileToBeScaledTable.Enabled = True
            End If 'PostUtilParamCopy.CalpuffFilesToBeScaled = 0
        End If 'PostUtilParamCopy.InputSpecies.Length = 0
    End Sub

    ''' <summary>
    ''' Fills the four tables from the object. Every table gets one more row than the data, so the
    ''' last row stays the empty entry row that the RowCount - 2 loop bounds elsewhere skip. The
    ''' computed and scaling tables are only filled when input species exist.
    ''' </summary>
    Public Sub GetParametersFrom(ByVal PostUtilParam As PostUtilInfo) 'Reads in from the PostUtilParam class, and uses this information to set up the form's Text parameters.
        Dim SpeciesID As Integer, IntermediateSpeciesID As Integer, FileID As Integer, ColID As Integer, FileIdentifier As Integer
        Dim rowaux As Integer

        ' Index 1 of ErrorCheckerEnabled belongs to this form's error checker box.
        ErrorCheckerBox2.Checked = PostUtilParam.ErrorCheckerEnabled(1)

        If PostUtilParam.InputSpecies.Length > 0 Then
            SpeciesToBeProcessedTable.RowCount = PostUtilParam.InputSpecies.Length + 1
            For SpeciesID = 0 To PostUtilParam.InputSpecies.Length - 1
                SpeciesToBeProcessedTable(0, SpeciesID).Value = PostUtilParam.InputSpecies(SpeciesID)
            Next SpeciesID
            SpeciesToBeProcessedTable.UpdateHeaderRowsIndex()

            If PostUtilParam.ComputedSpeciesNames.Length > 0 Then
                SpeciesToBecomputedTable.RowCount = PostUtilParam.ComputedSpeciesNames.Length + 1
                ' Column 0 holds the computed species name; columns 1..n hold one factor per input
                ' species.
                SpeciesToBecomputedTable.ColumnCount = PostUtilParam.InputSpecies.Length + 1

                For SpeciesID = 0 To PostUtilParam.ComputedSpeciesNames.Length - 1
                    SpeciesToBecomputedTable(0, SpeciesID).Value = PostUtilParam.ComputedSpeciesNames(SpeciesID)
                Next SpeciesID

                For IntermediateSpeciesID = 0 To PostUtilParam.ComputedSpeciesNames.Length - 1
                    For SpeciesID = 0 To PostUtilParam.InputSpecies.Length - 1
                        ' ComputedSpeciesFactors is indexed (computed species, input species),
                        ' which maps to row IntermediateSpeciesID and column 1 + SpeciesID of the
                        ' grid.
                        SpeciesToBecomputedTable(1 + SpeciesID, IntermediateSpeciesID).Value = PostUtilParam.ComputedSpeciesFactors(IntermediateSpeciesID, SpeciesID)
                    Next SpeciesID
                Next IntermediateSpeciesID

                ' Column headers are taken from the input species, so header k names the input
                ' species whose factor sits in column k.
                For ColID = 0 To PostUtilParam.InputSpecies.Length - 1
                    SpeciesToBecomputedTable.Columns(ColID + 1).HeaderText = PostUtilParam.InputSpecies(ColID)
                Next ColID
                SpeciesToBecomputedTable.UpdateHeaderRowsIndex()
            End If 'PostUtilParam.ComputedSpeciesNames.Length > 0

            ' One row per input species for every flagged file, plus the entry row: 2 flagged
            ' files with 3 species gives 7 rows.
            FileToBeScaledTable.RowCount = PostUtilParam.CalpuffFilesToBeScaled * PostUtilParam.InputSpecies.Length + 1
            rowaux = 0
            FileID = 0
            ' FileIdentifier walks all file names, while FileID counts only flagged files and
            ' indexes the first dimension of CalpuffFileSpeciesScalingFactors. With flags (False,
            ' True, True) and 2 species, file 1 fills rows 0-1 from FileID 0 and file 2 fills rows
            ' 2-3 from FileID 1.
            For FileIdentifier = 0 To PostUtilParam.CalpuffFilesName.Length - 1
                If PostUtilParam.CalpuffFilesToBeScaledList(FileIdentifier) Then
                    For SpeciesID = 0 To PostUtilParam.InputSpecies.Length - 1
                        FileToBeScaledTable(0, rowaux).Value = PostUtilParam.CalpuffFilesName(FileIdentifier)
                        FileToBeScaledTable(1, rowaux).Value = PostUtilParam.InputSpecies(SpeciesID)
                        FileToBeScaledTable(2, rowaux).Value = PostUtilParam.CalpuffFileSpeciesScalingFactors(FileID, SpeciesID, 0)
                        FileToBeScaledTable(3, rowaux).Value = PostUtilParam.CalpuffFileSpeciesScalingFactors(FileID, SpeciesID, 1)
                        rowaux += 1
                    Next SpeciesID
                    FileID += 1
                End If
            Next FileIdentifier
            FileToBeScaledTable.UpdateHeaderRowsIndex()
        End If 'PostUtilParam.InputSpecies.Length > 0

        SpeciesToBeWrittenOutTable.RowCount = PostUtilParam.WrittenOutSpecies.Length + 1
        If PostUtilParam.WrittenOutSpecies.Length > 0 Then
            ' RowCount - 2 is the last data row, leaving out the entry row.
            For SpeciesID = 0 To SpeciesToBeWrittenOutTable.RowCount - 2
                SpeciesToBeWrittenOutTable(0, SpeciesID).Value = PostUtilParam.WrittenOutSpecies(SpeciesID)
            Next SpeciesID
            SpeciesToBeWrittenOutTable.UpdateHeaderRowsIndex()
        End If '#WrittenOutSpecies >0

    End Sub

    ''' <summary>
    ''' Rebuilds the species arrays from the tables. Upper bounds of RowCount - 2 drop each table's
    ''' final row, so a table holding only the entry row yields an empty array. The scaling rows are
    ''' read by position, so the table must already be in block order, which the
    ''' UpdateToBeScaledTable call ensures.
    ''' </summary>
    Private Sub CopyParametersTo(ByVal PostUtilParam As PostUtilInfo) 'Resizes the arrays in the PostUtilParam according to the user input, and saves the new parameters.
        Dim SpeciesID As Integer, IntermediateSpeciesID As Integer, ChorusID As Integer, FileID As Integer

        ' Written to the field rather than the argument; every caller passes the field itself.
        PostUtilParamCopy.ErrorCheckerEnabled(1) = ErrorCheckerBox2.Checked

        ReDim Preserve PostUtilParam.InputSpecies(SpeciesToBeProcessedTable.RowCount - 2)
        ReDim Preserve PostUtilParam.WrittenOutSpecies(SpeciesToBeWrittenOutTable.RowCount - 2)
        ReDim Preserve PostUtilParam.ComputedSpeciesNames(SpeciesToBecomputedTable.RowCount - 2)
        ' No Preserve here: the factor matrix is newly allocated with the new sizes and is fully
        ' refilled from the grid below.
        ReDim PostUtilParam.ComputedSpeciesFactors(PostUtilParam.ComputedSpeciesNames.Length - 1, PostUtilParam.InputSpecies.Length - 1)

        'CalpuffFiles Array are updated when Browsing for a CalpuffFilesName.
        ReDim PostUtilParam.CalpuffFileSpeciesScalingFactors(PostUtilParam.CalpuffFilesToBeScaled - 1, PostUtilParam.InputSpecies.Length - 1, 2) 'The first dimension is the number of CalpuffFilesToBeScaled, the second is the number of input species and the third is the number of Coefficients = (A,B).

        For SpeciesID = 0 To SpeciesToBeProcessedTable.RowCount - 2
            PostUtilParam.InputSpecies(SpeciesID) = SpeciesToBeProcessedTable(0, SpeciesID).Value
        Next SpeciesID

        For SpeciesID = 0 To SpeciesToBeWrittenOutTable.RowCount - 2
            PostUtilParam.WrittenOutSpecies(SpeciesID) = SpeciesToBeWrittenOutTable(0, SpeciesID).Value
        Next SpeciesID

        For SpeciesID = 0 To SpeciesToBecomputedTable.RowCount - 2
            PostUtilParam.ComputedSpeciesNames(SpeciesID) = SpeciesToBecomputedTable(0, SpeciesID).Value
        Next SpeciesID

        For IntermediateSpeciesID = 0 To SpeciesToBecomputedTable.RowCount - 2
            For SpeciesID = 0 To PostUtilParam.InputSpecies.Length - 1
                PostUtilParam.ComputedSpeciesFactors(IntermediateSpeciesID, SpeciesID) = SpeciesToBecomputedTable(1 + SpeciesID, IntermediateSpeciesID).Value
            Next SpeciesID
        Next IntermediateSpeciesID

        ' Brings the scaling table into line with the current input species before it is read, so
        ' each block has exactly InputSpecies.Length rows.
        UpdateToBeScaledTable()

        For FileID = 0 To PostUtilParam.CalpuffFilesToBeScaled - 1
            For SpeciesID = 0 To PostUtilParam.InputSpecies.Length - 1
                For ChorusID = 0 To 1
                    ' Row = file block * species count + species: with 3 input species, file 1
                    ' species 2 is read from row 5, A from column 2 and B from column 3.
                    PostUtilParam.CalpuffFileSpeciesScalingFactors(FileID, SpeciesID, ChorusID) = FileToBeScaledTable(2 + ChorusID, FileID * PostUtilParam.InputSpecies.Length + SpeciesID).Value
                Next ChorusID
            Next SpeciesID
        Next FileID

    End Sub

    ''' <summary>
    ''' Returns False and shows a message at the first bad value, leaving the form open. Cleanup of
    ''' empty rows and missing columns is done even when the error checker is off, in which case it
    ''' always returns True.
    ''' </summary>
    Private Function ParametersCorrect() As Boolean 'Checks that the parameters are consistent.
        Dim SpeciesID As Integer, FileID As Integer, SpeciesID2 As Integer

        ' Empty rows are removed first so the counts and loops below and in FormChanged see only
        ' real entries.
        SpeciesToBeProcessedTable.DeleteEmptyRows()
        SpeciesToBeWrittenOutTable.DeleteEmptyRows()
        SpeciesToBecomputedTable.DeleteEmptyRows()

        ' Adds factor columns until there is one per input species after the name column. With 3
        ' species the processed table has 4 rows, so a 2-column computed table gains columns
        ' headed by species rows 1 and 2, stopping at 4 columns.
        Do While SpeciesToBecomputedTable.ColumnCount < SpeciesToBeProcessedTable.RowCount
            SpeciesToBecomputedTable.Columns.Add("column" & SpeciesToBecomputedTable.ColumnCount - 2, Trim(SpeciesToBeProcessedTable(0, SpeciesToBecomputedTable.ColumnCount - 1).Value.ToString).ToUpper)
        Loop

        If ErrorCheckerBox2.Checked = True Then
            For SpeciesID = 0 To SpeciesToBeWrittenOutTable.RowCount - 2
                ' A written-out species is accepted if either lookup returns a non-negative
                ' result; negative from both means it appears in neither table.
                If SpeciesToBeWrittenOutTable.IsDuplicate(SpeciesToBeWrittenOutTable(0, SpeciesID).Value, SpeciesToBeProcessedTable) < 0 And SpeciesToBeWrittenOutTable.IsDuplicate(SpeciesToBeWrittenOutTable(0, SpeciesID).Value, SpeciesToBecomputedTable) < 0 Then
                    MsgBox("The species to be written out " & SpeciesToBeWrittenOutTable(0, SpeciesID).Value & " is not in the species to be processed nor in the species to be computed", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next SpeciesID

            For SpeciesID = 0 To SpeciesToBecomputedTable.RowCount - 2
                For SpeciesID2 = 0 To SpeciesToBeProcessedTable.RowCount - 2
                    ' Blank factors are written back as 0 in the grid, so they are stored as 0 by
                    ' CopyParametersTo.
                    If IsNothing(SpeciesToBecomputedTable.Item(SpeciesID2 + 1, SpeciesID).Value) Then 'Change nulls to zeros
                        SpeciesToBecomputedTable.Item(SpeciesID2 + 1, SpeciesID).Value = 0.0
                    End If
                    If Not (IsNumeric(SpeciesToBecomputedTable.Item(SpeciesID2 + 1, SpeciesID).Value)) Then
                        ' Both coordinates are reported 1-based, with the column counted including
                        ' the name column.
                        MsgBox("Value in cell (" & SpeciesID + 1 & "," & SpeciesID2 + 2 & ") is not numerical")
                        Return False
                    End If
                    If SpeciesToBecomputedTable.Item(SpeciesID2 + 1, SpeciesID).Value < 0 Then
                        MsgBox("Value in cell (" & SpeciesID + 1 & "," & SpeciesID2 + 2 & ") msut be non negative")
                        Return False
                    End If
                Next SpeciesID2
            Next SpeciesID

            ' The bound drops the last row only while the table still accepts new rows; after
            ' UpdateToBeScaledTable disables that, every row is checked.
            For FileID = 0 To FileToBeScaledTable.RowCount - If(FileToBeScaledTable.AllowUserToAddRows, 2, 1)
                If Not (IsNumeric(FileToBeScaledTable(2, FileID).Value)) Then
                    MsgBox("The scaling factor A at row " & FileID + 1 & " is not numerical", MsgBoxStyle.Exclamation)
                    Return False
                End If
                If Not (IsNumeric(FileToBeScaledTable(3, FileID).Value)) Then
                    MsgBox("The scaling factor B at row " & FileID + 1 & " is not numerical", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next FileID
        End If 'ErrorCheckerBox2.Checked

        Return True

    End Function

    ''' <summary>
    ''' Returns True at the first difference between the tables and the stored object, checking the
    ''' error box, then row counts before contents so indexing the stored arrays stays in range.
    ''' Returns False only when everything matches.
    ''' </summary>
    Private Function FormChanged() As Boolean 'Checks whether any input on the form changed, to set the PostUtilParamCopy.ParamsEdited value.
        Dim SpeciesID As Integer, SpeciesID2 As Integer, FileID As Integer, ChorusID As Integer, IntermediateSpeciesID As Integer

        If PostUtilParamCopy.ErrorCheckerEnabled(1) <> ErrorCheckerBox2.Checked Then Return True
        ' RowCount - 1 subtracts the entry row before comparing with the stored count.
        If SpeciesToBeProcessedTable.RowCount - 1 <> PostUtilParamCopy.InputSpecies.Length Then Return True
        For SpeciesID = 0 To SpeciesToBeProcessedTable.RowCount - 2
            If SpeciesToBeProcessedTable(0, SpeciesID).Value <> PostUtilParamCopy.InputSpecies(SpeciesID) Then Return True
        Next SpeciesID
        If SpeciesToBeWrittenOutTable.RowCount - 1 <> PostUtilParamCopy.WrittenOutSpecies.Length Then Return True
        For SpeciesID = 0 To SpeciesToBeWrittenOutTable.RowCount - 2
            If SpeciesToBeWrittenOutTable(0, SpeciesID).Value <> PostUtilParamCopy.WrittenOutSpecies(SpeciesID) Then Return True
        Next SpeciesID
        If SpeciesToBecomputedTable.RowCount - 1 <> PostUtilParamCopy.ComputedSpeciesNames.Length Then Return True
        For IntermediateSpeciesID = 0 To SpeciesToBecomputedTable.RowCount - 2
            If SpeciesToBecomputedTable(0, IntermediateSpeciesID).Value <> PostUtilParamCopy.ComputedSpeciesNames(IntermediateSpeciesID) Then Return True
            For SpeciesID = 0 To SpeciesToBeProcessedTable.RowCount - 2
                ' Factor cells are compared against the stored matrix at the same (computed,
                ' input) position.
                If SpeciesToBecomputedTable(1 + SpeciesID, IntermediateSpeciesID).Value <> PostUtilParamCopy.ComputedSpeciesFactors(IntermediateSpeciesID, SpeciesID) Then Return True
            Next SpeciesID
        Next IntermediateSpeciesID
        ' The stored scaling data holds files-to-be-scaled times input-species entries, matching
        ' the block layout.
        If FileToBeScaledTable.RowCount - 1 <> PostUtilParamCopy.CalpuffFilesToBeScaled * PostUtilParamCopy.InputSpecies.Length Then Return True
        For FileID = 0 To FileToBeScaledTable.RowCount - 2
            ' Integer division and Mod turn the flat row back into (file block, species): with 3
            ' species, row 4 is file 1, species 1.
            If FileToBeScaledTable(2, FileID).Value <> PostUtilParamCopy.CalpuffFileSpeciesScalingFactors(FileID \ PostUtilParamCopy.InputSpecies.Length, FileID Mod PostUtilParamCopy.InputSpecies.Length, 0) Then Return True
            If FileToBeScaledTable(3, FileID).Value <> PostUtilParamCopy.CalpuffFileSpeciesScalingFactors(FileID \ PostUtilParamCopy.InputSpecies.Length, FileID Mod PostUtilParamCopy.InputSpecies.Length, 1) Then Return True
        Next FileID

        Return False

    End Function

    ''' <summary>
    ''' Builds comma-separated lists from the stored object, not from the tables, so it must run
    ''' after CopyParametersTo. An empty list is shown as "...".
    ''' </summary>
    Private Sub UpdateGeneralFormInfo() 'This updates the GeneralParentForm labels with the current information. This subroutine is called when the user submits the form.
        Dim SpeciesID As Integer
        Dim Text2Display As String

        If PostUtilParamCopy.InputSpecies.Length > 0 Then
            Text2Display = ""
            ' All names but the last get a trailing ", ", and the last is appended alone: A, B, C.
            For SpeciesID = 0 To PostUtilParamCopy.InputSpecies.Length - 2
                Text2Display &= PostUtilParamCopy.InputSpecies(SpeciesID) & ", "
            Next SpeciesID
            Text2Display &= PostUtilParamCopy.InputSpecies(PostUtilParamCopy.InputSpecies.Length - 1)
        Else
            Text2Display = "..."
        End If 'PostUtilParamCopy.InputSpecies.Length >0
        GeneralParentForm.SpeciesProcessedLabel.Text = Text2Display

        If PostUtilParamCopy.ComputedSpeciesNames.Length > 0 Then
            Text2Display = ""
            For SpeciesID = 0 To PostUtilParamCopy.ComputedSpeciesNames.Length - 2
                Text2Display &= PostUtilParamCopy.ComputedSpeciesNames(SpeciesID) & ", "
            Next SpeciesID
            Text2Display &= PostUtilParamCopy.ComputedSpeciesNames(PostUtilParamCopy.ComputedSpeciesNames.Length - 1)
        Else
            Text2Display = "..."
        End If 'PostUtilParamCopy.ComputedSpeciesNames.Length >0
        GeneralParentForm.SpeciesComputedLabel.Text = Text2Display

        If PostUtilParamCopy.WrittenOutSpecies.Length > 0 Then
            Text2Display = ""
            For SpeciesID = 0 To PostUtilParamCopy.WrittenOutSpecies.Length - 2
                Text2Display &= PostUtilParamCopy.WrittenOutSpecies(SpeciesID) & ", "
            Next SpeciesID
            Text2Display &= PostUtilParamCopy.WrittenOutSpecies(PostUtilParamCopy.WrittenOutSpecies.Length - 1)
        Else
            Text2Display = "..."
        End If 'PostUtilParamCopy.WrittenOutSpecies.Length >0
        GeneralParentForm.SpeciesWrittenOutLabel.Text = Text2Display

    End Sub

#Region "Subroutines that control actions from buttons"

    ''' <summary>
    ''' Setting DialogResult closes the modal dialog; when validation fails nothing is set and the
    ''' form stays open for correction.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click 'Ends the frmSpeciesInfoPOSTUTIL form after having submitted the paramters.

        ' Validation runs first because it removes empty rows and fills blank factors, and
        ' FormChanged should compare that cleaned content.
        If ParametersCorrect() Then
            If FormChanged() Then 'Then: new parameters were added
                ' ParamsEdited records whether this submit changed anything; an unchanged submit
                ' resets it to False.
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub


    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click 'Closes the frmSpeciesInfoPOSTUTIL form
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Saves the same way as OK, then closes this dialog with Cancel in both branches and shows the
    ''' inputs form again.
    ''' </summary>
    Private Sub ButtonPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click 'Ends the frmSpeciesInfoPOSTUTIL form after having submitted the paramters

        If ParametersCorrect() Then
            If FormChanged() Then 'Then: new parameters were added
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()

                DialogResult = Windows.Forms.DialogResult.Cancel

                InputsCopy.Show()
            Else
                PostUtilParamCopy.ParamsEdited = False

                DialogResult = Windows.Forms.DialogResult.Cancel

                InputsCopy.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the same way as OK, then hides this form and runs the extra-options step as a modal
    ''' child; this handler returns only after that dialog has closed.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click 'Ends the frmSpeciesInfoPOSTUTIL form after having submitted the paramters
        If ParametersCorrect() Then
            If FormChanged() Then 'Then: new parameters were added
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If 'FormChanged()

            Me.Hide()
            ' True selects sequential mode in the next form, and Me is passed so it can return to
            ' this one.
            XtraOptionsCopy = New frmXtraOptionsPOSTUTIL(Me, PostUtilParamCopy, True, GeneralParentForm) 'we pass this form (frmSpeciesInfo) and the POSTUTIL parameters.
            XtraOptionsCopy.GetParametersFrom(PostUtilParamCopy)
            XtraOptionsCopy.ShowDialog(Me)
            ' The extra-options form is disposed here as soon as its modal dialog closes.
            XtraOptionsCopy.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Last step of the chain when ammonia processing is off: saves the same way as OK and closes
    ''' with OK.
    ''' </summary>
    Private Sub ButtonTerminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminate.Click 'Terminate the program
        If ParametersCorrect() Then
            If FormChanged() Then 'Then: new parameters were added
                PostUtilParamCopy.ParamsEdited = True
                CopyParametersTo(PostUtilParamCopy)
                UpdateGeneralFormInfo()
            Else
                PostUtilParamCopy.ParamsEdited = False
            End If 'FormChanged()

            DialogResult = Windows.Forms.DialogResult.OK

        End If 'ParametersCorrect()
    End Sub

#End Region

#Region "Macros"

    ''' <summary>
    ''' Copies the values of the selected cells into the written-out table. Blank cells and species
    ''' already listed there (lookup result -1 means absent) are skipped.
    ''' </summary>
    Private Sub CopySpeciesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySpeciesButton.Click 'Copies selected species from the SpeciesToBeProcessed table to the SpeciesToBeWrittenOutput table.
        Dim SelectedCellID As Integer

        For SelectedCellID = 0 To SpeciesToBeProcessedTable.SelectedCells.Count - 1
            If Len(Trim(SpeciesToBeProcessedTable.SelectedCells(SelectedCellID).Value)) <> 0 Then
                If SpeciesToBeProcessedTable.IsDuplicate(SpeciesToBeProcessedTable.SelectedCells(SelectedCellID).Value, SpeciesToBeWrittenOutTable) = -1 Then
                    ' Each copy is inserted at the top, so several selected species end up in
                    ' reverse order of selection.
                    SpeciesToBeWrittenOutTable.Rows.Insert(0, SpeciesToBeProcessedTable.SelectedCells(SelectedCellID).Value)
                End If
            End If
        Next SelectedCellID
        SpeciesToBeWrittenOutTable.UpdateHeaderRowsIndex()

    End Sub


    ''' <summary>
    ''' Makes the computed table's factor column headers match the current input species,
    ''' upper-cased and trimmed, adding columns where needed. Columns are never removed; surplus
    ''' ones only lose their header text.
    ''' </summary>
    Private Sub CopyToSpeciesToBeComputedTableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToSpeciesToBeComputedTableButton.Click 'Copies the info on the input species to fill out the headers of the species to be computed table.
        Dim SpeciesID As Integer, Text2Display As String

        SpeciesToBecomputedTable.Enabled = True

        SpeciesToBeProcessedTable.DeleteEmptyRows()

        For SpeciesID = 0 To SpeciesToBeProcessedTable.RowCount - 2
            Text2Display = Trim(SpeciesToBeProcessedTable(0, SpeciesID).Value.ToString).ToUpper
            ' When SpeciesID equals ColumnCount - 1, column SpeciesID + 1 does not exist yet, so
            ' it is appended instead of renamed.
            If SpeciesID = SpeciesToBecomputedTable.ColumnCount - 1 Then
                SpeciesToBecomputedTable.Columns.Add("column" & SpeciesToBecomputedTable.ColumnCount - 2, Text2Display)
            Else
                ' Either branch overwrites the existing header, whatever text it held.
                If SpeciesToBecomputedTable.Columns(SpeciesID + 1).HeaderText.StartsWith("Species") Or SpeciesToBecomputedTable.Columns(SpeciesID + 1).HeaderText.EndsWith("...") Then
                    SpeciesToBecomputedTable.Columns(SpeciesID + 1).HeaderText = Text2Display
                Else
                    SpeciesToBecomputedTable.Columns(SpeciesID + 1).HeaderText = Text2Display
                End If
            End If

        Next SpeciesID

        ' Blanks headers of columns beyond the species count: with 2 species and 5 columns,
        ' columns 3 and 4 are cleared.
        If SpeciesToBeProcessedTable.RowCount - 2 < SpeciesToBecomputedTable.ColumnCount - 1 Then
            For SpeciesID = SpeciesToBeProcessedTable.RowCount - 1 To SpeciesToBecomputedTable.ColumnCount - 2
                SpeciesToBecomputedTable.Columns(SpeciesID + 1).HeaderText = ""
            Next SpeciesID
        End If

    End Sub

    ''' <summary>
    ''' Lets the user rebuild the scaling table on demand; CopyParametersTo runs the same update
    ''' before saving.
    ''' </summary>
    Private Sub CopyToFileToBeScaledTableButon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToFileToBeScaledTableButon.Click 'Copies the info on the input species to fill out the species to be scaled table.
        UpdateToBeScaledTable()
    End Sub

    ''' <summary>
    ''' Treats the first file block as representative of all blocks: species missing from the input
    ''' list are removed from every block, and new input species get rows (A = 1, B = 0) at the end
    ''' of every block. An empty table is instead built from scratch for each flagged file. It
    ''' finishes by stopping users from adding rows.
    ''' </summary>
    Private Sub UpdateToBeScaledTable() 'Updates the FileToBeScaled table according to the changes in the species to be processed. New species are added to the end of each file name block and species that are no longer input species are removed.
        Dim SpeciesID As Integer, FileIdentifier As Integer
        Dim SpeciesID2 As Integer, NumCurrentSpeciesToBeScaled As Integer, FileID As Integer, Check As Boolean
        Dim CurrentFileName As String, InputSpeciesToBeScaled() As String, SpeciesFile2BeScaled() As String
        Dim CurrentFileInputSpecies() As String

        ' Each array starts with one Nothing element; a Nothing first element is later read as "no
        ' species found".
        Check = 0
        CurrentFileName = ""
        ReDim InputSpeciesToBeScaled(0)
        ReDim SpeciesFile2BeScaled(0)
        ReDim CurrentFileInputSpecies(0)

        FileToBeScaledTable.Enabled = True

        SpeciesToBeProcessedTable.DeleteEmptyRows()

        NumCurrentSpeciesToBeScaled = 0
        ' No data rows yet (none at all, or only the entry row): build every block from the
        ' flagged files.
        If FileToBeScaledTable.RowCount = 0 OrElse FileToBeScaledTable.Rows(0).IsNewRow = True Then
            ' FileID holds the number of input species here, which is the block size.
            FileID = SpeciesToBeProcessedTable.RowCount - 1
            For FileIdentifier = 0 To PostUtilParamCopy.CalpuffFilesName.Length - 1
                If PostUtilParamCopy.CalpuffFilesToBeScaledList(FileIdentifier) Then 'Then: there is at least one species in at least one Calpuff file to be scaled.
                    For SpeciesID = 0 To FileID - 1
                        ' Row position = block number * block size + species: with 2 species, the
                        ' second flagged file fills rows 2 and 3.
                        FileToBeScaledTable.Rows.Insert(NumCurrentSpeciesToBeScaled * FileID + SpeciesID, 1)
                        FileToBeScaledTable(0, NumCurrentSpeciesToBeScaled * FileID + SpeciesID).Value = PostUtilParamCopy.CalpuffFilesName(FileIdentifier)
                        FileToBeScaledTable(1, NumCurrentSpeciesToBeScaled * FileID + SpeciesID).Value = SpeciesToBeProcessedTable(0, SpeciesID).Value.ToString
                        ' New rows start with A = 1 and B = 0.
                        FileToBeScaledTable(2, NumCurrentSpeciesToBeScaled * FileID + SpeciesID).Value = 1.0
                        FileToBeScaledTable(3, NumCurrentSpeciesToBeScaled * FileID + SpeciesID).Value = 0.0
                    Next SpeciesID
                    NumCurrentSpeciesToBeScaled += 1
                End If
            Next FileIdentifier
        Else 'There is at least one row. We need to see if we need to remove or add some rows to the table.
            ' SpeciesID has not been assigned yet and is 0, so this reads the first row's file
            ' name and then collects the species of the first block.
            CurrentFileName = FileToBeScaledTable(0, SpeciesID).Value
            While SpeciesID < FileToBeScaledTable.RowCount AndAlso FileToBeScaledTable(0, SpeciesID).Value = CurrentFileName
                ReDim Preserve CurrentFileInputSpecies(SpeciesID)
                CurrentFileInputSpecies(SpeciesID) = FileToBeScaledTable(1, SpeciesID).Value
                CurrentFileName = FileToBeScaledTable(0, SpeciesID).Value
                SpeciesID = SpeciesID + 1
            End While 'We have counted how many rows have this file, and stored the input species in the array CurrentFileInputSpecies

            'Now we have to see what Input Species are not used anymore. We store them in the array SpeciesFile2BeScaled
            FileID = 0
            ' Species of the first block that the lookup no longer finds among the input species
            ' are queued for removal.
            For SpeciesID = 0 To CurrentFileInputSpecies.Length - 1
                If SpeciesToBeProcessedTable.IsDuplicate(CurrentFileInputSpecies(SpeciesID), SpeciesToBeProcessedTable) < 0 Then 'Then, the species is no longer an input species
                    ReDim Preserve SpeciesFile2BeScaled(FileID)
                    SpeciesFile2BeScaled(FileID) = CurrentFileInputSpecies(SpeciesID)
                    FileID += 1
                End If
            Next SpeciesID

            'Now we have to see what Input Species are new. We store them in the array InputSpeciesToBeScaled
            FileID = 0
            ' The loop also visits the last row; its value is Nothing when it is the entry row,
            ' and the Nothing check below excludes it.
            For SpeciesID = 0 To SpeciesToBeProcessedTable.RowCount - 1
                SpeciesID2 = 0
                ' Linear search; it stops at a match or at the last element of the block list.
                While SpeciesToBeProcessedTable(0, SpeciesID).Value <> CurrentFileInputSpecies(SpeciesID2) And SpeciesID2 < CurrentFileInputSpecies.Length - 1
                    SpeciesID2 += 1
                End While
                ' A species counts as new only when the search reached the last element and that
                ' element still differs.
                If Not IsNothing(SpeciesToBeProcessedTable(0, SpeciesID).Value) And (SpeciesID2 = CurrentFileInputSpecies.Length - 1) And (SpeciesToBeProcessedTable(0, SpeciesID).Value <> CurrentFileInputSpecies(SpeciesID2)) Then
                    ReDim Preserve InputSpeciesToBeScaled(FileID)
                    InputSpeciesToBeScaled(FileID) = SpeciesToBeProcessedTable(0, SpeciesID).Value
                    FileID += 1
                End If
            Next SpeciesID

            ' Same count on both sides: only names are rewritten, cyclically per block, keeping
            ' existing factors. With 2 species, row 3 takes species index 1.
            If CurrentFileInputSpecies.Length = SpeciesToBeProcessedTable.RowCount - 1 Then
                SpeciesID = 0
                For SpeciesID = 0 To FileToBeScaledTable.RowCount - 1
                    FileToBeScaledTable(1, SpeciesID).Value = SpeciesToBeProcessedTable(0, SpeciesID Mod (SpeciesToBeProcessedTable.RowCount - 1)).Value
                Next SpeciesID
            Else 'Update the table by adding the new species to be scaled and deleting the species that have to be removed.
                If Not IsNothing(InputSpeciesToBeScaled(0)) Then 'Then: there are new species added
                    CurrentFileName = FileToBeScaledTable(0, 0).Value
                    SpeciesID = 0
                    While SpeciesID < FileToBeScaledTable.RowCount AndAlso FileToBeScaledTable.Rows(SpeciesID).IsNewRow = False
                        SpeciesID2 = 0
                        ' A file name change marks the start of the next block, so the new species
                        ' are inserted just before it and take the previous block's file name.
                        If FileToBeScaledTable(0, SpeciesID).Value <> CurrentFileName Then
                            CurrentFileName = FileToBeScaledTable(0, SpeciesID).Value
                            FileToBeScaledTable.Rows.Insert(SpeciesID, InputSpeciesToBeScaled.Length)
                            For SpeciesID2 = 0 To InputSpeciesToBeScaled.Length - 1
                                FileToBeScaledTable(0, SpeciesID + SpeciesID2).Value = FileToBeScaledTable(0, SpeciesID - 1).Value
                                FileToBeScaledTable(1, SpeciesID + SpeciesID2).Value = InputSpeciesToBeScaled(SpeciesID2)
                                FileToBeScaledTable(2, SpeciesID + SpeciesID2).Value = 1.0
                                FileToBeScaledTable(3, SpeciesID + SpeciesID2).Value = 0.0
                            Next SpeciesID2
                            ' After the For loop SpeciesID2 equals the number inserted; with the
                            ' -1 here and +1 below, SpeciesID moves past the inserted rows onto
                            ' the first row of the new block.
                            SpeciesID2 -= 1
                        End If 'FileToBeScaledTable(0, SpeciesID)<> CurrentFileName
                        SpeciesID += SpeciesID2 + 1
                    End While 'SpeciesID
                    'This block adds the new species to the last file block of the table.
                    FileToBeScaledTable.Rows.Insert(SpeciesID, InputSpeciesToBeScaled.Length)
                    ' The last block has no following file name to detect, so its new rows are
                    ' appended after the loop using the file name of the row just before them.
                    For SpeciesID2 = 0 To InputSpeciesToBeScaled.Length - 1
                        FileToBeScaledTable(0, SpeciesID + SpeciesID2).Value = FileToBeScaledTable(0, SpeciesID - 1).Value
                        FileToBeScaledTable(1, SpeciesID + SpeciesID2).Value = InputSpeciesToBeScaled(SpeciesID2)
                        FileToBeScaledTable(2, SpeciesID + SpeciesID2).Value = 1.0
                        FileToBeScaledTable(3, SpeciesID + SpeciesID2).Value = 0.0
                    Next SpeciesID2
                    'End Block

                End If 'Not IsNothing(InputSpeciesToBeScaled(0))
                ' Removes every row whose species is in the removal list, across all blocks.
                If Not IsNothing(SpeciesFile2BeScaled(0)) Then 'Then: some species must be removed
                    SpeciesID = 0
                    While SpeciesID < FileToBeScaledTable.RowCount
                        Check = 0
                        For SpeciesID2 = 0 To SpeciesFile2BeScaled.Length - 1
                            If FileToBeScaledTable(1, SpeciesID).Value = SpeciesFile2BeScaled(SpeciesID2) Then
                                FileToBeScaledTable.Rows.Remove(FileToBeScaledTable.Rows(SpeciesID))
                                Check = 1
                            End If
                        Next SpeciesID2
                        ' After a removal the next row has moved into this index, so the counter
                        ' is not advanced.
                        If Not (Check) Then SpeciesID += 1 'If we had to erase a row, don't increase the counter
                    End While 'SpeciesID<FileToBeScaledTable.RowCount
                End If 'Not IsNothing(SpeciesFile2BeScaled(0))
            End If 'There are not as many input species as species per file to be scaled
        End If

        'Reset the table by stating that no new rows can be added since otherwise it could blow up everything
        FileToBeScaledTable.UpdateHeaderRowsIndex()
        ' With no entry row, later loops over this table must not skip a final row, which is why
        ' ParametersCorrect picks its bound from this flag.
        FileToBeScaledTable.AllowUserToAddRows = False

    End Sub

#End Region


#Region "Table Action"

    ''' <summary>
    ''' Any edit to an input species may change the factor columns and scaling rows, so the buttons
    ''' that rebuild them are re-enabled.
    ''' </summary>
    Private Sub SpeciesToBeProcessedTable_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SpeciesToBeProcessedTable.CellValidated 'Carries on the actions required after a change in any cell has been detected.

        CopyToSpeciesToBeComputedTableButton.Enabled = True

        ' The scaling button is only enabled when at least one file is flagged for scaling.
        If PostUtilParamCopy.CalpuffFilesToBeScaled > 0 Then CopyToFileToBeScaledTableButon.Enabled = True

    End Sub

#End Region

End Class
