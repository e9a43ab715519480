Partial Class frmReports
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.ColumnContainer.Controls.Add(Me.Label37)
        Me.ColumnContainer.Controls.Add(Me.txtMinWidth)
        Me.ColumnContainer.Controls.Add(Me.cboHeaderStyle1)
        Me.ColumnContainer.Controls.Add(Me.Label34)
        Me.ColumnContainer.Controls.Add(Me.txtDisplayFmt)
        Me.ColumnContainer.Controls.Add(Me.Label33)
        Me.ColumnContainer.Controls.Add(Me.Label32)
        Me.ColumnContainer.Controls.Add(Me.cboColumnType)
        Me.ColumnContainer.Controls.Add(Me.Label31)
        Me.ColumnContainer.Controls.Add(Me.txtFieldName)
        Me.ColumnContainer.Controls.Add(Me.Label30)
        Me.ColumnContainer.Controls.Add(Me.txtColCaption)
        Me.ColumnContainer.Controls.Add(Me.Label29)
        Me.ColumnContainer.Controls.Add(Me.txtColOrder)
        Me.ColumnContainer.Controls.Add(Me.Label28)
        Me.ColumnContainer.Controls.Add(Me.txtRptColId)
        Me.ColumnContainer.Controls.Add(Me.Label27)
        Me.ColumnContainer.Controls.Add(Me.txtRptBandIDc)
        Me.ColumnContainer.Name = "ColumnContainer"
        Me.ColumnContainer.Size = New System.Drawing.Size(261, 522)
        Me.ColumnContainer.TabIndex = 3
        '
        'btnSetConditions
        '
        Me.btnSetConditions.Location = New System.Drawing.Point(98, 453)
        Me.btnSetConditions.Name = "btnSetConditions"
        Me.btnSetConditions.Size = New System.Drawing.Size(137, 22)
        Me.btnSetConditions.TabIndex = 56
        Me.btnSetConditions.Text = "&Set Conditions"
        '
        'btnColApply
        '
        Me.btnColApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnColApply.Location = New System.Drawing.Point(0, 500)
        Me.btnColApply.Name = "btnColApply"
        Me.btnColApply.Size = New System.Drawing.Size(261, 22)
        Me.btnColApply.TabIndex = 55
        Me.btnColApply.Text = "&Accept Changes"
        '
        'chkIsDefault
        '
        Me.chkIsDefault.EditValue = True
        Me.chkIsDefault.Location = New System.Drawing.Point(171, 479)
        Me.chkIsDefault.Name = "chkIsDefault"
        Me.chkIsDefault.Properties.Caption = "Is Default"
        Me.chkIsDefault.Size = New System.Drawing.Size(72, 18)
        Me.chkIsDefault.TabIndex = 54
        '
        'chkIsPivot
        '
        Me.chkIsPivot.Location = New System.Drawing.Point(100, 479)
        Me.chkIsPivot.Name = "chkIsPivot"
        Me.chkIsPivot.Properties.Caption = "Is Pivot"
        Me.chkIsPivot.Size = New System.Drawing.Size(61, 18)
        Me.chkIsPivot.TabIndex = 53
        '
        'chkAutofillDn1
        '
        Me.chkAutofillDn1.Location = New System.Drawing.Point(13, 544)
        Me.chkAutofillDn1.Name = "chkAutofillDn1"
        Me.chkAutofillDn1.Properties.Caption = "Auto Fill Empty Space"
        Me.chkAutofillDn1.Size = New System.Drawing.Size(31, 18)
        Me.chkAutofillDn1.TabIndex = 52
        Me.chkAutofillDn1.Visible = False
        '
        'chkBestFit
        '
        Me.chkBestFit.Location = New System.Drawing.Point(13, 530)
        Me.chkBestFit.Name = "chkBestFit"
        Me.chkBestFit.Properties.Caption = "Best Fit"
        Me.chkBestFit.Size = New System.Drawing.Size(37, 18)
        Me.chkBestFit.TabIndex = 51
        Me.chkBestFit.Visible = False
        '
        'chkColVisible
        '
        Me.chkColVisible.Location = New System.Drawing.Point(30, 479)
        Me.chkColVisible.Name = "chkColVisible"
        Me.chkColVisible.Properties.Caption = "Visible"
        Me.chkColVisible.Size = New System.Drawing.Size(72, 18)
        Me.chkColVisible.TabIndex = 50
        '
        'cboGroupInterval
        '
        Me.cboGroupInterval.EditValue = "Default"
        Me.cboGroupInterval.Location = New System.Drawing.Point(150, 427)
        Me.cboGroupInterval.Name = "cboGroupInterval"
        Me.cboGroupInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboGroupInterval.Properties.Items.AddRange(New Object() {"Default", "Date", "DateDay", "DateDayOfWeek", "DateDayOfYear", "DateWeekOfMonth", "DateWeekOfYear", "DateMonth", "DateQuarter", "DateYear"})
        Me.cboGroupInterval.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboGroupInterval.Size = New System.Drawing.Size(85, 20)
        Me.cboGroupInterval.TabIndex = 49
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(50, 430)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(71, 13)
        Me.Label49.TabIndex = 48
        Me.Label49.Text = "GroupInterval"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(50, 405)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 13)
        Me.Label47.TabIndex = 47
        Me.Label47.Text = "VariationType"
        '
        'cboVariationType
        '
        Me.cboVariationType.EditValue = "None"
        Me.cboVariationType.Location = New System.Drawing.Point(157, 401)
        Me.cboVariationType.Name = "cboVariationType"
        Me.cboVariationType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboVariationType.Properties.Items.AddRange(New Object() {"None", "Absolute", "Percent"})
        Me.cboVariationType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboVariationType.Size = New System.Drawing.Size(78, 20)
        Me.cboVariationType.TabIndex = 46
        '
        'cboSummaryType
        '
        Me.cboSummaryType.Location = New System.Drawing.Point(150, 375)
        Me.cboSummaryType.Name = "cboSummaryType"
        Me.cboSummaryType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSummaryType.Properties.Items.AddRange(New Object() {"Count", "Sum", "Min", "Max", "Average", "StdDev", "StdDevp", "Var", "Varp", "Custom", "None"})
        Me.cboSummaryType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSummaryType.Size = New System.Drawing.Size(85, 20)
        Me.cboSummaryType.TabIndex = 45
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(50, 379)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(74, 13)
        Me.Label48.TabIndex = 44
        Me.Label48.Text = "SummaryType"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(50, 352)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(95, 13)
        Me.Label45.TabIndex = 43
        Me.Label45.Text = "Summary Category"
        '
        'cboSummaryCat
        '
        Me.cboSummaryCat.EditValue = "None"
        Me.cboSummaryCat.Location = New System.Drawing.Point(150, 349)
        Me.cboSummaryCat.Name = "cboSummaryCat"
        Me.cboSummaryCat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSummaryCat.Properties.Items.AddRange(New Object() {"None", "Single", "Multipal"})
        Me.cboSummaryCat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSummaryCat.Size = New System.Drawing.Size(83, 20)
        Me.cboSummaryCat.TabIndex = 42
        '
        'cboPivotArea
        '
        Me.cboPivotArea.EditValue = "None"
        Me.cboPivotArea.Location = New System.Drawing.Point(150, 323)
        Me.cboPivotArea.Name = "cboPivotArea"
        Me.cboPivotArea.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPivotArea.Properties.Items.AddRange(New Object() {"None", "RowArea", "ColumnArea", "FilterArea", "DataArea"})
        Me.cboPivotArea.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboPivotArea.Size = New System.Drawing.Size(85, 20)
        Me.cboPivotArea.TabIndex = 41
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(50, 326)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 13)
        Me.Label46.TabIndex = 40
        Me.Label46.Text = "Pivot Area"
        '
        'btnSummary
        '
        Me.btnSummary.Location = New System.Drawing.Point(133, 292)
        Me.btnSummary.Name = "btnSummary"
        Me.btnSummary.Size = New System.Drawing.Size(103, 25)
        Me.btnSummary.TabIndex = 39
        Me.btnSummary.Text = "Details"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(50, 297)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(50, 13)
        Me.Label44.TabIndex = 38
        Me.Label44.Text = "Summary"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(50, 269)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(54, 13)
        Me.Label43.TabIndex = 37
        Me.Label43.Text = "Freez Col."
        '
        'cboColFixed
        '
        Me.cboColFixed.Location = New System.Drawing.Point(135, 266)
        Me.cboColFixed.Name = "cboColFixed"
        Me.cboColFixed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboColFixed.Properties.Items.AddRange(New Object() {"None", "Left", "Right"})
        Me.cboColFixed.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboColFixed.Size = New System.Drawing.Size(100, 20)
        Me.cboColFixed.TabIndex = 36
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(122, 243)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 13)
        Me.Label41.TabIndex = 35
        Me.Label41.Text = "Group Index"
        '
        'txtGroupIndex
        '
        Me.txtGroupIndex.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtGroupIndex.Location = New System.Drawing.Point(190, 240)
        Me.txtGroupIndex.Name = "txtGroupIndex"
        Me.txtGroupIndex.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtGroupIndex.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtGroupIndex.Size = New System.Drawing.Size(44, 20)
        Me.txtGroupIndex.TabIndex = 34
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(10, 243)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 13)
        Me.Label42.TabIndex = 33
        Me.Label42.Text = "Band Row"
        '
        'txtBandRowId
        '
        Me.txtBandRowId.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBandRowId.Location = New System.Drawing.Point(73, 240)
        Me.txtBandRowId.Name = "txtBandRowId"
        Me.txtBandRowId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtBandRowId.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtBandRowId.Size = New System.Drawing.Size(46, 20)
        Me.txtBandRowId.TabIndex = 32
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(6, 194)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 13)
        Me.Label40.TabIndex = 31
        Me.Label40.Text = "Style"
        Me.Label40.Visible = False
        '
        'cboStyle
        '
        Me.cboStyle.Location = New System.Drawing.Point(13, 191)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyle.Size = New System.Drawing.Size(13, 20)
        Me.cboStyle.TabIndex = 30
        Me.cboStyle.Visible = False
        '
        'cboSortOrder
        '
        Me.cboSortOrder.Location = New System.Drawing.Point(136, 217)
        Me.cboSortOrder.Name = "cboSortOrder"
        Me.cboSortOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSortOrder.Properties.Items.AddRange(New Object() {"Ascending", "Descending", "None"})
        Me.cboSortOrder.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSortOrder.Size = New System.Drawing.Size(80, 20)
        Me.cboSortOrder.TabIndex = 29
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(105, 221)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(26, 13)
        Me.Label39.TabIndex = 28
        Me.Label39.Text = "Sort"
        '
        'cboShowBtnMod
        '
        Me.cboShowBtnMod.Location = New System.Drawing.Point(136, 191)
        Me.cboShowBtnMod.Name = "cboShowBtnMod"
        Me.cboShowBtnMod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboShowBtnMod.Properties.Items.AddRange(New Object() {"Default", "ShowAlways", "ShowFocusedCell", "ShowFocusedRow", "ShowOnlyInEditor"})
        Me.cboShowBtnMod.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboShowBtnMod.Size = New System.Drawing.Size(100, 20)
        Me.cboShowBtnMod.TabIndex = 27
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(92, 194)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "Button"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(124, 171)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(60, 13)
        Me.Label35.TabIndex = 25
        Me.Label35.Text = "Row Count"
        '
        'txtRowCount1
        '
        Me.txtRowCount1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtRowCount1.Location = New System.Drawing.Point(186, 168)
        Me.txtRowCount1.Name = "txtRowCount1"
        Me.txtRowCount1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtRowCount1.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtRowCount1.Size = New System.Drawing.Size(49, 20)
        Me.txtRowCount1.TabIndex = 24
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(147, 148)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 13)
        Me.Label36.TabIndex = 23
        Me.Label36.Text = "Width"
        '
        'txtWidth
        '
        Me.txtWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtWidth.Location = New System.Drawing.Point(184, 144)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtWidth.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtWidth.Size = New System.Drawing.Size(50, 20)
        Me.txtWidth.TabIndex = 22
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(30, 148)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "Min Width"
        '
        'txtMinWidth
        '
        Me.txtMinWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMinWidth.Location = New System.Drawing.Point(97, 145)
        Me.txtMinWidth.Name = "txtMinWidth"
        Me.txtMinWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtMinWidth.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtMinWidth.Size = New System.Drawing.Size(50, 20)
        Me.txtMinWidth.TabIndex = 20
        '
        'cboHeaderStyle1
        '
        Me.cboHeaderStyle1.Location = New System.Drawing.Point(19, 144)
        Me.cboHeaderStyle1.Name = "cboHeaderStyle1"
        Me.cboHeaderStyle1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHeaderStyle1.Properties.Items.AddRange(New Object() {"Char", "Numeric", "Date", "Logical", "Memo", "Percent", "Hyperlink"})
        Me.cboHeaderStyle1.Size = New System.Drawing.Size(17, 20)
        Me.cboHeaderStyle1.TabIndex = 19
        Me.cboHeaderStyle1.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(10, 147)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "Header"
        Me.Label34.Visible = False
        '
        'txtDisplayFmt
        '
        Me.txtDisplayFmt.Location = New System.Drawing.Point(135, 121)
        Me.txtDisplayFmt.Name = "txtDisplayFmt"
        Me.txtDisplayFmt.Size = New System.Drawing.Size(100, 20)
        Me.txtDisplayFmt.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(50, 124)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 13)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Display Format"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(50, 100)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "Column"
        '
        'cboColumnType
        '
        Me.cboColumnType.Location = New System.Drawing.Point(135, 97)
        Me.cboColumnType.Name = "cboColumnType"
        Me.cboColumnType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboColumnType.Properties.Items.AddRange(New Object() {"Char", "Numeric", "Date", "Logical", "Memo", "Percent", "Hyperlink"})
        Me.cboColumnType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboColumnType.Size = New System.Drawing.Size(100, 20)
        Me.cboColumnType.TabIndex = 14
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(50, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 13)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "Field Name"
        '
        'txtFieldName
        '
        Me.txtFieldName.Location = New System.Drawing.Point(135, 74)
        Me.txtFieldName.Name = "txtFieldName"
        Me.txtFieldName.Size = New System.Drawing.Size(100, 20)
        Me.txtFieldName.TabIndex = 12
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(50, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 13)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Caption"
        '
        'txtColCaption
        '
        Me.txtColCaption.Location = New System.Drawing.Point(135, 51)
        Me.txtColCaption.Name = "txtColCaption"
        Me.txtColCaption.Size = New System.Drawing.Size(100, 20)
        Me.txtColCaption.TabIndex = 10
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(50, 31)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Order No."
        '
        'txtColOrder
        '
        Me.txtColOrder.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtColOrder.Location = New System.Drawing.Point(135, 28)
        Me.txtColOrder.Name = "txtColOrder"
        Me.txtColOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtColOrder.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtColOrder.Size = New System.Drawing.Size(100, 20)
        Me.txtColOrder.TabIndex = 8
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(133, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Column ID"
        '
        'txtRptColId
        '
        Me.txtRptColId.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtRptColId.Location = New System.Drawing.Point(191, 4)
        Me.txtRptColId.Name = "txtRptColId"
        Me.txtRptColId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtRptColId.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtRptColId.Size = New System.Drawing.Size(44, 20)
        Me.txtRptColId.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(30, 7)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Band ID"
        '
        'txtRptBandIDc
        '
        Me.txtRptBandIDc.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtRptBandIDc.Location = New System.Drawing.Point(88, 4)
        Me.txtRptBandIDc.Name = "txtRptBandIDc"
        Me.txtRptBandIDc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtRptBandIDc.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtRptBandIDc.Size = New System.Drawing.Size(43, 20)
        Me.txtRptBandIDc.TabIndex = 4
        '
        'LevelContainer
        '
        Me.LevelContainer.Controls.Add(Me.btnGenCols)
        Me.LevelContainer.Controls.Add(Me.NavBarControl2)
        Me.LevelContainer.Controls.Add(Me.btnLevelApply)
        Me.LevelContainer.Controls.Add(Me.chkIsTopRows)
        Me.LevelContainer.Controls.Add(Me.chkDetailTab)
        Me.LevelContainer.Controls.Add(Me.Label18)
        Me.LevelContainer.Controls.Add(Me.txtTopRows)
        Me.LevelContainer.Controls.Add(Me.Label17)
        Me.LevelContainer.Controls.Add(Me.txtTopColID)
        Me.LevelContainer.Controls.Add(Me.Label16)
        Me.LevelContainer.Controls.Add(Me.cboCardCaptionFormat)
        Me.LevelContainer.Controls.Add(Me.Label15)
        Me.LevelContainer.Controls.Add(Me.txtChildKeys)
        Me.LevelContainer.Controls.Add(Me.Label14)
        Me.LevelContainer.Controls.Add(Me.txtParentKeys)
        Me.LevelContainer.Controls.Add(Me.Label13)
        Me.LevelContainer.Controls.Add(Me.cboQueryID)
        Me.LevelContainer.Controls.Add(Me.Label11)
        Me.LevelContainer.Controls.Add(Me.cboBorderStyle)
        Me.LevelContainer.Controls.Add(Me.Label10)
        Me.LevelContainer.Controls.Add(Me.cboViewType)
        Me.LevelContainer.Controls.Add(Me.Label9)
        Me.LevelContainer.Controls.Add(Me.txtParentLevelID)
        Me.LevelContainer.Controls.Add(Me.txtLevelHead)
        Me.LevelContainer.Controls.Add(Me.Label8)
        Me.LevelContainer.Controls.Add(Me.txtRptLevelID)
        Me.LevelContainer.Controls.Add(Me.Label7)
        Me.LevelContainer.Name = "LevelContainer"
        Me.LevelContainer.Size = New System.Drawing.Size(261, 305)
        Me.LevelContainer.TabIndex = 1
        '
        'btnGenCols
        '
        Me.btnGenCols.Location = New System.Drawing.Point(108, 121)
        Me.btnGenCols.Name = "btnGenCols"
        Me.btnGenCols.Size = New System.Drawing.Size(124, 19)
        Me.btnGenCols.TabIndex = 30
        Me.btnGenCols.Text = "Generate Cols."
        '
        'NavBarControl2
        '
        Me.NavBarControl2.ActiveGroup = Me.NavBarGroup1
        Me.NavBarControl2.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.NavBarControl2.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1})
        Me.NavBarControl2.Location = New System.Drawing.Point(39, 355)
        Me.NavBarControl2.Name = "NavBarControl2"
        Me.NavBarControl2.Size = New System.Drawing.Size(176, 82)
        Me.NavBarControl2.TabIndex = 29
        Me.NavBarControl2.Text = "NavBarControl2"
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "NavBarGroup1"
        Me.NavBarGroup1.ControlContainer = Me.NavBarGroupControlContainer1
        Me.NavBarGroup1.Expanded = True
        Me.NavBarGroup1.GroupClientHeight = 80
        Me.NavBarGroup1.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        Me.NavBarGroupControlContainer1.Size = New System.Drawing.Size(171, 75)
        Me.NavBarGroupControlContainer1.TabIndex = 0
        '
        'btnLevelApply
        '
        Me.btnLevelApply.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnLevelApply.Location = New System.Drawing.Point(0, 283)
        Me.btnLevelApply.Name = "btnLevelApply"
        Me.btnLevelApply.Size = New System.Drawing.Size(261, 22)
        Me.btnLevelApply.TabIndex = 28
        Me.btnLevelApply.Text = "&Accept Changes"
        '
        'chkIsTopRows
        '
        Me.chkIsTopRows.Location = New System.Drawing.Point(150, 262)
        Me.chkIsTopRows.Name = "chkIsTopRows"
        Me.chkIsTopRows.Properties.Caption = "IsTopRows"
        Me.chkIsTopRows.Size = New System.Drawing.Size(82, 18)
        Me.chkIsTopRows.TabIndex = 27
        '
        'chkDetailTab
        '
        Me.chkDetailTab.Location = New System.Drawing.Point(30, 262)
        Me.chkDetailTab.Name = "chkDetailTab"
        Me.chkDetailTab.Properties.Caption = "Details Tab"
        Me.chkDetailTab.Size = New System.Drawing.Size(76, 18)
        Me.chkDetailTab.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(30, 239)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Top Rows"
        '
        'txtTopRows
        '
        Me.txtTopRows.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTopRows.Location = New System.Drawing.Point(126, 236)
        Me.txtTopRows.Name = "txtTopRows"
        Me.txtTopRows.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtTopRows.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtTopRows.Size = New System.Drawing.Size(106, 20)
        Me.txtTopRows.TabIndex = 24
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(30, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Top Column ID"
        '
        'txtTopColID
        '
        Me.txtTopColID.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTopColID.Location = New System.Drawing.Point(126, 213)
        Me.txtTopColID.Name = "txtTopColID"
        Me.txtTopColID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtTopColID.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtTopColID.Size = New System.Drawing.Size(106, 20)
        Me.txtTopColID.TabIndex = 22
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(30, 193)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Card Caption"
        '
        'cboCardCaptionFormat
        '
        Me.cboCardCaptionFormat.Location = New System.Drawing.Point(109, 190)
        Me.cboCardCaptionFormat.Name = "cboCardCaptionFormat"
        Me.cboCardCaptionFormat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCardCaptionFormat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboCardCaptionFormat.Size = New System.Drawing.Size(123, 20)
        Me.cboCardCaptionFormat.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(30, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Child Keys"
        '
        'txtChildKeys
        '
        Me.txtChildKeys.Location = New System.Drawing.Point(109, 167)
        Me.txtChildKeys.Name = "txtChildKeys"
        Me.txtChildKeys.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtChildKeys.Size = New System.Drawing.Size(123, 20)
        Me.txtChildKeys.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(30, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Parent Keys"
        '
        'txtParentKeys
        '
        Me.txtParentKeys.Location = New System.Drawing.Point(109, 144)
        Me.txtParentKeys.Name = "txtParentKeys"
        Me.txtParentKeys.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtParentKeys.Size = New System.Drawing.Size(124, 20)
        Me.txtParentKeys.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(30, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Level Query"
        '
        'cboQueryID
        '
        Me.cboQueryID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQueryID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboQueryID.FormattingEnabled = True
        Me.cboQueryID.Location = New System.Drawing.Point(109, 98)
        Me.cboQueryID.Name = "cboQueryID"
        Me.cboQueryID.Size = New System.Drawing.Size(124, 21)
        Me.cboQueryID.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(29, 313)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Border Style"
        Me.Label11.Visible = False
        '
        'cboBorderStyle
        '
        Me.cboBorderStyle.EditValue = "No  Border "
        Me.cboBorderStyle.Location = New System.Drawing.Point(108, 310)
        Me.cboBorderStyle.Name = "cboBorderStyle"
    End Sub

End Class
