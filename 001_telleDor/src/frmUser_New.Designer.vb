<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser_New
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUser_New))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboDefaultDomain = New DevExpress.XtraEditors.LookUpEdit
        Me.lblDefaultDomain = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnchnPass = New DevExpress.XtraEditors.SimpleButton
        Me.txtConfirmPassword = New DevExpress.XtraEditors.TextEdit
        Me.lblConfirmPassword = New System.Windows.Forms.Label
        Me.txtNewPassword = New DevExpress.XtraEditors.TextEdit
        Me.lblNewPassword = New System.Windows.Forms.Label
        Me.txtOldPassword = New DevExpress.XtraEditors.TextEdit
        Me.lblOldPassword = New System.Windows.Forms.Label
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit
        Me.lblUserName = New System.Windows.Forms.Label
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.chkSelDesel = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboUserType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.lstCh1 = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.btnRemove = New DevExpress.XtraEditors.SimpleButton
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.lstSelectedDomain = New System.Windows.Forms.ListBox
        Me.lstAvilableDomain = New System.Windows.Forms.ListBox
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboDefaultDomain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOldPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.cboUserType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.lstCh1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "wi0064-48.gif")
        Me.ImageList1.Images.SetKeyName(1, "220.ico")
        Me.ImageList1.Images.SetKeyName(2, "wi0111-48.gif")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnOK)
        Me.PanelControl1.Controls.Add(Me.btnCancel)
        Me.PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(473, 493)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(313, 467)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(77, 22)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(396, 467)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Images = Me.ImageList1
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(467, 462)
        Me.XtraTabControl1.TabIndex = 8
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        Me.XtraTabControl1.Text = "XtraTabControl1"
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.GroupBox2)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox1)
        Me.XtraTabPage1.Controls.Add(Me.txtUserName)
        Me.XtraTabPage1.Controls.Add(Me.lblUserName)
        Me.XtraTabPage1.ImageIndex = 1
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(458, 426)
        Me.XtraTabPage1.Text = "User Account Settings"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboDefaultDomain)
        Me.GroupBox2.Controls.Add(Me.lblDefaultDomain)
        Me.GroupBox2.Location = New System.Drawing.Point(30, 190)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(387, 75)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Default Domain"
        '
        'cboDefaultDomain
        '
        Me.cboDefaultDomain.Location = New System.Drawing.Point(107, 30)
        Me.cboDefaultDomain.Name = "cboDefaultDomain"
        Me.cboDefaultDomain.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDefaultDomain.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DomainID", "DomainID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DomainName", "Domain Name", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
        Me.cboDefaultDomain.Size = New System.Drawing.Size(150, 20)
        Me.cboDefaultDomain.TabIndex = 8
        '
        'lblDefaultDomain
        '
        Me.lblDefaultDomain.AutoSize = True
        Me.lblDefaultDomain.Location = New System.Drawing.Point(21, 33)
        Me.lblDefaultDomain.Name = "lblDefaultDomain"
        Me.lblDefaultDomain.Size = New System.Drawing.Size(80, 13)
        Me.lblDefaultDomain.TabIndex = 7
        Me.lblDefaultDomain.Text = "Default Domain"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnchnPass)
        Me.GroupBox1.Controls.Add(Me.txtConfirmPassword)
        Me.GroupBox1.Controls.Add(Me.lblConfirmPassword)
        Me.GroupBox1.Controls.Add(Me.txtNewPassword)
        Me.GroupBox1.Controls.Add(Me.lblNewPassword)
        Me.GroupBox1.Controls.Add(Me.txtOldPassword)
        Me.GroupBox1.Controls.Add(Me.lblOldPassword)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(387, 114)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Password Information"
        '
        'btnchnPass
        '
        Me.btnchnPass.Location = New System.Drawing.Point(268, 80)
        Me.btnchnPass.Name = "btnchnPass"
        Me.btnchnPass.Size = New System.Drawing.Size(71, 23)
        Me.btnchnPass.TabIndex = 5
        Me.btnchnPass.Text = "Change"
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Location = New System.Drawing.Point(107, 81)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Properties.MaxLength = 15
        Me.txtConfirmPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtConfirmPassword.TabIndex = 4
        '
        'lblConfirmPassword
        '
        Me.lblConfirmPassword.AutoSize = True
        Me.lblConfirmPassword.Location = New System.Drawing.Point(10, 84)
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        Me.lblConfirmPassword.Size = New System.Drawing.Size(91, 13)
        Me.lblConfirmPassword.TabIndex = 6
        Me.lblConfirmPassword.Text = "Confirm Password"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(107, 55)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Properties.MaxLength = 15
        Me.txtNewPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtNewPassword.TabIndex = 3
        '
        'lblNewPassword
        '
        Me.lblNewPassword.AutoSize = True
        Me.lblNewPassword.Location = New System.Drawing.Point(23, 58)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Size = New System.Drawing.Size(78, 13)
        Me.lblNewPassword.TabIndex = 4
        Me.lblNewPassword.Text = "New Password"
        '
        'txtOldPassword
        '
        Me.txtOldPassword.EditValue = ""
        Me.txtOldPassword.Location = New System.Drawing.Point(107, 29)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.Properties.MaxLength = 15
        Me.txtOldPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtOldPassword.TabIndex = 2
        '
        'lblOldPassword
        '
        Me.lblOldPassword.AutoSize = True
        Me.lblOldPassword.Location = New System.Drawing.Point(29, 32)
        Me.lblOldPassword.Name = "lblOldPassword"
        Me.lblOldPassword.Size = New System.Drawing.Size(72, 13)
        Me.lblOldPassword.TabIndex = 2
        Me.lblOldPassword.Text = "Old Password"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(137, 32)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Properties.MaxLength = 15
        Me.txtUserName.Size = New System.Drawing.Size(150, 20)
        Me.txtUserName.TabIndex = 1
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.ImageList = Me.ImageList1
        Me.lblUserName.Location = New System.Drawing.Point(74, 35)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(57, 13)
        Me.lblUserName.TabIndex = 4
        Me.lblUserName.Text = "UserName"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.chkSelDesel)
        Me.XtraTabPage2.Controls.Add(Me.Label1)
        Me.XtraTabPage2.Controls.Add(Me.cboUserType)
        Me.XtraTabPage2.Controls.Add(Me.btnApply)
        Me.XtraTabPage2.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage2.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage2.ImageIndex = 2
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(460, 426)
        Me.XtraTabPage2.Text = "Domain Access Settings"
        '
        'chkSelDesel
        '
        Me.chkSelDesel.AutoSize = True
        Me.chkSelDesel.Location = New System.Drawing.Point(198, 205)
        Me.chkSelDesel.Name = "chkSelDesel"
        Me.chkSelDesel.Size = New System.Drawing.Size(70, 17)
        Me.chkSelDesel.TabIndex = 11
        Me.chkSelDesel.Text = "Select All"
        Me.chkSelDesel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "User Type"
        '
        'cboUserType
        '
        Me.cboUserType.EditValue = "Domain Admin"
        Me.cboUserType.Location = New System.Drawing.Point(70, 204)
        Me.cboUserType.Name = "cboUserType"
        Me.cboUserType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUserType.Properties.Items.AddRange(New Object() {"System Admin", "Domain Admin", "Domain User"})
        Me.cboUserType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboUserType.Size = New System.Drawing.Size(108, 20)
        Me.cboUserType.TabIndex = 10
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(333, 401)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(125, 22)
        Me.btnApply.TabIndex = 13
        Me.btnApply.Text = "Apply Settings"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.lstCh1)
        Me.GroupControl2.Location = New System.Drawing.Point(9, 230)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(449, 163)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Role Settings"
        '
        'lstCh1
        '
        Me.lstCh1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCh1.Location = New System.Drawing.Point(2, 19)
        Me.lstCh1.Name = "lstCh1"
        Me.lstCh1.Size = New System.Drawing.Size(445, 142)
        Me.lstCh1.TabIndex = 12
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.btnRemove)
        Me.GroupControl1.Controls.Add(Me.btnAdd)
        Me.GroupControl1.Controls.Add(Me.lstSelectedDomain)
        Me.GroupControl1.Controls.Add(Me.lstAvilableDomain)
        Me.GroupControl1.Location = New System.Drawing.Point(9, 3)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(449, 196)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Map Domains"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(189, 74)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(46, 25)
        Me.btnRemove.TabIndex = 14
        Me.btnRemove.Text = "<<"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(189, 43)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(46, 25)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = ">>"
        '
        'lstSelectedDomain
        '
        Me.lstSelectedDomain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSelectedDomain.FormattingEnabled = True
        Me.lstSelectedDomain.Location = New System.Drawing.Point(241, 23)
        Me.lstSelectedDomain.Name = "lstSelectedDomain"
        Me.lstSelectedDomain.Size = New System.Drawing.Size(154, 158)
        Me.lstSelectedDomain.TabIndex = 9
        '
        'lstAvilableDomain
        '
        Me.lstAvilableDomain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAvilableDomain.FormattingEnabled = True
        Me.lstAvilableDomain.Location = New System.Drawing.Point(29, 23)
        Me.lstAvilableDomain.Name = "lstAvilableDomain"
        Me.lstAvilableDomain.Size = New System.Drawing.Size(154, 158)
        Me.lstAvilableDomain.TabIndex = 7
        '
        'frmUser_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 493)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUser_New"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmUser_New"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.cboDefaultDomain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOldPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.cboUserType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.lstCh1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDefaultDomain As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnchnPass As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtConfirmPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtOldPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOldPassword As System.Windows.Forms.Label
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkSelDesel As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUserType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lstCh1 As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lstSelectedDomain As System.Windows.Forms.ListBox
    Friend WithEvents lstAvilableDomain As System.Windows.Forms.ListBox
    Friend WithEvents cboDefaultDomain As DevExpress.XtraEditors.LookUpEdit
End Class
