Partial Public Class FrmSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lblsearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblcolumnname As System.Windows.Forms.Label
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents chkNew As System.Windows.Forms.CheckBox
    Friend WithEvents cbocolumnname As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSearch))
        Me.lblsearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.lblcolumnname = New System.Windows.Forms.Label
        Me.cbocolumnname = New System.Windows.Forms.ComboBox
        Me.btnexit = New System.Windows.Forms.Button
        Me.chkNew = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblsearch
        '
        Me.lblsearch.Location = New System.Drawing.Point(16, 57)
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.Size = New System.Drawing.Size(112, 16)
        Me.lblsearch.TabIndex = 0
        Me.lblsearch.Text = "Enter Search String :"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(169, 54)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(128, 20)
        Me.txtSearch.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.Enabled = False
        Me.btnSearch.Location = New System.Drawing.Point(169, 88)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "&Search"
        '
        'lblcolumnname
        '
        Me.lblcolumnname.Location = New System.Drawing.Point(16, 18)
        Me.lblcolumnname.Name = "lblcolumnname"
        Me.lblcolumnname.Size = New System.Drawing.Size(136, 14)
        Me.lblcolumnname.TabIndex = 3
        Me.lblcolumnname.Text = "Select The Column Name :"
        '
        'cbocolumnname
        '
        Me.cbocolumnname.Location = New System.Drawing.Point(169, 16)
        Me.cbocolumnname.Name = "cbocolumnname"
        Me.cbocolumnname.Size = New System.Drawing.Size(128, 21)
        Me.cbocolumnname.TabIndex = 4
        Me.cbocolumnname.Text = "ComboBox1"
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(222, 88)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(75, 23)
        Me.btnexit.TabIndex = 5
        Me.btnexit.Text = "E&xit"
        Me.btnexit.Visible = False
        '
        'chkNew
        '
        Me.chkNew.AutoSize = True
        Me.chkNew.Location = New System.Drawing.Point(12, 92)
        Me.chkNew.Name = "chkNew"
        Me.chkNew.Size = New System.Drawing.Size(85, 17)
        Me.chkNew.TabIndex = 6
        Me.chkNew.Text = "New Search"
        Me.chkNew.UseVisualStyleBackColor = True
        Me.chkNew.Visible = False
        '
        'FrmSearch
        '
        Me.AcceptButton = Me.btnSearch
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(314, 114)
        Me.Controls.Add(Me.chkNew)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.cbocolumnname)
        Me.Controls.Add(Me.lblcolumnname)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblsearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
