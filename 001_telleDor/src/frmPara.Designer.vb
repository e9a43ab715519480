<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPara
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPara))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtParaCaption = New System.Windows.Forms.TextBox()
        Me.IsQuery = New System.Windows.Forms.CheckBox()
        Me.txtParameterValue = New System.Windows.Forms.TextBox()
        Me.cboParameterQuery1 = New System.Windows.Forms.ComboBox()
        Me.cboParameterDomain = New System.Windows.Forms.ComboBox()
        Me.cboParameterType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtParameterDescription = New System.Windows.Forms.TextBox()
        Me.txtParameterName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnSave = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cboParameterType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label7)
        Me.PanelControl1.Controls.Add(Me.txtParaCaption)
        Me.PanelControl1.Controls.Add(Me.IsQuery)
        Me.PanelControl1.Controls.Add(Me.txtParameterValue)
        Me.PanelControl1.Controls.Add(Me.cboParameterQuery1)
        Me.PanelControl1.Controls.Add(Me.cboParameterDomain)
        Me.PanelControl1.Controls.Add(Me.cboParameterType)
        Me.PanelControl1.Controls.Add(Me.txtParameterDescription)
        Me.PanelControl1.Controls.Add(Me.txtParameterName)
        Me.PanelControl1.Controls.Add(Me.Label6)
        Me.PanelControl1.Controls.Add(Me.Label5)
        Me.PanelControl1.Controls.Add(Me.Label3)
        Me.PanelControl1.Controls.Add(Me.Label4)
        Me.PanelControl1.Controls.Add(Me.Label2)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(482, 253)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Parameter Caption"
        '
        'txtParaCaption
        '
        Me.txtParaCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParaCaption.Location = New System.Drawing.Point(153, 44)
        Me.txtParaCaption.MaxLength = 20
        Me.txtParaCaption.Name = "txtParaCaption"
        Me.txtParaCaption.Size = New System.Drawing.Size(208, 20)
        Me.txtParaCaption.TabIndex = 1
        '
        'IsQuery
        '
        Me.IsQuery.AutoSize = True
        Me.IsQuery.Location = New System.Drawing.Point(345, 200)
        Me.IsQuery.Name = "IsQuery"
        Me.IsQuery.Size = New System.Drawing.Size(91, 17)
        Me.IsQuery.TabIndex = 6
        Me.IsQuery.Text = "Having Query"
        Me.IsQuery.UseVisualStyleBackColor = True
        '
        'txtParameterValue
        '
        Me.txtParameterValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParameterValue.Location = New System.Drawing.Point(153, 221)
        Me.txtParameterValue.MaxLength = 512
        Me.txtParameterValue.Name = "txtParameterValue"
        Me.txtParameterValue.Size = New System.Drawing.Size(208, 20)
        Me.txtParameterValue.TabIndex = 7
        '
        'cboParameterQuery1
        '
        Me.cboParameterQuery1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParameterQuery1.FormattingEnabled = True
        Me.cboParameterQuery1.Location = New System.Drawing.Point(153, 196)
        Me.cboParameterQuery1.Name = "cboParameterQuery1"
        Me.cboParameterQuery1.Size = New System.Drawing.Size(184, 21)
        Me.cboParameterQuery1.TabIndex = 5
        '
        'cboParameterDomain
        '
        Me.cboParameterDomain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParameterDomain.FormattingEnabled = True
        Me.cboParameterDomain.Location = New System.Drawing.Point(153, 169)
        Me.cboParameterDomain.Name = "cboParameterDomain"
        Me.cboParameterDomain.Size = New System.Drawing.Size(184, 21)
        Me.cboParameterDomain.TabIndex = 4
        '
        'cboParameterType
        '
        Me.cboParameterType.EditValue = "String"
        Me.cboParameterType.Location = New System.Drawing.Point(153, 144)
        Me.cboParameterType.Name = "cboParameterType"
        Me.cboParameterType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboParameterType.Properties.Items.AddRange(New Object() {"String", "Numeric", "DateTime"})
        Me.cboParameterType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboParameterType.Size = New System.Drawing.Size(184, 20)
        Me.cboParameterType.TabIndex = 3
        '
        'txtParameterDescription
        '
        Me.txtParameterDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParameterDescription.Location = New System.Drawing.Point(153, 70)
        Me.txtParameterDescription.Multiline = True
        Me.txtParameterDescription.Name = "txtParameterDescription"
        Me.txtParameterDescription.Size = New System.Drawing.Size(208, 71)
        Me.txtParameterDescription.TabIndex = 2
        '
        'txtParameterName
        '
        Me.txtParameterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParameterName.Location = New System.Drawing.Point(153, 18)
        Me.txtParameterName.MaxLength = 20
        Me.txtParameterName.Name = "txtParameterName"
        Me.txtParameterName.Size = New System.Drawing.Size(208, 20)
        Me.txtParameterName.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Parameter Value"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Parameter Query"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Parameter Description"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Parameter Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Parameter Domain "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Parameter Type"
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImageList1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSave, Me.btnCancel})
        Me.BarManager1.LargeImages = Me.ImageList1
        Me.BarManager1.MaxItemId = 2
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSave, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnCancel, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.Text = "Custom 1"
        '
        'btnSave
        '
        Me.btnSave.Caption = "Save"
        Me.btnSave.Id = 0
        Me.btnSave.ImageIndex = 0
        Me.btnSave.Name = "btnSave"
        '
        'btnCancel
        '
        Me.btnCancel.Caption = "Cancel"
        Me.btnCancel.Id = 1
        Me.btnCancel.ImageIndex = 1
        Me.btnCancel.Name = "btnCancel"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "save.ico")
        Me.ImageList1.Images.SetKeyName(1, "delete.ico")
        '
        'frmPara
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 279)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPara"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parameter Form"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.cboParameterType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtParameterDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtParameterName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtParameterValue As System.Windows.Forms.TextBox
    Friend WithEvents cboParameterQuery1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboParameterDomain As System.Windows.Forms.ComboBox
    Friend WithEvents cboParameterType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents IsQuery As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtParaCaption As System.Windows.Forms.TextBox
End Class
