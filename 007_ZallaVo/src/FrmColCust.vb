Option Strict Off
Option Explicit On
' Column customization: the column and operator pickers that colCustmization fills.
Public Class FrmColCust
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbocol As System.Windows.Forms.ComboBox
    Friend WithEvents cbooparator As System.Windows.Forms.ComboBox

    Public Sub New()
        MyBase.New()
        Me.cbocol = New System.Windows.Forms.ComboBox
        Me.cbooparator = New System.Windows.Forms.ComboBox
        ' The gap is computed once here from cbocol's default bottom edge, so resizing or moving
        ' cbocol later leaves this box where it is.
        Me.cbooparator.Top = Me.cbocol.Bottom + 8
        Me.Controls.Add(Me.cbocol)
        Me.Controls.Add(Me.cbooparator)
        Me.Text = "Column Customization"
    End Sub
End Class
