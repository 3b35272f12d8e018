Imports System.IO
Imports System.Reflection
Imports System.Linq

''' <summary>
''' Drives a program's form as a user would: clicks its own controls and answers the dialogs its
''' handlers open (message boxes, About, file and folder dialogs) from a queue, on a timer that
''' ticks inside the dialog's modal loop.
''' </summary>
Public Class Driver
    Implements IDisposable

    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    ' A button caption ("Yes", "No", "OK", "Cancel") or name for a message box or form, a path for a file
    ' or folder dialog ("a|b" for several files), or a function of the form shown that fills it
    ' and gives the caption of the button to press (Nothing when it closed the form itself).
    Private ReadOnly Answers As New Queue(Of Object)
    Private ReadOnly Ticker As New Timer With {.Interval = 50}
    ''' <summary>The dialog found on top at the last tick, not yet answered.</summary>
    Private OnTop As Form
    Public Form As Form
    Private ReadOnly Make As Func(Of Driver, Form)
    ''' <summary>The text of every dialog answered, in order; "UNEXPECTED: ..." when none was queued.</summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>A working folder of its own (lower case: the programs lower-case their paths).</summary>
    Public ReadOnly Dir As String

    ''' <summary>
    ''' Writes CALPRO.CFG beside the programs (WorkDir and the app's processor files in Dir; the
    ''' editor is edit.sh in Dir, which writes the file it is given to edited.txt), then makes and
    ''' shows the form. GRID_PATHNAME names the given grid file in Dir.
    ''' </summary>
    Public Sub New(ByVal app As String, ByVal make As Func(Of Driver, Form), Optional ByVal grid As String = Nothing)
        Dir = Path.Combine(Path.GetTempPath(), "suite" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Dir)
        ' Mono's file dialogs start on the desktop folder when no initial folder is given.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        File.WriteAllText(InDir(app.ToLower & ".exe"), "")
        File.WriteAllText(InDir("params.txt"), "")
        File.WriteAllText(InDir("edit.sh"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & InDir("edited.txt") & vbLf)
        Process.Start("chmod", "+x " & InDir("edit.sh")).WaitForExit()
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALPRO.CFG"), _
            "WorkDir = " & Dir & vbCrLf & "Editor = edit, " & InDir("edit.sh") & vbCrLf & "GRID_PATHNAME = " & If(grid Is Nothing, "", InDir(grid)) & vbCrLf & _
            app & "_EXE = " & InDir(app.ToLower & ".exe") & vbCrLf & app & "_PARAM = " & InDir("params.txt") & vbCrLf)
        AddHandler Ticker.Tick, AddressOf AnswerDialog
        Me.Make = make
        Restart()
    End Sub

    ''' <summary>Makes and shows a new form (the one before is closed without its save prompt), as a new start of the program.</summary>
    Public Sub Restart()
        If Form IsNot Nothing Then Form.Dispose()
        Form = Make(Me)
        Form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Waits (up to 10 s) for a file that another process writes.</summary>
    Public Shared Sub WaitFor(ByVal file As String)
        Dim until As Date = Now.AddSeconds(10)
        While Not IO.File.Exists(file) AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms), the one its start and its other forms use.</summary>
    Public Shared Function DefaultForm(ByVal formType As Type) As Form
        Dim forms As Object = formType.Assembly.GetType(formType.Namespace & ".My.MyProject") _
            .GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing, Nothing)
        Return CType(forms.GetType().GetProperty(formType.Name, Flags).GetValue(forms, Nothing), Form)
    End Function

    ''' <summary>The dialog's control of that name (found among all its controls).</summary>
    Public Shared Function Find(Of T As Control)(ByVal dialog As Form, ByVal name As String) As T
        Return CType(dialog.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>A grid column's values as text, joined by commas: file names without their folder, in lower case.</summary>
    Public Shared Function Cells(ByVal table As DataGridView, ByVal col As Integer) As String
        Return String.Join(",", table.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) Path.GetFileName(CStr(r.Cells(col).Value)).ToLower))
    End Function

    ''' <summary>
    ''' An answer that reads the named controls of the dialog (Checked for a check box or radio
    ''' button, Cells of column 0 for a grid, else the text) and presses the button.
    ''' </summary>
    Public Shared Function Read(ByVal into As List(Of String), ByVal button As String, ByVal ParamArray names() As String) As Func(Of Form, String)
        Return Function(f)
                   For Each c As Control In names.Select(Function(n) f.Controls.Find(n, True).Single())
                       into.Add(If(TypeOf c Is CheckBox, CStr(CType(c, CheckBox).Checked), If(TypeOf c Is RadioButton, CStr(CType(c, RadioButton).Checked), _
                                If(TypeOf c Is DataGridView, Cells(CType(c, DataGridView), 0), c.Text))))
                   Next
                   Return button
               End Function
    End Function

    Public Function InDir(ByVal name As String) As String
        Return Path.Combine(Dir, name)
    End Function

    ''' <summary>The form's control (or menu item, or field) of that name.</summary>
    Public Function Ctl(Of T)(ByVal name As String) As T
        Dim p As PropertyInfo = Form.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(Form, Nothing), T)
        Return CType(Form.GetType().GetField(name, Flags).GetValue(Form), T)
    End Function

    Public Function Text(ByVal name As String) As String
        Return Ctl(Of Control)(name).Text
    End Function

    Public Sub SetText(ByVal name As String, ByVal value As String)
        Ctl(Of Control)(name).Text = value
    End Sub

    ''' <summary>Clicks a button or menu item, answering the dialogs it opens with the answers given.</summary>
    Public Sub Click(ByVal name As String, ByVal ParamArray answers() As Object)
        Dim item As Object = Ctl(Of Object)(name)
        Act(Sub()
                If TypeOf item Is ToolStripItem Then
                    CType(item, ToolStripItem).PerformClick()
                Else
                    CType(item, Button).PerformClick()
                End If
            End Sub, answers)
    End Sub

    ''' <summary>Raises a control's LostFocus, as leaving it does.</summary>
    Public Sub LoseFocus(ByVal name As String)
        GetType(Control).GetMethod("OnLostFocus", Flags).Invoke(Ctl(Of Control)(name), {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks a Browse button, answering its dialog with the path, and checks that the box shows it.</summary>
    Public Sub Browse(ByVal button As String, ByVal box As String, ByVal answer As String)
        Click(button, answer)
        Assert.Equal(answer, Text(box))
    End Sub

    ''' <summary>View/Edit File: the file chosen in its dialog goes to the editor of CALPRO.CFG (edit.sh).</summary>
    Public Sub ViewsInTheEditor(ByVal menuItem As String)
        Click(menuItem, InDir("params.txt"))
        WaitFor(InDir("edited.txt"))
        Assert.Equal(InDir("params.txt"), File.ReadAllText(InDir("edited.txt")).Trim())
    End Sub

    ''' <summary>Runs with a working folder that cannot be made (under a file): the program says so. The folder is then set back to Dir.</summary>
    Public Sub RefusesAFolderThatCannotBeMade(ByVal runItem As String)
        SetText("CurrentDirectory", InDir("params.txt") & "\sub")
        Click(runItem, "Yes", "OK")
        Assert.Contains("Unable to create specified directory", Shown.Last())
        SetText("CurrentDirectory", Dir)
    End Sub

    ''' <summary>The batch file that Run wrote in Dir: it changes to Dir and calls the processor named in CALPRO.CFG.</summary>
    Public Function RunBatch(ByVal name As String, ByVal exe As String) As String
        Dim batch As String = File.ReadAllText(InDir(name))
        Assert.Contains("cd """ & Dir & "\""", batch)
        Assert.Contains("""" & InDir(exe) & """", batch)
        Return batch
    End Function

    ''' <summary>Runs an action, answering the dialogs it opens; fails when an answer is left unused.</summary>
    Public Sub Act(ByVal action As Action, ByVal ParamArray answers() As Object)
        For Each a As Object In answers
            Me.Answers.Enqueue(a)
        Next
        Ticker.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            Ticker.Stop()
        End Try
        Assert.Empty(Me.Answers)
        Assert.DoesNotContain(Shown, Function(s) s.StartsWith("UNEXPECTED"))
    End Sub

    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        ' Mono's timer never ticks again once a Tick handler throws (the test then hangs), so an
        ' exception here is recorded, and the test fails on it.
        Try
            Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
            ' A dialog is answered on the tick after the one that first finds it on top, once it
            ' has settled (Mono's file dialog fills its boxes after it shows).
            If dialog IsNot OnTop Then OnTop = dialog : Return
            OnTop = Nothing
            If dialog Is Nothing Then Return
            Dim owner As FieldInfo = dialog.GetType().GetField("owner", Flags)
            Dim answer As Object = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
            Dim acted As Boolean = TypeOf answer Is [Delegate]
            If acted Then answer = CType(answer, [Delegate]).DynamicInvoke(dialog)
            If owner IsNot Nothing AndAlso TypeOf owner.GetValue(dialog) Is CommonDialog Then
                Dim common As CommonDialog = owner.GetValue(dialog)
                Shown.Add(If(answer Is Nothing, "UNEXPECTED: ", "") & dialog.Text)
                If answer Is Nothing OrElse answer = "Cancel" Then
                    dialog.DialogResult = DialogResult.Cancel
                ElseIf TypeOf common Is FolderBrowserDialog Then
                    CType(common, FolderBrowserDialog).SelectedPath = answer
                    dialog.DialogResult = DialogResult.OK
                Else
                    Dim names() As String = CStr(answer).Split("|"c)
                    CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(common), ComboBox).Text = _
                        If(names.Length > 1, String.Join(" ", names.Select(Function(n) """" & n & """")), answer)
                    Later(dialog, CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(common), Button))
                End If
            Else
                Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", Flags)
                Dim said As String = If(message IsNot Nothing, CStr(message.GetValue(dialog)), dialog.Text & ": " & _
                    String.Join(" ", AllControls(dialog).OfType(Of Label).Select(Function(l) l.Text)))
                ' A function that closed the dialog itself gives back no caption.
                If acted AndAlso answer Is Nothing Then
                    Shown.Add(said)
                    Return
                End If
                Dim button As Button = AllControls(dialog).OfType(Of Button).FirstOrDefault(Function(b) b.Visible AndAlso (b.Text.Replace("&", "") = answer OrElse b.Name = answer))
                If button Is Nothing Then
                    Shown.Add("UNEXPECTED: " & said & " (answer: " & CStr(answer) & ")")
                    ' Disposed rather than closed: its closing handler could open another dialog.
                    dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.Dispose))
                Else
                    Shown.Add(said)
                    Later(dialog, button)
                End If
            End If
        Catch ex As Exception
            Shown.Add("UNEXPECTED: " & ex.ToString())
        End Try
    End Sub

    ''' <summary>Clicks after this tick returns, so that the timer can answer a dialog the click opens.</summary>
    Private Shared Sub Later(ByVal dialog As Form, ByVal button As Button)
        dialog.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function

    ''' <summary>Closes the form without its save prompt and removes the working folder.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
        Form.Dispose()
        Directory.Delete(Dir, True)
    End Sub
End Class
