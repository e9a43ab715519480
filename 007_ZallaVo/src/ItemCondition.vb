Option Strict Off
Option Explicit On
' One entry of ConditionsEditor's list: a format condition of the grid view and its position there.
Public Class ItemCondition
    Private condition As DevExpress.XtraGrid.StyleFormatCondition

    Public Sub New(ByVal condition As DevExpress.XtraGrid.StyleFormatCondition)
        Me.condition = condition
    End Sub

    ' The text the editor's list shows for the entry.
    Public Overrides Function ToString() As String
        Return condition.Condition.ToString()
    End Function

    Public ReadOnly Property Index() As Integer
        Get
            Dim i As Integer
            Dim view As Object = condition.Column.View
            For i = 0 To view.FormatConditions.Count - 1
                If view.FormatConditions(i) Is condition Then Return i
            Next
            Return -1
        End Get
    End Property
End Class
