<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Corrective_add_search
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProcessBindingSource = New System.Windows.Forms.BindingSource()
        Me.col_formno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_procdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_colorno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_cusname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_weight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        CType(Me.ProcessBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_formno
        '
        Me.col_formno.DataPropertyName = "FormNo"
        Me.col_formno.HeaderText = "单号"
        Me.col_formno.Name = "col_formno"
        Me.col_formno.Width = 110
        '
        'col_procdate
        '
        Me.col_procdate.DataPropertyName = "ProcDate"
        Me.col_procdate.DefaultCellStyle.Format = "yyyy-MM-dd"
        Me.col_procdate.HeaderText = "日期"
        Me.col_procdate.Name = "col_procdate"
        Me.col_procdate.Width = 90
        '
        'col_colorno
        '
        Me.col_colorno.DataPropertyName = "ColorNo"
        Me.col_colorno.HeaderText = "色号"
        Me.col_colorno.Name = "col_colorno"
        Me.col_colorno.Width = 100
        '
        'col_cusname
        '
        Me.col_cusname.DataPropertyName = "CusName"
        Me.col_cusname.HeaderText = "客户"
        Me.col_cusname.Name = "col_cusname"
        Me.col_cusname.Width = 120
        '
        'col_weight
        '
        Me.col_weight.DataPropertyName = "Weight"
        Me.col_weight.HeaderText = "重量"
        Me.col_weight.Name = "col_weight"
        Me.col_weight.Width = 70
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 420)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "复制工艺单的内容"
        Me.Controls.Add(Me.CheckBox1)
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_formno, Me.col_procdate, Me.col_colorno, Me.col_cusname, Me.col_weight})
        Me.Grid1.DataSource = Me.ProcessBindingSource
        '
        'Corrective_add_search
        '
        Me.Name = "Corrective_add_search"
        Me.Text = "选择工艺单"
        CType(Me.ProcessBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProcessBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents col_formno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_procdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_colorno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_cusname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_weight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
