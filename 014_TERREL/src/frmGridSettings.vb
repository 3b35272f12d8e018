<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGridSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container exists only when the designer adds non-visual components, so it
        ' can be Nothing here. Releasing it only when disposing is True keeps the finalizer path
        ' from touching managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs last so the form's own controls are released after the component
        ' list, and it runs on both the disposing and finalizer paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Reference to next Form to open after this one 
    Public NextFormCopy As frmInputDataFiles

    'Reference to previous Form 
    ' (needed if the user decides to cancel operations)
    Private PrevFormCopy As frmMain

    Public AppParamsInfoCopy As AppParamsInfo

    '****************************************************************************************************
    '                   LOCAL VARIABLES 
    '****************************************************************************************************
    Private Grid As GridSettings

End Class
