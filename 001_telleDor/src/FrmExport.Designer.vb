Partial Class FrmExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoxml As System.Windows.Forms.RadioButton
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents rdohtml As System.Windows.Forms.RadioButton
    Friend WithEvents rdotext As System.Windows.Forms.RadioButton
    Friend WithEvents rdoexcel As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExport))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdohtml = New System.Windows.Forms.RadioButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.rdotext = New System.Windows.Forms.RadioButton()
        Me.rdoexcel = New System.Windows.Forms.RadioButton()
        Me.rdoxml = New System.Windows.Forms.RadioButton()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.rdohtml)
        Me.GroupBox1.Controls.Add(Me.rdotext)
        Me.GroupBox1.Controls.Add(Me.rdoexcel)
        Me.GroupBox1.Controls.Add(Me.rdoxml)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 271)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Export Report Format"
        '
        'rdohtml
        '
        Me.rdohtml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdohtml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdohtml.ImageIndex = 1
        Me.rdohtml.ImageList = Me.ImageList1
        Me.rdohtml.Location = New System.Drawing.Point(40, 202)
        Me.rdohtml.Name = "rdohtml"
        Me.rdohtml.Size = New System.Drawing.Size(120, 53)
        Me.rdohtml.TabIndex = 3
        Me.rdohtml.Text = "Html"
        Me.rdohtml.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        '
        'rdotext
        '
        Me.rdotext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdotext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdotext.ImageIndex = 2
        Me.rdotext.ImageList = Me.ImageList1
        Me.rdotext.Location = New System.Drawing.Point(40, 140)
        Me.rdotext.Name = "rdotext"
        Me.rdotext.Size = New System.Drawing.Size(128, 56)
        Me.rdotext.TabIndex = 2
        Me.rdotext.Text = "Text"
        Me.rdotext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoexcel
        '
        Me.rdoexcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoexcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoexcel.ImageIndex = 4
        Me.rdoexcel.ImageList = Me.ImageList1
        Me.rdoexcel.Location = New System.Drawing.Point(40, 79)
        Me.rdoexcel.Name = "rdoexcel"
        Me.rdoexcel.Size = New System.Drawing.Size(128, 55)
        Me.rdoexcel.TabIndex = 1
        Me.rdoexcel.Text = "Excel"
        Me.rdoexcel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoxml
        '
        Me.rdoxml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoxml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoxml.ImageIndex = 3
        Me.rdoxml.ImageList = Me.ImageList1
        Me.rdoxml.Location = New System.Drawing.Point(40, 19)
        Me.rdoxml.Name = "rdoxml"
        Me.rdoxml.Size = New System.Drawing.Size(136, 54)
        Me.rdoxml.TabIndex = 0
        Me.rdoxml.Text = "Xml"
        Me.rdoxml.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.Lavender
        Me.btnsave.Location = New System.Drawing.Point(16, 288)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 1
        Me.btnsave.Text = "Export...."
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'btncancel
        '
        Me.btncancel.BackColor = System.Drawing.Color.Lavender
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(136, 288)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.TabIndex = 2
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = False
        '
        'FrmExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(229, 320)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export "
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
