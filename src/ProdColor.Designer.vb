<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProdColor
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProdColorBindingSource = New System.Windows.Forms.BindingSource()
        Me.col_prodcolor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ProdColorBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_prodcolor
        '
        Me.col_prodcolor.DataPropertyName = "ProdColor"
        Me.col_prodcolor.HeaderText = "颜色"
        Me.col_prodcolor.Name = "col_prodcolor"
        Me.col_prodcolor.Width = 460
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_prodcolor})
        Me.Grid1.DataSource = Me.ProdColorBindingSource
        '
        'ProdColor
        '
        Me.Name = "ProdColor"
        Me.Text = "选择颜色"
        CType(Me.ProdColorBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProdColorBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents col_prodcolor As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
