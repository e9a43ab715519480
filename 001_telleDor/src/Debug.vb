''' <summary>
''' Fixed settings: the debug switch is off, and the module also holds an MDI colour code, the
''' company alias label and the expected entry date format.
''' </summary>
Module Debug
    Public Const ModeDebug As Boolean = False
    Public Const C_MDIColor As Integer = 3
    Public Const C_AliasCompany As String = "Company" 'Company
    Public Const C_EntryDateFormat As String = "DD/MM/YYYY" 'Other format Regional Setting.
    Public Const Dt_PackageExpiry As Date = #12/31/2010#
End Module
