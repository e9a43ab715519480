<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulaColumn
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
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.btn1 = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton
        Me.btnPercent = New DevExpress.XtraEditors.SimpleButton
        Me.btnEqual = New DevExpress.XtraEditors.SimpleButton
        Me.btnAnd = New DevExpress.XtraEditors.SimpleButton
        Me.btnGreaterThan = New DevExpress.XtraEditors.SimpleButton
        Me.btnLessThan = New DevExpress.XtraEditors.SimpleButton
        Me.btnRightParanthesis = New DevExpress.XtraEditors.SimpleButton
        Me.btnLeftParanthesis = New DevExpress.XtraEditors.SimpleButton
        Me.btnMinus = New DevExpress.XtraEditors.SimpleButton
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.btnDevide = New DevExpress.XtraEditors.SimpleButton
        Me.btnMultiply = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnClear = New DevExpress.XtraEditors.SimpleButton
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.txtFormula = New DevExpress.XtraEditors.MemoEdit
        Me.btndot = New DevExpress.XtraEditors.SimpleButton
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtFormula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Location = New System.Drawing.Point(-4, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "SplitContainerControl1_Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton10)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton9)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton8)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton7)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton5)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton4)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton3)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SimpleButton2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.btn1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.btnCancel)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.btnClear)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.btnOk)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.txtFormula)
        Me.SplitContainerControl1.Panel2.Text = "SplitContainerControl1_Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(599, 275)
        Me.SplitContainerControl1.SplitterPosition = 194
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.TreeView1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(188, 269)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "GroupControl1"
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(188, 269)
        Me.TreeView1.TabIndex = 0
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Location = New System.Drawing.Point(250, 160)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton10.TabIndex = 31
        Me.SimpleButton10.Text = "9"
        '
        'SimpleButton9
        '
        Me.SimpleButton9.Location = New System.Drawing.Point(224, 160)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton9.TabIndex = 30
        Me.SimpleButton9.Text = "8"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(198, 160)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton8.TabIndex = 29
        Me.SimpleButton8.Text = "7"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Location = New System.Drawing.Point(172, 160)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton7.TabIndex = 28
        Me.SimpleButton7.Text = "6"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Location = New System.Drawing.Point(146, 160)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton5.TabIndex = 27
        Me.SimpleButton5.Text = "5"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(120, 160)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton4.TabIndex = 26
        Me.SimpleButton4.Text = "4"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(16, 160)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton3.TabIndex = 25
        Me.SimpleButton3.Text = "0"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(94, 160)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton1.TabIndex = 24
        Me.SimpleButton1.Text = "3"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(68, 160)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton2.TabIndex = 23
        Me.SimpleButton2.Text = "2"
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(42, 160)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(20, 20)
        Me.btn1.TabIndex = 22
        Me.btn1.Text = "1"
        '
        'GroupControl2
        '
        Me.GroupControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl2.Controls.Add(Me.btndot)
        Me.GroupControl2.Controls.Add(Me.SimpleButton11)
        Me.GroupControl2.Controls.Add(Me.btnPercent)
        Me.GroupControl2.Controls.Add(Me.btnEqual)
        Me.GroupControl2.Controls.Add(Me.btnAnd)
        Me.GroupControl2.Controls.Add(Me.btnGreaterThan)
        Me.GroupControl2.Controls.Add(Me.btnLessThan)
        Me.GroupControl2.Controls.Add(Me.btnRightParanthesis)
        Me.GroupControl2.Controls.Add(Me.btnLeftParanthesis)
        Me.GroupControl2.Controls.Add(Me.btnMinus)
        Me.GroupControl2.Controls.Add(Me.btnAdd)
        Me.GroupControl2.Controls.Add(Me.btnDevide)
        Me.GroupControl2.Controls.Add(Me.btnMultiply)
        Me.GroupControl2.Location = New System.Drawing.Point(10, 131)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(381, 29)
        Me.GroupControl2.TabIndex = 4
        Me.GroupControl2.Text = "GroupControl2"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Location = New System.Drawing.Point(292, 3)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.Size = New System.Drawing.Size(20, 20)
        Me.SimpleButton11.TabIndex = 19
        Me.SimpleButton11.Text = "'"
        '
        'btnPercent
        '
        Me.btnPercent.Enabled = False
        Me.btnPercent.Location = New System.Drawing.Point(266, 3)
        Me.btnPercent.Name = "btnPercent"
        Me.btnPercent.Size = New System.Drawing.Size(20, 20)
        Me.btnPercent.TabIndex = 10
        Me.btnPercent.Text = "%"
        '
        'btnEqual
        '
        Me.btnEqual.Enabled = False
        Me.btnEqual.Location = New System.Drawing.Point(240, 3)
        Me.btnEqual.Name = "btnEqual"
        Me.btnEqual.Size = New System.Drawing.Size(20, 20)
        Me.btnEqual.TabIndex = 9
        Me.btnEqual.Text = "="
        '
        'btnAnd
        '
        Me.btnAnd.Enabled = False
        Me.btnAnd.Location = New System.Drawing.Point(214, 3)
        Me.btnAnd.Name = "btnAnd"
        Me.btnAnd.Size = New System.Drawing.Size(20, 20)
        Me.btnAnd.TabIndex = 8
        Me.btnAnd.Text = "&&"
        '
        'btnGreaterThan
        '
        Me.btnGreaterThan.Enabled = False
        Me.btnGreaterThan.Location = New System.Drawing.Point(188, 3)
        Me.btnGreaterThan.Name = "btnGreaterThan"
        Me.btnGreaterThan.Size = New System.Drawing.Size(20, 20)
        Me.btnGreaterThan.TabIndex = 7
        Me.btnGreaterThan.Text = ">"
        '
        'btnLessThan
        '
        Me.btnLessThan.Enabled = False
        Me.btnLessThan.Location = New System.Drawing.Point(162, 3)
        Me.btnLessThan.Name = "btnLessThan"
        Me.btnLessThan.Size = New System.Drawing.Size(20, 20)
        Me.btnLessThan.TabIndex = 6
        Me.btnLessThan.Text = "<"
        '
        'btnRightParanthesis
        '
        Me.btnRightParanthesis.Enabled = False
        Me.btnRightParanthesis.Location = New System.Drawing.Point(136, 3)
        Me.btnRightParanthesis.Name = "btnRightParanthesis"
        Me.btnRightParanthesis.Size = New System.Drawing.Size(20, 20)
        Me.btnRightParanthesis.TabIndex = 5
        Me.btnRightParanthesis.Text = ")"
        '
        'btnLeftParanthesis
        '
        Me.btnLeftParanthesis.Enabled = False
        Me.btnLeftParanthesis.Location = New System.Drawing.Point(110, 3)
        Me.btnLeftParanthesis.Name = "btnLeftParanthesis"
        Me.btnLeftParanthesis.Size = New System.Drawing.Size(20, 20)
        Me.btnLeftParanthesis.TabIndex = 4
        Me.btnLeftParanthesis.Text = "("
        '
        'btnMinus
        '
        Me.btnMinus.Enabled = False
        Me.btnMinus.Location = New System.Drawing.Point(84, 3)
        Me.btnMinus.Name = "btnMinus"
        Me.btnMinus.Size = New System.Drawing.Size(20, 20)
        Me.btnMinus.TabIndex = 3
        Me.btnMinus.Text = "-"
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.Location = New System.Drawing.Point(58, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(20, 20)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "+"
        '
        'btnDevide
        '
        Me.btnDevide.Enabled = False
        Me.btnDevide.Location = New System.Drawing.Point(32, 3)
        Me.btnDevide.Name = "btnDevide"
        Me.btnDevide.Size = New System.Drawing.Size(20, 20)
        Me.btnDevide.TabIndex = 1
        Me.btnDevide.Text = "/"
        '
        'btnMultiply
        '
        Me.btnMultiply.Enabled = False
        Me.btnMultiply.Location = New System.Drawing.Point(6, 3)
        Me.btnMultiply.Name = "btnMultiply"
        Me.btnMultiply.Size = New System.Drawing.Size(20, 20)
        Me.btnMultiply.TabIndex = 0
        Me.btnMultiply.Text = "*"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(262, 233)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(143, 233)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 2
        Me.btnClear.Text = "Clear"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(32, 233)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Ok"
        '
        'txtFormula
        '
        Me.txtFormula.Location = New System.Drawing.Point(7, 1)
        Me.txtFormula.Name = "txtFormula"
        Me.txtFormula.Size = New System.Drawing.Size(385, 120)
        Me.txtFormula.TabIndex = 0
        '
        'btndot
        '
        Me.btndot.Location = New System.Drawing.Point(318, 3)
        Me.btndot.Name = "btndot"
        Me.btndot.Size = New System.Drawing.Size(20, 20)
        Me.btndot.TabIndex = 20
        Me.btndot.Text = "."
        '
        'frmFormulaColumn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 273)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "frmFormulaColumn"
        Me.Text = "frmFormulaColumn"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.txtFormula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtFormula As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnRightParanthesis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLeftParanthesis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMinus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDevide As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMultiply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPercent As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEqual As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAnd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnGreaterThan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLessThan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btndot As DevExpress.XtraEditors.SimpleButton
End Class
