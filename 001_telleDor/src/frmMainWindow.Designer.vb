<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainWindow
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.mnuUserM = New DevExpress.XtraBars.BarSubItem
        Me.mnuParameterManager = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDomainManager = New DevExpress.XtraBars.BarButtonItem
        Me.mnuUserManager = New DevExpress.XtraBars.BarButtonItem
        Me.mnuServerManager = New DevExpress.XtraBars.BarButtonItem
        Me.mnuQueryManager = New DevExpress.XtraBars.BarButtonItem
        Me.btnReportWriter = New DevExpress.XtraBars.BarButtonItem
        Me.btnReportRights = New DevExpress.XtraBars.BarButtonItem
        Me.mnuImpExp = New DevExpress.XtraBars.BarSubItem
        Me.mnuExportRep = New DevExpress.XtraBars.BarButtonItem
        Me.mnuImportRep = New DevExpress.XtraBars.BarButtonItem
        Me.mnuActivation = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblUserName = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblActiveDomain = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuUserM, Me.mnuParameterManager, Me.mnuDomainManager, Me.mnuUserManager, Me.mnuServerManager, Me.mnuQueryManager, Me.btnReportWriter, Me.btnReportRights, Me.mnuImpExp, Me.mnuExportRep, Me.mnuImportRep, Me.mnuActivation})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Main Menu"
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUserM)})
        Me.Bar1.Text = "Main Menu"
        '
        'mnuUserM
        '
        Me.mnuUserM.Caption = "Manage"
        Me.mnuUserM.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuParameterManager), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDomainManager), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUserManager), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuServerManager), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuQueryManager), New DevExpress.XtraBars.LinkPersistInfo(Me.btnReportWriter), New DevExpress.XtraBars.LinkPersistInfo(Me.btnReportRights), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImpExp), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuActivation)})
        Me.mnuUserM.Name = "mnuUserM"
        '
        'mnuParameterManager
        '
        Me.mnuParameterManager.Caption = "Parameter Manager"
        Me.mnuParameterManager.Name = "mnuParameterManager"
        '
        'mnuDomainManager
        '
        Me.mnuDomainManager.Caption = "Domain Manager"
        Me.mnuDomainManager.Name = "mnuDomainManager"
        '
        'mnuUserManager
        '
        Me.mnuUserManager.Caption = "User Manager"
        Me.mnuUserManager.Name = "mnuUserManager"
        '
        'mnuServerManager
        '
        Me.mnuServerManager.Caption = "Server Manager"
        Me.mnuServerManager.Name = "mnuServerManager"
        '
        'mnuQueryManager
        '
        Me.mnuQueryManager.Caption = "Query Manager"
        Me.mnuQueryManager.Name = "mnuQueryManager"
        '
        'btnReportWriter
        '
        Me.btnReportWriter.Caption = "Report Writer"
        Me.btnReportWriter.Name = "btnReportWriter"
        '
        'btnReportRights
        '
        Me.btnReportRights.Caption = "Report Rights"
        Me.btnReportRights.Name = "btnReportRights"
        '
        'mnuImpExp
        '
        Me.mnuImpExp.Caption = "Import/Export"
        Me.mnuImpExp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuExportRep), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuImportRep)})
        Me.mnuImpExp.Name = "mnuImpExp"
        Me.mnuExportRep.Caption = "Export Reports"
        Me.mnuExportRep.Name = "mnuExportRep"
        Me.mnuImportRep.Caption = "Import Reports"
        Me.mnuImportRep.Name = "mnuImportRep"
        '
        'mnuActivation
        '
        Me.mnuActivation.Caption = "Activation"
        Me.mnuActivation.Name = "mnuActivation"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Manager = Me.BarManager1
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Manager = Me.BarManager1
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Manager = Me.BarManager1
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Manager = Me.BarManager1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblUserName, Me.lblActiveDomain})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'lblUserName
        '
        Me.lblUserName.Name = "lblUserName"
        '
        'lblActiveDomain
        '
        Me.lblActiveDomain.Name = "lblActiveDomain"
        '
        'frmMainWindow
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IsMdiContainer = True
        Me.Name = "frmMainWindow"
        Me.Text = "TELLEDOR"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents mnuUserM As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuParameterManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDomainManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUserManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuServerManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuQueryManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnReportWriter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnReportRights As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpExp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuExportRep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImportRep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuActivation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblUserName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblActiveDomain As System.Windows.Forms.ToolStripStatusLabel
End Class
