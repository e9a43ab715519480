Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports System.io
Imports System.text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
#Region "Namespace ZallaVo"

Partial Public Class FrmMain : Inherits System.Windows.Forms.Form

End Class
#End Region
