' Main form's designer half: declares a menu strip whose File menu holds Open, Save, Save As and
' Exit items, releases designer components on disposal, and keeps grid settings plus the current
' Cmn file name.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExitFile As System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal (disposing True), not from
        ' finalization; the base call still runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' Both fields start as Nothing until assigned, so readers must handle Nothing.
    ''' </summary>
    Private Grid As GridSettings
    Private CurrentCmnFile As String

End Class
