Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents NavBarGroup5 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents FormulaColumn As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer6 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboLevel As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboLevelStyleFormat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnRowFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkRowFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboLevelIntervalGrouping As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboDateField As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnIntervalGrouping As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboGroupinterval As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboLevelFormulaColumn As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnFormula As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtbtnFormula As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents tlbgrouppanel As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbindicator As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbsummaryfot As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbgrpsummary As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbheader As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbbands As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbvertical As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbhorizontal As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbautocol As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbmulticol As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbautopre As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbfullexp As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents tlbbestfit As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents mnuFullExpandLevel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents chkSummary As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents chkcomments As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents btnShowAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnClose1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarGroupControlContainer2 As NavBarGroupControlContainer
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit

End Class
