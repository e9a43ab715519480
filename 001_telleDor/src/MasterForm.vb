''' <summary>
''' An empty class with no members; it only defines a type named MasterForm.
''' </summary>
Public Class MasterForm

End Class
