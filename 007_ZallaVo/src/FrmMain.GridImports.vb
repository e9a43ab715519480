#Region " Imports "

Imports System
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Scrolling

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Imports Microsoft.VisualBasic



#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

End Class
