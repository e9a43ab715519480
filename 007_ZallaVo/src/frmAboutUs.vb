Option Strict Off
Option Explicit On
' The About box of the Help menu.
Public Class frmAboutUs
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "About"
    End Sub
End Class
