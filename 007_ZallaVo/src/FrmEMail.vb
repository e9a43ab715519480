Option Strict Off
Option Explicit On
' The mail form opened after a report is exported to goSvr.SendMailFile.
Public Class FrmEMail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "E-Mail"
    End Sub
End Class
