Imports DevExpress.XtraEditors
Partial Class ConditionsEditor
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents FormatItemList As DevExpress.XtraEditors.ListBoxControl
    Private panelControl3 As DevExpress.XtraEditors.PanelControl

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.propertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.panelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.btnexit = New DevExpress.XtraEditors.SimpleButton
        Me.Colorfore = New DevExpress.XtraEditors.ColorEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ColorBack = New DevExpress.XtraEditors.ColorEdit
        Me.seValue2 = New DevExpress.XtraEditors.SpinEdit
        Me.seValue1 = New DevExpress.XtraEditors.SpinEdit
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton
        Me.label4 = New System.Windows.Forms.Label
        Me.ceRow = New DevExpress.XtraEditors.CheckEdit
        Me.lbVal2 = New System.Windows.Forms.Label
        Me.lbVal1 = New System.Windows.Forms.Label
        Me.icbCondition = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.label1 = New System.Windows.Forms.Label
        Me.sbAdd = New DevExpress.XtraEditors.SimpleButton
        Me.splitter1 = New DevExpress.XtraEditors.SplitterControl
        Me.FormatItemList = New DevExpress.XtraEditors.ListBoxControl
        Me.sbRemove = New DevExpress.XtraEditors.SimpleButton
        Me.panelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.panelControl3 = New DevExpress.XtraEditors.PanelControl
        CType(Me.panelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl2.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.Colorfore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorBack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seValue2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seValue1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormatItemList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl1.SuspendLayout()
        CType(Me.panelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'propertyGrid1
        '
        Me.propertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.propertyGrid1.Name = "propertyGrid1"
        Me.propertyGrid1.Size = New System.Drawing.Size(130, 130)
        Me.propertyGrid1.TabIndex = 0
        '
        'panelControl2
        '
        Me.panelControl2.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.panelControl2.Appearance.Options.UseBackColor = True
        Me.panelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelControl2.Controls.Add(Me.GroupControl1)
        Me.panelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelControl2.Location = New System.Drawing.Point(162, 28)
        Me.panelControl2.Name = "panelControl2"
        Me.panelControl2.Padding = New System.Windows.Forms.Padding(4)
        Me.panelControl2.Size = New System.Drawing.Size(358, 339)
        Me.panelControl2.TabIndex = 5
        Me.panelControl2.Text = "panelControl2"
        '
        'GroupControl1
        '
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.btnexit)
        Me.GroupControl1.Controls.Add(Me.Colorfore)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.ColorBack)
        Me.GroupControl1.Controls.Add(Me.seValue2)
        Me.GroupControl1.Controls.Add(Me.seValue1)
        Me.GroupControl1.Controls.Add(Me.btnApply)
        Me.GroupControl1.Controls.Add(Me.label4)
        Me.GroupControl1.Controls.Add(Me.ceRow)
        Me.GroupControl1.Controls.Add(Me.lbVal2)
        Me.GroupControl1.Controls.Add(Me.lbVal1)
        Me.GroupControl1.Controls.Add(Me.icbCondition)
        Me.GroupControl1.Controls.Add(Me.label1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(4, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(350, 331)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "GroupControl1"
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(178, 289)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(75, 23)
        Me.btnexit.TabIndex = 42
        Me.btnexit.Text = "Exit"
        '
        'Colorfore
        '
        Me.Colorfore.EditValue = System.Drawing.Color.Empty
        Me.Colorfore.Location = New System.Drawing.Point(155, 186)
        Me.Colorfore.Name = "Colorfore"
        Me.Colorfore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Colorfore.Size = New System.Drawing.Size(100, 20)
        Me.Colorfore.TabIndex = 40
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(51, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Fore Color :"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(51, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Back Color :"
        '
        'ColorBack
        '
        Me.ColorBack.EditValue = System.Drawing.Color.Empty
        Me.ColorBack.Location = New System.Drawing.Point(155, 154)
        Me.ColorBack.Name = "ColorBack"
        Me.ColorBack.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ColorBack.Size = New System.Drawing.Size(100, 20)
        Me.ColorBack.TabIndex = 37
        '
        'seValue2
        '
        Me.seValue2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seValue2.Location = New System.Drawing.Point(141, 68)
        Me.seValue2.Name = "seValue2"
        Me.seValue2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seValue2.Size = New System.Drawing.Size(112, 20)
        Me.seValue2.TabIndex = 23
        '
        'seValue1
        '
        Me.seValue1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.seValue1.Location = New System.Drawing.Point(141, 42)
        Me.seValue1.Name = "seValue1"
        Me.seValue1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seValue1.Size = New System.Drawing.Size(112, 20)
        Me.seValue1.TabIndex = 22
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.Location = New System.Drawing.Point(39, 289)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 21
        Me.btnApply.Text = "Apply"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(43, 114)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(92, 20)
        Me.label4.TabIndex = 19
        Me.label4.Text = "Appearance:"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ceRow
        '
        Me.ceRow.Location = New System.Drawing.Point(43, 90)
        Me.ceRow.Name = "ceRow"
        Me.ceRow.Properties.Caption = "Apply To Row"
        Me.ceRow.Size = New System.Drawing.Size(264, 18)
        Me.ceRow.TabIndex = 18
        '
        'lbVal2
        '
        Me.lbVal2.Location = New System.Drawing.Point(43, 66)
        Me.lbVal2.Name = "lbVal2"
        Me.lbVal2.Size = New System.Drawing.Size(92, 20)
        Me.lbVal2.TabIndex = 17
        Me.lbVal2.Text = "Value 2:"
        Me.lbVal2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbVal1
        '
        Me.lbVal1.Location = New System.Drawing.Point(43, 42)
        Me.lbVal1.Name = "lbVal1"
        Me.lbVal1.Size = New System.Drawing.Size(92, 20)
        Me.lbVal1.TabIndex = 16
        Me.lbVal1.Text = "Value 1:"
        Me.lbVal1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icbCondition
        '
        Me.icbCondition.EditValue = "imageComboBoxEdit1"
        Me.icbCondition.Location = New System.Drawing.Point(139, 18)
        Me.icbCondition.Name = "icbCondition"
        Me.icbCondition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbCondition.Properties.DropDownRows = 10
        Me.icbCondition.Size = New System.Drawing.Size(168, 20)
        Me.icbCondition.TabIndex = 15
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(43, 18)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(92, 20)
        Me.label1.TabIndex = 14
        Me.label1.Text = "Condition:"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbAdd
        '
        Me.sbAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.sbAdd.Location = New System.Drawing.Point(0, 0)
        Me.sbAdd.Name = "sbAdd"
        Me.sbAdd.Size = New System.Drawing.Size(156, 24)
        Me.sbAdd.TabIndex = 0
        Me.sbAdd.Text = "Add New Style Condition"
        '
        'splitter1
        '
        Me.splitter1.Location = New System.Drawing.Point(156, 28)
        Me.splitter1.Name = "splitter1"
        Me.splitter1.Size = New System.Drawing.Size(6, 339)
        Me.splitter1.TabIndex = 6
        Me.splitter1.TabStop = False
        '
        'FormatItemList
        '
        Me.FormatItemList.Dock = System.Windows.Forms.DockStyle.Left
        Me.FormatItemList.ItemHeight = 16
        Me.FormatItemList.Location = New System.Drawing.Point(0, 28)
        Me.FormatItemList.Name = "FormatItemList"
        Me.FormatItemList.Size = New System.Drawing.Size(156, 339)
        Me.FormatItemList.TabIndex = 4
        '
        'sbRemove
        '
        Me.sbRemove.Dock = System.Windows.Forms.DockStyle.Left
        Me.sbRemove.Enabled = False
        Me.sbRemove.Location = New System.Drawing.Point(164, 0)
        Me.sbRemove.Name = "sbRemove"
        Me.sbRemove.Size = New System.Drawing.Size(116, 24)
        Me.sbRemove.TabIndex = 1
        Me.sbRemove.Text = "Remove"
        '
        'panelControl1
        '
        Me.panelControl1.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.panelControl1.Appearance.Options.UseBackColor = True
        Me.panelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelControl1.Controls.Add(Me.sbRemove)
        Me.panelControl1.Controls.Add(Me.panelControl3)
        Me.panelControl1.Controls.Add(Me.sbAdd)
        Me.panelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelControl1.Location = New System.Drawing.Point(0, 0)
        Me.panelControl1.Name = "panelControl1"
        Me.panelControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.panelControl1.Size = New System.Drawing.Size(520, 28)
        Me.panelControl1.TabIndex = 3
        Me.panelControl1.Text = "panelControl1"
        '
        'panelControl3
        '
        Me.panelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.panelControl3.Appearance.Options.UseBackColor = True
        Me.panelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelControl3.Location = New System.Drawing.Point(156, 0)
        Me.panelControl3.Name = "panelControl3"
        Me.panelControl3.Size = New System.Drawing.Size(8, 24)
        Me.panelControl3.TabIndex = 2
        Me.panelControl3.Text = "panelControl3"
        '
        'ConditionsEditor
        '
        Me.ClientSize = New System.Drawing.Size(520, 367)
        Me.Controls.Add(Me.panelControl2)
        Me.Controls.Add(Me.splitter1)
        Me.Controls.Add(Me.FormatItemList)
        Me.Controls.Add(Me.panelControl1)
        Me.Name = "ConditionsEditor"
        Me.Text = "ConditionsEditor"
        CType(Me.panelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl2.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.Colorfore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorBack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seValue2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seValue1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormatItemList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl1.ResumeLayout(False)
        CType(Me.panelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents panelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Private WithEvents splitter1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents sbRemove As DevExpress.XtraEditors.SimpleButton
    Private WithEvents panelControl1 As DevExpress.XtraEditors.PanelControl

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnApply As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents ceRow As DevExpress.XtraEditors.CheckEdit
    Private WithEvents lbVal2 As System.Windows.Forms.Label
    Private WithEvents lbVal1 As System.Windows.Forms.Label
    Friend WithEvents icbCondition As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label

    Private propertyGrid1 As System.Windows.Forms.PropertyGrid

    Friend WithEvents seValue2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents seValue1 As DevExpress.XtraEditors.SpinEdit

    Friend WithEvents Colorfore As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColorBack As DevExpress.XtraEditors.ColorEdit

    Friend WithEvents btnexit As DevExpress.XtraEditors.SimpleButton
End Class
