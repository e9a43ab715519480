' Holds a report form's working state (a dataset instance, view mode, current query strings and
' flags) and builds and disposes the form.
Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ds1 As ds = New ds
    Dim mViewMode As ViewMode = ViewMode.View

    Dim currQuery As String = ""
    Dim currTQuery As String = ""

    Dim loading As Boolean = True
    Dim LoadCo_ID As Boolean = False
    Dim ApplyStat As Boolean = True
    Dim ARght As Boolean = False
    Dim AdLevel As Boolean = False

    ''' <summary>
    ''' Builds the designer-defined controls before any other use of the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit dispose and only if it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base cleanup runs in both cases.
        MyBase.Dispose(disposing)
    End Sub
End Class
