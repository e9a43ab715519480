Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports EL = ERP_Logic.Reports_Logic
Imports ErpGlobal.Book_Sched_Logic
Imports System.Data.Sql
Imports System.Diagnostics

Partial Public Class frmReports
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReports))
        '
        'cboBorderStyle
        '
        Me.cboBorderStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBorderStyle.Properties.Items.AddRange(New Object() {"No  Border ", "Simple ", "Flat ", "Hot  Flat", "Ultra Flat", "Style 3 D", "Office 2003", "Default "})
        CType(Me.cboBorderStyle.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboBorderStyle.Size = New System.Drawing.Size(124, 20)
        Me.cboBorderStyle.TabIndex = 10
        Me.cboBorderStyle.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(30, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "View Type"
        '
        'cboViewType
        '
        Me.cboViewType.EditValue = "Grid View"
        Me.cboViewType.Location = New System.Drawing.Point(109, 73)
        Me.cboViewType.Name = "cboViewType"
        Me.cboViewType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboViewType.Properties.Items.AddRange(New Object() {"Grid View", "Card View", "Banded View", "Advance Banded View"})
        CType(Me.cboViewType.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboViewType.Size = New System.Drawing.Size(124, 20)
        Me.cboViewType.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(30, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Parent Lvl. ID"
        '
        'txtParentLevelID
        '
        Me.txtParentLevelID.Location = New System.Drawing.Point(109, 49)
        Me.txtParentLevelID.Name = "txtParentLevelID"
        Me.txtParentLevelID.Size = New System.Drawing.Size(124, 20)
        Me.txtParentLevelID.TabIndex = 6
        '
        'txtLevelHead
        '
        Me.txtLevelHead.Location = New System.Drawing.Point(109, 26)
        Me.txtLevelHead.Name = "txtLevelHead"
        Me.txtLevelHead.Properties.MaxLength = 255
        Me.txtLevelHead.Size = New System.Drawing.Size(124, 20)
        Me.txtLevelHead.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(30, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Level Head"
        '
        'txtRptLevelID
        '
        Me.txtRptLevelID.Location = New System.Drawing.Point(109, 3)
        Me.txtRptLevelID.Name = "txtRptLevelID"
        Me.txtRptLevelID.Size = New System.Drawing.Size(124, 20)
        Me.txtRptLevelID.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(30, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Level ID"
        '
        'ParameterContainer
        '
        Me.ParameterContainer.Controls.Add(Me.btnParaApply)
        Me.ParameterContainer.Controls.Add(Me.chkIsParaActive)
        Me.ParameterContainer.Controls.Add(Me.Label56)
        Me.ParameterContainer.Controls.Add(Me.cboParaQueryID)
        Me.ParameterContainer.Controls.Add(Me.cboParaType)
        Me.ParameterContainer.Controls.Add(Me.Label55)
        Me.ParameterContainer.Controls.Add(Me.Label54)
        Me.ParameterContainer.Controls.Add(Me.txtParaName)
        Me.ParameterContainer.Name = "ParameterContainer"
        Me.ParameterContainer.Size = New System.Drawing.Size(261, 137)
        Me.ParameterContainer.TabIndex = 4
        '
        'btnParaApply
        '
        Me.btnParaApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnParaApply.Location = New System.Drawing.Point(0, 115)
        Me.btnParaApply.Name = "btnParaApply"
        Me.btnParaApply.Size = New System.Drawing.Size(261, 22)
        Me.btnParaApply.TabIndex = 30
        Me.btnParaApply.Text = "&Accept Changes"
        '
        'chkIsParaActive
        '
        Me.chkIsParaActive.Location = New System.Drawing.Point(106, 92)
        Me.chkIsParaActive.Name = "chkIsParaActive"
        Me.chkIsParaActive.Properties.Caption = "IsActive"
        Me.chkIsParaActive.Size = New System.Drawing.Size(88, 18)
        Me.chkIsParaActive.TabIndex = 6
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(10, 68)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(86, 13)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "Parameter Query"
        '
        'cboParaQueryID
        '
        Me.cboParaQueryID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboParaQueryID.FormattingEnabled = True
        Me.cboParaQueryID.Location = New System.Drawing.Point(106, 65)
        Me.cboParaQueryID.Name = "cboParaQueryID"
        Me.cboParaQueryID.Size = New System.Drawing.Size(119, 21)
        Me.cboParaQueryID.TabIndex = 4
        '
        'cboParaType
        '
        Me.cboParaType.Location = New System.Drawing.Point(106, 39)
        Me.cboParaType.Name = "cboParaType"
        Me.cboParaType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboParaType.Properties.Items.AddRange(New Object() {"String", "Date", "Number"})
        Me.cboParaType.Size = New System.Drawing.Size(119, 20)
        Me.cboParaType.TabIndex = 3
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(10, 42)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(82, 13)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "Parameter Type"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(10, 16)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(86, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Parameter Name"
        '
        'txtParaName
        '
        Me.txtParaName.Location = New System.Drawing.Point(106, 13)
        Me.txtParaName.Name = "txtParaName"
        Me.txtParaName.Size = New System.Drawing.Size(127, 20)
        Me.txtParaName.TabIndex = 0
        '
        'NavBarGroupControlContainer2
        '
        Me.NavBarGroupControlContainer2.Controls.Add(Me.btnRptCommApply)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.Label51)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.spCommOrder)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.ChkIsCommentActive)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.Label50)
        Me.NavBarGroupControlContainer2.Controls.Add(Me.txtRptComments)
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGroupControlContainer2.Size = New System.Drawing.Size(261, 166)
        Me.NavBarGroupControlContainer2.TabIndex = 5
        '
        'btnRptCommApply
        '
        Me.btnRptCommApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnRptCommApply.Location = New System.Drawing.Point(0, 144)
        Me.btnRptCommApply.Name = "btnRptCommApply"
        Me.btnRptCommApply.Size = New System.Drawing.Size(261, 22)
        Me.btnRptCommApply.TabIndex = 15
        Me.btnRptCommApply.Text = "&Accept Changes"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(20, 121)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(33, 13)
        Me.Label51.TabIndex = 4
        Me.Label51.Text = "Order"
        '
        'spCommOrder
        '
        Me.spCommOrder.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spCommOrder.Location = New System.Drawing.Point(73, 118)
        Me.spCommOrder.Name = "spCommOrder"
        Me.spCommOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spCommOrder.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.spCommOrder.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spCommOrder.Size = New System.Drawing.Size(114, 20)
        Me.spCommOrder.TabIndex = 3
        '
        'ChkIsCommentActive
        '
        Me.ChkIsCommentActive.Location = New System.Drawing.Point(71, 93)
        Me.ChkIsCommentActive.Name = "ChkIsCommentActive"
        Me.ChkIsCommentActive.Properties.Caption = "IsComment Active"
        Me.ChkIsCommentActive.Size = New System.Drawing.Size(116, 18)
        Me.ChkIsCommentActive.TabIndex = 2
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(10, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(56, 13)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Comments"
        '
        'txtRptComments
        '
        Me.txtRptComments.Location = New System.Drawing.Point(71, 17)
        Me.txtRptComments.Multiline = True
        Me.txtRptComments.Name = "txtRptComments"
        Me.txtRptComments.Size = New System.Drawing.Size(183, 70)
        Me.txtRptComments.TabIndex = 0
        '
        'NavBarGroupControlContainer3
        '
        Me.NavBarGroupControlContainer3.Controls.Add(Me.chkIsActiveMISQuery)
        Me.NavBarGroupControlContainer3.Controls.Add(Me.txtCap)
        Me.NavBarGroupControlContainer3.Controls.Add(Me.Label53)
        Me.NavBarGroupControlContainer3.Controls.Add(Me.Label52)
        Me.NavBarGroupControlContainer3.Controls.Add(Me.cboMISQueryID)
        Me.NavBarGroupControlContainer3.Controls.Add(Me.btnMISSummaryApply)
        Me.NavBarGroupControlContainer3.Name = "NavBarGroupControlContainer3"
        Me.NavBarGroupControlContainer3.Size = New System.Drawing.Size(261, 107)
        Me.NavBarGroupControlContainer3.TabIndex = 6
        '
        'chkIsActiveMISQuery
        '
        Me.chkIsActiveMISQuery.Location = New System.Drawing.Point(86, 62)
        Me.chkIsActiveMISQuery.Name = "chkIsActiveMISQuery"
        Me.chkIsActiveMISQuery.Properties.Caption = "IsActive"
        Me.chkIsActiveMISQuery.Size = New System.Drawing.Size(88, 18)
        Me.chkIsActiveMISQuery.TabIndex = 21
        '
        'txtCap
        '
        Me.txtCap.Location = New System.Drawing.Point(86, 36)
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Size = New System.Drawing.Size(120, 20)
        Me.txtCap.TabIndex = 20
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(10, 40)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(43, 13)
        Me.Label53.TabIndex = 19
        Me.Label53.Text = "Caption"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(10, 11)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(57, 13)
        Me.Label52.TabIndex = 18
        Me.Label52.Text = "MIS Query"
        '
        'cboMISQueryID
        '
        Me.cboMISQueryID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMISQueryID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMISQueryID.FormattingEnabled = True
        Me.cboMISQueryID.Location = New System.Drawing.Point(85, 8)
        Me.cboMISQueryID.Name = "cboMISQueryID"
        Me.cboMISQueryID.Size = New System.Drawing.Size(138, 21)
        Me.cboMISQueryID.TabIndex = 17
        '
        'btnMISSummaryApply
        '
        Me.btnMISSummaryApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnMISSummaryApply.Location = New System.Drawing.Point(0, 85)
        Me.btnMISSummaryApply.Name = "btnMISSummaryApply"
        Me.btnMISSummaryApply.Size = New System.Drawing.Size(261, 22)
        Me.btnMISSummaryApply.TabIndex = 16
        Me.btnMISSummaryApply.Text = "&Accept Changes"
        '
        'GroupLevel
        '
        Me.GroupLevel.Caption = "Level Details"
        Me.GroupLevel.ControlContainer = Me.LevelContainer
        Me.GroupLevel.Expanded = True
        Me.GroupLevel.GroupClientHeight = 310
        Me.GroupLevel.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupLevel.Name = "GroupLevel"
        '
        'GroupBand
        '
        Me.GroupBand.Caption = "Band Details"
        Me.GroupBand.ControlContainer = Me.BandContainer
        Me.GroupBand.GroupClientHeight = 211
        Me.GroupBand.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupBand.Name = "GroupBand"
        '
        'GroupColumn
        '
        Me.GroupColumn.Caption = "Column Details"
        Me.GroupColumn.ControlContainer = Me.ColumnContainer
        Me.GroupColumn.GroupClientHeight = 527
        Me.GroupColumn.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupColumn.Name = "GroupColumn"
        '
        'GroupParameters
        '
        Me.GroupParameters.Caption = "Parameter Details"
        Me.GroupParameters.ControlContainer = Me.ParameterContainer
        Me.GroupParameters.GroupClientHeight = 142
        Me.GroupParameters.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupParameters.Name = "GroupParameters"
        '
        'GroupComment
        '
        Me.GroupComment.Caption = "Report Comments"
        Me.GroupComment.ControlContainer = Me.NavBarGroupControlContainer2
        Me.GroupComment.GroupClientHeight = 171
        Me.GroupComment.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupComment.Name = "GroupComment"
        '
        'GroupSummary
        '
        Me.GroupSummary.Caption = "Summary Details"
        Me.GroupSummary.ControlContainer = Me.NavBarGroupControlContainer3
        Me.GroupSummary.GroupClientHeight = 112
        Me.GroupSummary.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GroupSummary.Name = "GroupSummary"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "band.gif")
        Me.ImageList1.Images.SetKeyName(11, "column.gif")
        Me.ImageList1.Images.SetKeyName(12, "report-ad.gif")
        Me.ImageList1.Images.SetKeyName(13, "comments.gif")
        Me.ImageList1.Images.SetKeyName(14, "level.gif")
        Me.ImageList1.Images.SetKeyName(15, "Mis-summary.gif")
        Me.ImageList1.Images.SetKeyName(16, "parameters.gif")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 2
        Me.BarButtonItem2.ImageIndex = 0
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GridControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(756, 718)
        Me.PanelControl1.TabIndex = 5
        Me.PanelControl1.Text = "PanelControl1"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Money Twins"
        '
        'PrintingSystem1
        '
        Me.PrintingSystem1.Links.AddRange(New Object() {Me.PrintableComponentLink1})
        '
        'PrintableComponentLink1
        '
        Me.PrintableComponentLink1.Component = Me.GridControl1
        Me.PrintableComponentLink1.PrintingSystem = Me.PrintingSystem1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1026, 744)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.SettingPanels)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmReports"
        Me.Text = "Report Writer"
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RptMainBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingPanels.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl1.ResumeLayout(False)
        Me.ReportContainer.ResumeLayout(False)
        Me.ReportContainer.PerformLayout()
        CType(Me.cboRptType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPublic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExcelChk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDateRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptHead.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BandContainer.ResumeLayout(False)
        Me.BandContainer.PerformLayout()
        CType(Me.chkAutoFillDn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBndOwnCols.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBndVisible.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBndFixed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBndMinWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHeaderStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBndOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptBandNm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptBandCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptBandID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColumnContainer.ResumeLayout(False)
        Me.ColumnContainer.PerformLayout()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPivot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutofillDn1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBestFit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkColVisible.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboGroupInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVariationType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSummaryType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSummaryCat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPivotArea.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboColFixed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGroupIndex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBandRowId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSortOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboShowBtnMod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowCount1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHeaderStyle1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisplayFmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboColumnType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFieldName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptColId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptBandIDc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LevelContainer.ResumeLayout(False)
        Me.LevelContainer.PerformLayout()
        CType(Me.NavBarControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl2.ResumeLayout(False)
        CType(Me.chkIsTopRows.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDetailTab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTopRows.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTopColID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCardCaptionFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChildKeys.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParentKeys.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBorderStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboViewType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParentLevelID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevelHead.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRptLevelID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterContainer.ResumeLayout(False)
        Me.ParameterContainer.PerformLayout()
        CType(Me.chkIsParaActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboParaType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParaName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        Me.NavBarGroupControlContainer2.PerformLayout()
        CType(Me.spCommOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkIsCommentActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer3.ResumeLayout(False)
        Me.NavBarGroupControlContainer3.PerformLayout()
        CType(Me.chkIsActiveMISQuery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
