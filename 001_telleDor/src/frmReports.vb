' Declares the designer-generated half of a Windows Forms report screen. It holds the controls for
' editing report comments (order, active flag, apply), MIS summary queries and query parameters
' (name, type, owning query), plus printing and file-open components. Because the controls are
' declared WithEvents, handler methods in the other part of this partial class can attach to them
' with Handles clauses.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports System.io
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnRptCommApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents spCommOrder As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ChkIsCommentActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents miMISSummary As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents cboMISQueryID As System.Windows.Forms.ComboBox
    Friend WithEvents btnMISSummaryApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkIsActiveMISQuery As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtCap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents miParameter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtParaName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents chkIsParaActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cboParaQueryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboParaType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents btnParaApply As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' The printing system and its component link work as a pair: the link wraps a printable
    ''' control so the printing system can preview or print it.
    ''' </summary>
    Friend WithEvents PrintingSystem1 As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents PrintableComponentLink1 As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents colRptCommID As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' At class level, Dim declares a private field.
    ''' </summary>
    Dim dlg As DevExpress.Utils.WaitDialogForm
    Private CurrentDataRow As DataRow
    Private chklbox As DevExpress.XtraEditors.CheckedListBoxControl
    Private dsGroup As DataSet
    Private sStr As String
    ''' <summary>
    ''' This field is Public, unlike the others, so it is visible even outside this assembly.
    ''' </summary>
    Public tboQueryStore As String
End Class
