<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Product
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProductBindingSource = New System.Windows.Forms.BindingSource()
        Me.col_prodname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ProductBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_prodname
        '
        Me.col_prodname.DataPropertyName = "ProdName"
        Me.col_prodname.HeaderText = "产品名称"
        Me.col_prodname.Name = "col_prodname"
        Me.col_prodname.Width = 460
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_prodname})
        Me.Grid1.DataSource = Me.ProductBindingSource
        '
        'Product
        '
        Me.Name = "Product"
        Me.Text = "选择产品"
        CType(Me.ProductBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProductBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents col_prodname As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
