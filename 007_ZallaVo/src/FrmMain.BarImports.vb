Imports System
Imports System.Drawing
Imports System.Windows.Forms


Imports DevExpress
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
#End Region

End Class
