<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Material
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MaterialBindingSource = New System.Windows.Forms.BindingSource()
        Me.col_matcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_matname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.MaterialBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_matcode
        '
        Me.col_matcode.DataPropertyName = "MatCode"
        Me.col_matcode.HeaderText = "原材料代码"
        Me.col_matcode.Name = "col_matcode"
        Me.col_matcode.Width = 120
        '
        'col_matname
        '
        Me.col_matname.DataPropertyName = "MatName"
        Me.col_matname.HeaderText = "原材料名称"
        Me.col_matname.Name = "col_matname"
        Me.col_matname.Width = 340
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_matcode, Me.col_matname})
        Me.Grid1.DataSource = Me.MaterialBindingSource
        '
        'Material
        '
        Me.Name = "Material"
        Me.Text = "选择原材料"
        CType(Me.MaterialBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MaterialBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents col_matcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_matname As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
