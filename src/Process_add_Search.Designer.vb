<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Process_add_Search
    Inherits dyeing.PickForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RecListBindingSource = New System.Windows.Forms.BindingSource()
        Me.ProcessBindingSource = New System.Windows.Forms.BindingSource()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Grid2 = New TClass.grid()
        Me.col_colorno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_cusname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_matname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_formno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_procdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_colorno2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_cusname2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_weight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'col_colorno
        '
        Me.col_colorno.DataPropertyName = "ColorNo"
        Me.col_colorno.HeaderText = "色号"
        Me.col_colorno.Name = "col_colorno"
        Me.col_colorno.Width = 110
        '
        'col_cusname
        '
        Me.col_cusname.DataPropertyName = "CusName"
        Me.col_cusname.HeaderText = "客户"
        Me.col_cusname.Name = "col_cusname"
        Me.col_cusname.Width = 170
        '
        'col_matname
        '
        Me.col_matname.DataPropertyName = "MatName"
        Me.col_matname.HeaderText = "原材料"
        Me.col_matname.Name = "col_matname"
        Me.col_matname.Width = 170
        '
        'col_formno
        '
        Me.col_formno.DataPropertyName = "FormNo"
        Me.col_formno.HeaderText = "单号"
        Me.col_formno.Name = "col_formno"
        Me.col_formno.Width = 100
        '
        'col_procdate
        '
        Me.col_procdate.DataPropertyName = "ProcDate"
        Me.col_procdate.DefaultCellStyle.Format = "yyyy-MM-dd"
        Me.col_procdate.HeaderText = "日期"
        Me.col_procdate.Name = "col_procdate"
        Me.col_procdate.Width = 90
        '
        'col_colorno2
        '
        Me.col_colorno2.DataPropertyName = "ColorNo"
        Me.col_colorno2.HeaderText = "色号"
        Me.col_colorno2.Name = "col_colorno2"
        Me.col_colorno2.Width = 100
        '
        'col_cusname2
        '
        Me.col_cusname2.DataPropertyName = "CusName"
        Me.col_cusname2.HeaderText = "客户"
        Me.col_cusname2.Name = "col_cusname2"
        Me.col_cusname2.Width = 140
        '
        'col_weight
        '
        Me.col_weight.DataPropertyName = "Weight"
        Me.col_weight.HeaderText = "重量"
        Me.col_weight.Name = "col_weight"
        Me.col_weight.Width = 70
        '
        'Grid1
        '
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_colorno, Me.col_cusname, Me.col_matname})
        Me.Grid1.DataSource = Me.RecListBindingSource
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Grid2
        '
        Me.Grid2.AllowUserToAddRows = False
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.AutoGenerateColumns = False
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_formno, Me.col_procdate, Me.col_colorno2, Me.col_cusname2, Me.col_weight})
        Me.Grid2.DataSource = Me.ProcessBindingSource
        Me.Grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid2.MultiSelect = False
        Me.Grid2.Name = "Grid2"
        Me.Grid2.p_RemoveZeros = True
        Me.Grid2.ReadOnly = True
        Me.Grid2.RowHeadersWidth = 30
        Me.Grid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Grid1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "配方"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Grid2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "以前的工艺单"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(560, 360)
        Me.TabControl1.TabIndex = 1
        '
        'Process_add_Search
        '
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Process_add_Search"
        Me.Text = "查找色号"
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RecListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ProcessBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Grid2 As TClass.grid
    Friend WithEvents col_colorno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_cusname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_matname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_formno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_procdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_colorno2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_cusname2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_weight As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
