<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Auxiliary
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DyestuffBindingSource = New System.Windows.Forms.BindingSource()
        Me.col_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_model = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_units = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DyestuffBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'col_code
        '
        Me.col_code.DataPropertyName = "DyeCode"
        Me.col_code.HeaderText = "代码"
        Me.col_code.Name = "col_code"
        Me.col_code.Width = 90
        '
        'col_model
        '
        Me.col_model.DataPropertyName = "DyeModel"
        Me.col_model.HeaderText = "型号"
        Me.col_model.Name = "col_model"
        Me.col_model.Width = 110
        '
        'col_name
        '
        Me.col_name.DataPropertyName = "DyeName"
        Me.col_name.HeaderText = "名称"
        Me.col_name.Name = "col_name"
        Me.col_name.Width = 200
        '
        'col_units
        '
        Me.col_units.DataPropertyName = "DyeUnits"
        Me.col_units.HeaderText = "单位"
        Me.col_units.Name = "col_units"
        Me.col_units.Width = 60
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code, Me.col_model, Me.col_name, Me.col_units})
        Me.Grid1.DataSource = Me.DyestuffBindingSource
        '
        'Auxiliary
        '
        Me.Name = "Auxiliary"
        Me.Text = "选择助剂"
        CType(Me.DyestuffBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DyestuffBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents col_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_model As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_units As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
