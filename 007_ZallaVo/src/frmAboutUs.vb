Option Strict Off
Option Explicit On
' The About box of the Help menu: the program's name and version, from its assembly, and OK.
Public Class frmAboutUs
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Dim name As System.Reflection.AssemblyName = GetType(frmAboutUs).Assembly.GetName()
        Me.lblProduct = New System.Windows.Forms.Label
        Me.lblProduct.Text = name.Name & " " & name.Version.ToString()
        Me.lblProduct.SetBounds(12, 12, 216, 20)
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnOk.Text = "OK"
        ' Setting DialogResult on the button closes the box when it is shown modally, with no
        ' Click handler; AcceptButton below lets Enter do the same.
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.SetBounds(80, 44, 75, 23)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.btnOk)
        Me.AcceptButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(240, 80)
        Me.Text = "About"
    End Sub
End Class
