<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Recipe
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Text1 = New TClass.text()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn_prt = New System.Windows.Forms.Button()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.btn_modify = New System.Windows.Forms.Button()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Grid1 = New TClass.grid()
        Me.ColorNoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CusNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MatNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DyeDb = New dyeing.DyeDb()
        Me.Grid2 = New TClass.grid()
        Me.RecDetailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text2 = New TClass.text()
        Me.Text13 = New TClass.text()
        Me.Text14 = New TClass.text()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text3 = New TClass.text()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text4 = New TClass.text()
        Me.Text11 = New TClass.text()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text12 = New TClass.text()
        Me.Text6 = New TClass.text()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text5 = New TClass.text()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text7 = New TClass.text()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text8 = New TClass.text()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LineX1 = New TClass.lineX()
        Me.LineY1 = New TClass.lineY()
        Me.LineX2 = New TClass.lineX()
        Me.btn_Refresh = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text9 = New TClass.text()
        Me.Text10 = New TClass.text()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RecListTableAdapter = New dyeing.DyeDbTableAdapters.RecListTableAdapter()
        Me.RecDetailTableAdapter = New dyeing.DyeDbTableAdapters.RecDetailTableAdapter()
        Me.StepNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeCodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeModelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeUnitsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BasicQytDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProportionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActualQytDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Step = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DyeCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel12.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecDetailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Text1
        '
        Me.Text1.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.Location = New System.Drawing.Point(187, 70)
        Me.Text1.Name = "Text1"
        Me.Text1.p_AutoTab = True
        Me.Text1.p_decimal = 3
        Me.Text1.p_oldtext = ""
        Me.Text1.p_RemoveZeros = True
        Me.Text1.P_ValueType = ""
        Me.Text1.Size = New System.Drawing.Size(172, 22)
        Me.Text1.TabIndex = 27
        '
        'Panel12
        '
        Me.Panel12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Controls.Add(Me.Label9)
        Me.Panel12.Location = New System.Drawing.Point(306, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(741, 53)
        Me.Panel12.TabIndex = 25
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(478, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(260, 2)
        Me.Label20.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(5, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 2)
        Me.Label1.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("楷体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(242, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(265, 37)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "配方管理"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1263, 619)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 48
        Me.Button5.Text = "关闭(&Q)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn_prt
        '
        Me.btn_prt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_prt.Location = New System.Drawing.Point(1184, 619)
        Me.btn_prt.Name = "btn_prt"
        Me.btn_prt.Size = New System.Drawing.Size(75, 32)
        Me.btn_prt.TabIndex = 47
        Me.btn_prt.Text = "打印(&P)"
        Me.btn_prt.UseVisualStyleBackColor = True
        '
        'btn_del
        '
        Me.btn_del.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_del.Location = New System.Drawing.Point(1081, 619)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(97, 32)
        Me.btn_del.TabIndex = 46
        Me.btn_del.Text = "删除配方(&D)"
        Me.btn_del.UseVisualStyleBackColor = True
        '
        'btn_modify
        '
        Me.btn_modify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_modify.Location = New System.Drawing.Point(1000, 619)
        Me.btn_modify.Name = "btn_modify"
        Me.btn_modify.Size = New System.Drawing.Size(75, 32)
        Me.btn_modify.TabIndex = 45
        Me.btn_modify.Text = "修改(&M)"
        Me.btn_modify.UseVisualStyleBackColor = True
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add.Location = New System.Drawing.Point(919, 619)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(75, 32)
        Me.btn_add.TabIndex = 44
        Me.btn_add.Text = "新增(&A)"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-314, -30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "快速查找"
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Grid1.AutoGenerateColumns = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColorNoDataGridViewTextBoxColumn, Me.CusNameDataGridViewTextBoxColumn, Me.MatNameDataGridViewTextBoxColumn})
        Me.Grid1.DataSource = Me.RecListBindingSource
        Me.Grid1.Location = New System.Drawing.Point(12, 102)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.P_columncount = 3
        Me.Grid1.p_displayrownum = True
        Me.Grid1.p_rowcount = 0
        Me.Grid1.ReadOnly = True
        Me.Grid1.RowHeadersWidth = 65
        Me.Grid1.RowTemplate.Height = 23
        Me.Grid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid1.Size = New System.Drawing.Size(445, 499)
        Me.Grid1.TabIndex = 29
        '
        'ColorNoDataGridViewTextBoxColumn
        '
        Me.ColorNoDataGridViewTextBoxColumn.DataPropertyName = "ColorNo"
        Me.ColorNoDataGridViewTextBoxColumn.HeaderText = "色号"
        Me.ColorNoDataGridViewTextBoxColumn.Name = "ColorNoDataGridViewTextBoxColumn"
        Me.ColorNoDataGridViewTextBoxColumn.ReadOnly = True
        Me.ColorNoDataGridViewTextBoxColumn.Width = 80
        '
        'CusNameDataGridViewTextBoxColumn
        '
        Me.CusNameDataGridViewTextBoxColumn.DataPropertyName = "CusName"
        Me.CusNameDataGridViewTextBoxColumn.HeaderText = "客户名称"
        Me.CusNameDataGridViewTextBoxColumn.Name = "CusNameDataGridViewTextBoxColumn"
        Me.CusNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.CusNameDataGridViewTextBoxColumn.Width = 120
        '
        'MatNameDataGridViewTextBoxColumn
        '
        Me.MatNameDataGridViewTextBoxColumn.DataPropertyName = "MatName"
        Me.MatNameDataGridViewTextBoxColumn.HeaderText = "原材料名称"
        Me.MatNameDataGridViewTextBoxColumn.Name = "MatNameDataGridViewTextBoxColumn"
        Me.MatNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.MatNameDataGridViewTextBoxColumn.Width = 150
        '
        'RecListBindingSource
        '
        Me.RecListBindingSource.DataMember = "RecList"
        Me.RecListBindingSource.DataSource = Me.DyeDb
        '
        'DyeDb
        '
        Me.DyeDb.DataSetName = "DyeDb"
        Me.DyeDb.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Grid2
        '
        Me.Grid2.AllowUserToAddRows = False
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid2.AutoGenerateColumns = False
        Me.Grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StepNameDataGridViewTextBoxColumn, Me.DyeCodeDataGridViewTextBoxColumn, Me.DyeModelDataGridViewTextBoxColumn, Me.DyeNameDataGridViewTextBoxColumn, Me.DyeUnitsDataGridViewTextBoxColumn, Me.BasicQytDataGridViewTextBoxColumn, Me.ProportionDataGridViewTextBoxColumn, Me.ActualQytDataGridViewTextBoxColumn, Me.col_Step, Me.col_DyeCategory})
        Me.Grid2.DataSource = Me.RecDetailBindingSource
        Me.Grid2.Location = New System.Drawing.Point(471, 134)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.P_columncount = 8
        Me.Grid2.p_RemoveZeros = True
        Me.Grid2.p_rowcount = 0
        Me.Grid2.ReadOnly = True
        Me.Grid2.RowTemplate.Height = 23
        Me.Grid2.Size = New System.Drawing.Size(869, 437)
        Me.Grid2.TabIndex = 63
        '
        'RecDetailBindingSource
        '
        Me.RecDetailBindingSource.DataMember = "RecDetail"
        Me.RecDetailBindingSource.DataSource = Me.DyeDb
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(469, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "色号"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(909, 582)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "时间"
        '
        'Text2
        '
        Me.Text2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "ColorNo", True))
        Me.Text2.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text2.Enabled = False
        Me.Text2.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text2.Location = New System.Drawing.Point(503, 69)
        Me.Text2.Name = "Text2"
        Me.Text2.p_AutoTab = True
        Me.Text2.p_decimal = 3
        Me.Text2.p_oldtext = ""
        Me.Text2.p_RemoveZeros = True
        Me.Text2.P_ValueType = ""
        Me.Text2.Size = New System.Drawing.Size(99, 22)
        Me.Text2.TabIndex = 65
        '
        'Text13
        '
        Me.Text13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text13.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "Time2", True))
        Me.Text13.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text13.Enabled = False
        Me.Text13.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text13.Location = New System.Drawing.Point(942, 577)
        Me.Text13.Name = "Text13"
        Me.Text13.p_AutoTab = True
        Me.Text13.p_decimal = 3
        Me.Text13.p_oldtext = ""
        Me.Text13.p_RemoveZeros = True
        Me.Text13.P_ValueType = ""
        Me.Text13.Size = New System.Drawing.Size(57, 22)
        Me.Text13.TabIndex = 86
        '
        'Text14
        '
        Me.Text14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text14.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "Temp2", True))
        Me.Text14.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text14.Enabled = False
        Me.Text14.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text14.Location = New System.Drawing.Point(833, 577)
        Me.Text14.Name = "Text14"
        Me.Text14.p_AutoTab = True
        Me.Text14.p_decimal = 3
        Me.Text14.p_oldtext = ""
        Me.Text14.p_RemoveZeros = True
        Me.Text14.P_ValueType = ""
        Me.Text14.Size = New System.Drawing.Size(57, 22)
        Me.Text14.TabIndex = 85
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(644, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "客户"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(758, 582)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 12)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "第二步 温度"
        '
        'Text3
        '
        Me.Text3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "CusCode", True))
        Me.Text3.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text3.Enabled = False
        Me.Text3.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text3.Location = New System.Drawing.Point(675, 69)
        Me.Text3.Name = "Text3"
        Me.Text3.p_AutoTab = True
        Me.Text3.p_decimal = 3
        Me.Text3.p_oldtext = ""
        Me.Text3.p_RemoveZeros = True
        Me.Text3.P_ValueType = ""
        Me.Text3.Size = New System.Drawing.Size(68, 22)
        Me.Text3.TabIndex = 67
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(617, 582)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "时间"
        '
        'Text4
        '
        Me.Text4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "CusName", True))
        Me.Text4.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text4.Enabled = False
        Me.Text4.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text4.Location = New System.Drawing.Point(743, 69)
        Me.Text4.Name = "Text4"
        Me.Text4.p_AutoTab = True
        Me.Text4.p_decimal = 3
        Me.Text4.p_oldtext = ""
        Me.Text4.p_RemoveZeros = True
        Me.Text4.P_ValueType = ""
        Me.Text4.Size = New System.Drawing.Size(191, 22)
        Me.Text4.TabIndex = 68
        '
        'Text11
        '
        Me.Text11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "Time1", True))
        Me.Text11.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text11.Enabled = False
        Me.Text11.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text11.Location = New System.Drawing.Point(650, 577)
        Me.Text11.Name = "Text11"
        Me.Text11.p_AutoTab = True
        Me.Text11.p_decimal = 3
        Me.Text11.p_oldtext = ""
        Me.Text11.p_RemoveZeros = True
        Me.Text11.P_ValueType = ""
        Me.Text11.Size = New System.Drawing.Size(57, 22)
        Me.Text11.TabIndex = 82
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(958, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "原材料"
        '
        'Text12
        '
        Me.Text12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text12.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "Temp1", True))
        Me.Text12.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text12.Enabled = False
        Me.Text12.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text12.Location = New System.Drawing.Point(548, 577)
        Me.Text12.Name = "Text12"
        Me.Text12.p_AutoTab = True
        Me.Text12.p_decimal = 3
        Me.Text12.p_oldtext = ""
        Me.Text12.p_RemoveZeros = True
        Me.Text12.P_ValueType = ""
        Me.Text12.Size = New System.Drawing.Size(57, 22)
        Me.Text12.TabIndex = 81
        '
        'Text6
        '
        Me.Text6.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "MatCode", True))
        Me.Text6.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text6.Enabled = False
        Me.Text6.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text6.Location = New System.Drawing.Point(1002, 69)
        Me.Text6.Name = "Text6"
        Me.Text6.p_AutoTab = True
        Me.Text6.p_decimal = 3
        Me.Text6.p_oldtext = ""
        Me.Text6.p_RemoveZeros = True
        Me.Text6.P_ValueType = ""
        Me.Text6.Size = New System.Drawing.Size(68, 22)
        Me.Text6.TabIndex = 70
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(473, 582)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 12)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = "第一步 温度"
        '
        'Text5
        '
        Me.Text5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "MatName", True))
        Me.Text5.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text5.Enabled = False
        Me.Text5.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text5.Location = New System.Drawing.Point(1070, 69)
        Me.Text5.Name = "Text5"
        Me.Text5.p_AutoTab = True
        Me.Text5.p_decimal = 3
        Me.Text5.p_oldtext = ""
        Me.Text5.p_RemoveZeros = True
        Me.Text5.P_ValueType = ""
        Me.Text5.Size = New System.Drawing.Size(268, 22)
        Me.Text5.TabIndex = 71
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(949, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "成品颜色"
        '
        'Text7
        '
        Me.Text7.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "ProdColor", True))
        Me.Text7.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text7.Enabled = False
        Me.Text7.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text7.Location = New System.Drawing.Point(1002, 103)
        Me.Text7.Name = "Text7"
        Me.Text7.p_AutoTab = True
        Me.Text7.p_decimal = 3
        Me.Text7.p_oldtext = ""
        Me.Text7.p_RemoveZeros = True
        Me.Text7.P_ValueType = ""
        Me.Text7.Size = New System.Drawing.Size(166, 22)
        Me.Text7.TabIndex = 73
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(469, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "备注"
        '
        'Text8
        '
        Me.Text8.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "RecRemarks", True))
        Me.Text8.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text8.Enabled = False
        Me.Text8.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text8.Location = New System.Drawing.Point(503, 102)
        Me.Text8.Name = "Text8"
        Me.Text8.p_AutoTab = True
        Me.Text8.p_decimal = 3
        Me.Text8.p_oldtext = ""
        Me.Text8.p_RemoveZeros = True
        Me.Text8.P_ValueType = ""
        Me.Text8.Size = New System.Drawing.Size(431, 22)
        Me.Text8.TabIndex = 75
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(132, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "快速查找"
        '
        'LineX1
        '
        Me.LineX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX1.Location = New System.Drawing.Point(4, 53)
        Me.LineX1.Name = "LineX1"
        Me.LineX1.Size = New System.Drawing.Size(1340, 3)
        Me.LineX1.TabIndex = 89
        '
        'LineY1
        '
        Me.LineY1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LineY1.Location = New System.Drawing.Point(459, 56)
        Me.LineY1.Name = "LineY1"
        Me.LineY1.Size = New System.Drawing.Size(10, 550)
        Me.LineY1.TabIndex = 90
        '
        'LineX2
        '
        Me.LineX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX2.Location = New System.Drawing.Point(6, 604)
        Me.LineX2.Name = "LineX2"
        Me.LineX2.Size = New System.Drawing.Size(1340, 3)
        Me.LineX2.TabIndex = 91
        '
        'btn_Refresh
        '
        Me.btn_Refresh.Location = New System.Drawing.Point(22, 64)
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(75, 32)
        Me.btn_Refresh.TabIndex = 92
        Me.btn_Refresh.Text = "刷新数据"
        Me.btn_Refresh.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1026, 583)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 12)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "前处理 温度"
        Me.Label8.Visible = False
        '
        'Text9
        '
        Me.Text9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text9.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "Temp0", True))
        Me.Text9.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text9.Enabled = False
        Me.Text9.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text9.Location = New System.Drawing.Point(1101, 578)
        Me.Text9.Name = "Text9"
        Me.Text9.p_AutoTab = True
        Me.Text9.p_decimal = 3
        Me.Text9.p_oldtext = ""
        Me.Text9.p_RemoveZeros = True
        Me.Text9.P_ValueType = ""
        Me.Text9.Size = New System.Drawing.Size(57, 22)
        Me.Text9.TabIndex = 77
        Me.Text9.Visible = False
        '
        'Text10
        '
        Me.Text10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text10.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecListBindingSource, "Time0", True))
        Me.Text10.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text10.Enabled = False
        Me.Text10.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text10.Location = New System.Drawing.Point(1209, 578)
        Me.Text10.Name = "Text10"
        Me.Text10.p_AutoTab = True
        Me.Text10.p_decimal = 3
        Me.Text10.p_oldtext = ""
        Me.Text10.p_RemoveZeros = True
        Me.Text10.P_ValueType = ""
        Me.Text10.Size = New System.Drawing.Size(57, 22)
        Me.Text10.TabIndex = 78
        Me.Text10.Visible = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1176, 583)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "时间"
        Me.Label10.Visible = False
        '
        'RecListTableAdapter
        '
        Me.RecListTableAdapter.ClearBeforeFill = True
        '
        'RecDetailTableAdapter
        '
        Me.RecDetailTableAdapter.ClearBeforeFill = True
        '
        'StepNameDataGridViewTextBoxColumn
        '
        Me.StepNameDataGridViewTextBoxColumn.DataPropertyName = "StepName"
        Me.StepNameDataGridViewTextBoxColumn.HeaderText = "步数"
        Me.StepNameDataGridViewTextBoxColumn.Name = "StepNameDataGridViewTextBoxColumn"
        Me.StepNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.StepNameDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DyeCodeDataGridViewTextBoxColumn
        '
        Me.DyeCodeDataGridViewTextBoxColumn.DataPropertyName = "DyeCode"
        Me.DyeCodeDataGridViewTextBoxColumn.HeaderText = "染料编号"
        Me.DyeCodeDataGridViewTextBoxColumn.Name = "DyeCodeDataGridViewTextBoxColumn"
        Me.DyeCodeDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeCodeDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DyeModelDataGridViewTextBoxColumn
        '
        Me.DyeModelDataGridViewTextBoxColumn.DataPropertyName = "DyeModel"
        Me.DyeModelDataGridViewTextBoxColumn.HeaderText = "型号"
        Me.DyeModelDataGridViewTextBoxColumn.Name = "DyeModelDataGridViewTextBoxColumn"
        Me.DyeModelDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeModelDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DyeNameDataGridViewTextBoxColumn
        '
        Me.DyeNameDataGridViewTextBoxColumn.DataPropertyName = "DyeName"
        Me.DyeNameDataGridViewTextBoxColumn.HeaderText = "名称"
        Me.DyeNameDataGridViewTextBoxColumn.Name = "DyeNameDataGridViewTextBoxColumn"
        Me.DyeNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeNameDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeNameDataGridViewTextBoxColumn.Width = 180
        '
        'DyeUnitsDataGridViewTextBoxColumn
        '
        Me.DyeUnitsDataGridViewTextBoxColumn.DataPropertyName = "DyeUnits"
        Me.DyeUnitsDataGridViewTextBoxColumn.HeaderText = "单位"
        Me.DyeUnitsDataGridViewTextBoxColumn.Name = "DyeUnitsDataGridViewTextBoxColumn"
        Me.DyeUnitsDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeUnitsDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BasicQytDataGridViewTextBoxColumn
        '
        Me.BasicQytDataGridViewTextBoxColumn.DataPropertyName = "BasicQyt"
        Me.BasicQytDataGridViewTextBoxColumn.HeaderText = "基本用量"
        Me.BasicQytDataGridViewTextBoxColumn.Name = "BasicQytDataGridViewTextBoxColumn"
        Me.BasicQytDataGridViewTextBoxColumn.ReadOnly = True
        Me.BasicQytDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BasicQytDataGridViewTextBoxColumn.Width = 80
        '
        'ProportionDataGridViewTextBoxColumn
        '
        Me.ProportionDataGridViewTextBoxColumn.DataPropertyName = "Proportion"
        Me.ProportionDataGridViewTextBoxColumn.HeaderText = "比例(%)"
        Me.ProportionDataGridViewTextBoxColumn.Name = "ProportionDataGridViewTextBoxColumn"
        Me.ProportionDataGridViewTextBoxColumn.ReadOnly = True
        Me.ProportionDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ProportionDataGridViewTextBoxColumn.Width = 80
        '
        'ActualQytDataGridViewTextBoxColumn
        '
        Me.ActualQytDataGridViewTextBoxColumn.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle1.Format = "N6"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ActualQytDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.ActualQytDataGridViewTextBoxColumn.HeaderText = "实际用量"
        Me.ActualQytDataGridViewTextBoxColumn.Name = "ActualQytDataGridViewTextBoxColumn"
        Me.ActualQytDataGridViewTextBoxColumn.ReadOnly = True
        Me.ActualQytDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ActualQytDataGridViewTextBoxColumn.Width = 80
        '
        'col_Step
        '
        Me.col_Step.DataPropertyName = "Step"
        Me.col_Step.HeaderText = "Step"
        Me.col_Step.Name = "col_Step"
        Me.col_Step.ReadOnly = True
        Me.col_Step.Visible = False
        '
        'col_DyeCategory
        '
        Me.col_DyeCategory.DataPropertyName = "DyeCategory"
        Me.col_DyeCategory.HeaderText = "DyeCategory"
        Me.col_DyeCategory.Name = "col_DyeCategory"
        Me.col_DyeCategory.ReadOnly = True
        Me.col_DyeCategory.Visible = False
        '
        'Recipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 661)
        Me.Controls.Add(Me.btn_Refresh)
        Me.Controls.Add(Me.LineX2)
        Me.Controls.Add(Me.LineY1)
        Me.Controls.Add(Me.LineX1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Grid2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text13)
        Me.Controls.Add(Me.Text14)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text12)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btn_prt)
        Me.Controls.Add(Me.btn_del)
        Me.Controls.Add(Me.btn_modify)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.Panel12)
        Me.Name = "Recipe"
        Me.Text = "配方管理"
        Me.Panel12.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecDetailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Text1 As TClass.text
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btn_prt As System.Windows.Forms.Button
    Friend WithEvents btn_del As System.Windows.Forms.Button
    Friend WithEvents btn_modify As System.Windows.Forms.Button
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents DyeDb As dyeing.DyeDb
    Friend WithEvents RecListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RecListTableAdapter As dyeing.DyeDbTableAdapters.RecListTableAdapter
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Grid1 As TClass.grid
    Friend WithEvents Grid2 As TClass.grid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text2 As TClass.text
    Friend WithEvents Text13 As TClass.text
    Friend WithEvents Text14 As TClass.text
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text3 As TClass.text
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Text4 As TClass.text
    Friend WithEvents Text11 As TClass.text
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text12 As TClass.text
    Friend WithEvents Text6 As TClass.text
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text5 As TClass.text
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text7 As TClass.text
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text8 As TClass.text
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LineX1 As TClass.lineX
    Friend WithEvents LineY1 As TClass.lineY
    Friend WithEvents LineX2 As TClass.lineX
    Friend WithEvents RecDetailBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RecDetailTableAdapter As dyeing.DyeDbTableAdapters.RecDetailTableAdapter
    Friend WithEvents btn_Refresh As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text9 As TClass.text
    Friend WithEvents Text10 As TClass.text
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ColorNoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CusNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MatNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StepNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeCodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeModelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeUnitsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BasicQytDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProportionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActualQytDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Step As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_DyeCategory As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
