''' <summary>
''' Help > Plotter Help: what the plotter does and how its controls are used.
''' </summary>
Public Class frmHelp

    ''' <summary>
    ''' Fills the help box once, when the form loads; the text is fixed and does not depend on which
    ''' files the plotter has open.
    ''' </summary>
    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paragraphs are split with two vbCrLf pairs, because a multiline TextBox needs a carriage
        ' return and line feed to break a line and show a blank one.
        txtHelp.Text = "The plotter draws the time series held in two ALVATRO files (*.alvatro)." & vbCrLf & vbCrLf & _
            "Files: Browse chooses file 1 or file 2. Each file's variables fill its list, and the plot is drawn again. " & _
            "At start the plotter reads sample1.alvatro and sample2.alvatro from its own folder." & vbCrLf & vbCrLf & _
            "Time Series: the variable chosen in Y1 (from file 1) is drawn on the left axis and the variable chosen in Y2 " & _
            "(from file 2) on the right axis, against date-time in file 1's time zone." & vbCrLf & vbCrLf & _
            "Scatter: the variable chosen in X (from file 1) against the variable chosen in Y (from file 2), record by " & _
            "record, over the records that both files hold." & vbCrLf & vbCrLf & _
            "Values equal to a variable's missing value are left out of the plot." & vbCrLf & vbCrLf & _
            "Zoom: drag a box over the plot. Choosing another Y1 variable in a time series keeps the zoomed time range; " & _
            "choosing another file, plot type or Y2 variable shows the whole period again."
        ' Moves the caret to the first character, so the text is shown from its top.
        txtHelp.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' Closes the form the same way as the window's own close box.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
