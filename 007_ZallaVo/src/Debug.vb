''' <summary>
''' Compile-time settings: debug switch, MDI color code, company alias, entry date format and
''' package expiry.
''' </summary>
Module Debug
    Public Const ModeDebug As Boolean = False 'False when exe is delivered

    Public Const C_MDIColor As Integer = 3
    Public Const C_AliasCompany As String = "Company"
    Public Const C_EntryDateFormat As String = "DD/MM/YYYY"
    Public Const Dt_PackageExpiry As Date = #12/31/2010#

End Module
