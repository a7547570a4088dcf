<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cus
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CustomerBindingSource = New System.Windows.Forms.BindingSource()
        Me.col_cuscode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_cusname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.CustomerBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_cuscode
        '
        Me.col_cuscode.DataPropertyName = "CusCode"
        Me.col_cuscode.HeaderText = "客户代码"
        Me.col_cuscode.Name = "col_cuscode"
        Me.col_cuscode.Width = 120
        '
        'col_cusname
        '
        Me.col_cusname.DataPropertyName = "CusName"
        Me.col_cusname.HeaderText = "客户名称"
        Me.col_cusname.Name = "col_cusname"
        Me.col_cusname.Width = 340
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_cuscode, Me.col_cusname})
        Me.Grid1.DataSource = Me.CustomerBindingSource
        '
        'Cus
        '
        Me.Name = "Cus"
        Me.Text = "选择客户"
        CType(Me.CustomerBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CustomerBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents col_cuscode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_cusname As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
