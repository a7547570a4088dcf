<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Recipe_Add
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LineX1 = New TClass.lineX()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text2 = New TClass.text()
        Me.RecipeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DyeDb = New dyeing.DyeDb()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_cuscode = New TClass.text()
        Me.txt_cusname = New TClass.text()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_matcode = New TClass.text()
        Me.txt_matname = New TClass.text()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_prodcolor = New TClass.text()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_remarks = New TClass.text()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_time2 = New TClass.text()
        Me.txt_temp2 = New TClass.text()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Grid1 = New TClass.grid()
        Me.col_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_model1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Units1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_BasicQyt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Prop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_ActualQyt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StepDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_RowNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DyeCategory1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecStep1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label12 = New System.Windows.Forms.Label()
        Me.text_temp1 = New TClass.text()
        Me.txt_time1 = New TClass.text()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Grid2 = New TClass.grid()
        Me.col_code2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_model2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Name2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Units2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_BasicQyt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Prop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_ActualQyt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_RowNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DyeCategory2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecStep2BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.RecStep1TableAdapter = New dyeing.DyeDbTableAdapters.RecStep1TableAdapter()
        Me.RecStep2TableAdapter = New dyeing.DyeDbTableAdapters.RecStep2TableAdapter()
        Me.RecipeTableAdapter = New dyeing.DyeDbTableAdapters.RecipeTableAdapter()
        Me.Panel12.SuspendLayout()
        CType(Me.RecipeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecStep1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecStep2BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LineX1
        '
        Me.LineX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX1.Location = New System.Drawing.Point(4, 55)
        Me.LineX1.Name = "LineX1"
        Me.LineX1.Size = New System.Drawing.Size(1340, 3)
        Me.LineX1.TabIndex = 91
        '
        'Panel12
        '
        Me.Panel12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Controls.Add(Me.Label9)
        Me.Panel12.Location = New System.Drawing.Point(285, 2)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(741, 53)
        Me.Panel12.TabIndex = 90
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
        Me.Label9.Text = "新增配方"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "色号"
        '
        'Text2
        '
        Me.Text2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "ColorNo", True))
        Me.Text2.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text2.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text2.Location = New System.Drawing.Point(52, 66)
        Me.Text2.Name = "Text2"
        Me.Text2.p_AutoTab = True
        Me.Text2.p_decimal = 3
        Me.Text2.p_oldtext = ""
        Me.Text2.p_RemoveZeros = True
        Me.Text2.P_ValueType = ""
        Me.Text2.Size = New System.Drawing.Size(99, 22)
        Me.Text2.TabIndex = 94
        '
        'RecipeBindingSource
        '
        Me.RecipeBindingSource.DataMember = "Recipe"
        Me.RecipeBindingSource.DataSource = Me.DyeDb
        '
        'DyeDb
        '
        Me.DyeDb.DataSetName = "DyeDb"
        Me.DyeDb.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "客户"
        '
        'txt_cuscode
        '
        Me.txt_cuscode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "CusCode", True))
        Me.txt_cuscode.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_cuscode.Enabled = False
        Me.txt_cuscode.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_cuscode.Location = New System.Drawing.Point(211, 66)
        Me.txt_cuscode.Name = "txt_cuscode"
        Me.txt_cuscode.p_AutoTab = True
        Me.txt_cuscode.p_decimal = 3
        Me.txt_cuscode.p_oldtext = ""
        Me.txt_cuscode.p_RemoveZeros = True
        Me.txt_cuscode.P_ValueType = ""
        Me.txt_cuscode.Size = New System.Drawing.Size(68, 22)
        Me.txt_cuscode.TabIndex = 96
        '
        'txt_cusname
        '
        Me.txt_cusname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "CusName", True))
        Me.txt_cusname.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_cusname.Enabled = False
        Me.txt_cusname.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_cusname.Location = New System.Drawing.Point(279, 66)
        Me.txt_cusname.Name = "txt_cusname"
        Me.txt_cusname.p_AutoTab = True
        Me.txt_cusname.p_decimal = 3
        Me.txt_cusname.p_oldtext = ""
        Me.txt_cusname.p_RemoveZeros = True
        Me.txt_cusname.P_ValueType = ""
        Me.txt_cusname.Size = New System.Drawing.Size(162, 22)
        Me.txt_cusname.TabIndex = 97
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(494, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "原材料"
        '
        'txt_matcode
        '
        Me.txt_matcode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "MatCode", True))
        Me.txt_matcode.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_matcode.Enabled = False
        Me.txt_matcode.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_matcode.Location = New System.Drawing.Point(538, 66)
        Me.txt_matcode.Name = "txt_matcode"
        Me.txt_matcode.p_AutoTab = True
        Me.txt_matcode.p_decimal = 3
        Me.txt_matcode.p_oldtext = ""
        Me.txt_matcode.p_RemoveZeros = True
        Me.txt_matcode.P_ValueType = ""
        Me.txt_matcode.Size = New System.Drawing.Size(68, 22)
        Me.txt_matcode.TabIndex = 99
        '
        'txt_matname
        '
        Me.txt_matname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "MatName", True))
        Me.txt_matname.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_matname.Enabled = False
        Me.txt_matname.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_matname.Location = New System.Drawing.Point(606, 66)
        Me.txt_matname.Name = "txt_matname"
        Me.txt_matname.p_AutoTab = True
        Me.txt_matname.p_decimal = 3
        Me.txt_matname.p_oldtext = ""
        Me.txt_matname.p_RemoveZeros = True
        Me.txt_matname.P_ValueType = ""
        Me.txt_matname.Size = New System.Drawing.Size(179, 22)
        Me.txt_matname.TabIndex = 100
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(823, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "成品颜色"
        '
        'txt_prodcolor
        '
        Me.txt_prodcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "ProdColor", True))
        Me.txt_prodcolor.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_prodcolor.Enabled = False
        Me.txt_prodcolor.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_prodcolor.Location = New System.Drawing.Point(876, 65)
        Me.txt_prodcolor.Name = "txt_prodcolor"
        Me.txt_prodcolor.p_AutoTab = True
        Me.txt_prodcolor.p_decimal = 3
        Me.txt_prodcolor.p_oldtext = ""
        Me.txt_prodcolor.p_RemoveZeros = True
        Me.txt_prodcolor.P_ValueType = ""
        Me.txt_prodcolor.Size = New System.Drawing.Size(99, 22)
        Me.txt_prodcolor.TabIndex = 102
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1014, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "备注"
        '
        'txt_remarks
        '
        Me.txt_remarks.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "RecRemarks", True))
        Me.txt_remarks.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_remarks.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_remarks.Location = New System.Drawing.Point(1048, 66)
        Me.txt_remarks.Name = "txt_remarks"
        Me.txt_remarks.p_AutoTab = True
        Me.txt_remarks.p_decimal = 3
        Me.txt_remarks.p_oldtext = ""
        Me.txt_remarks.p_RemoveZeros = True
        Me.txt_remarks.P_ValueType = ""
        Me.txt_remarks.Size = New System.Drawing.Size(288, 22)
        Me.txt_remarks.TabIndex = 104
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(21, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 14)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "第二步"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(131, 483)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 122
        Me.Label13.Text = "时间"
        '
        'txt_time2
        '
        Me.txt_time2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_time2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "Time2", True))
        Me.txt_time2.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_time2.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_time2.Location = New System.Drawing.Point(163, 478)
        Me.txt_time2.Name = "txt_time2"
        Me.txt_time2.p_AutoTab = True
        Me.txt_time2.p_decimal = 3
        Me.txt_time2.p_oldtext = ""
        Me.txt_time2.p_RemoveZeros = True
        Me.txt_time2.P_ValueType = ""
        Me.txt_time2.Size = New System.Drawing.Size(57, 22)
        Me.txt_time2.TabIndex = 121
        '
        'txt_temp2
        '
        Me.txt_temp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_temp2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "Temp2", True))
        Me.txt_temp2.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_temp2.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_temp2.Location = New System.Drawing.Point(54, 478)
        Me.txt_temp2.Name = "txt_temp2"
        Me.txt_temp2.p_AutoTab = True
        Me.txt_temp2.p_decimal = 3
        Me.txt_temp2.p_oldtext = ""
        Me.txt_temp2.p_RemoveZeros = True
        Me.txt_temp2.P_ValueType = ""
        Me.txt_temp2.Size = New System.Drawing.Size(57, 22)
        Me.txt_temp2.TabIndex = 120
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 483)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 119
        Me.Label14.Text = "温度"
        '
        'btn_refresh
        '
        Me.btn_refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_refresh.Location = New System.Drawing.Point(1179, 620)
        Me.btn_refresh.Name = "btn_refresh"
        Me.btn_refresh.Size = New System.Drawing.Size(75, 32)
        Me.btn_refresh.TabIndex = 125
        Me.btn_refresh.Text = "取消(&C)"
        Me.btn_refresh.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1261, 620)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 124
        Me.Button5.Text = "关闭(&Q)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(1096, 620)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 32)
        Me.btn_Save.TabIndex = 123
        Me.btn_Save.Text = "提交(&T)"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 100)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Grid1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.text_temp1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txt_time1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button12)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button13)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Grid2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txt_time2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txt_temp2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1340, 509)
        Me.SplitContainer1.SplitterDistance = 670
        Me.SplitContainer1.TabIndex = 134
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(495, 5)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(62, 32)
        Me.Button6.TabIndex = 141
        Me.Button6.TabStop = False
        Me.Button6.Text = "新增行"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.Location = New System.Drawing.Point(563, 5)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(88, 32)
        Me.Button9.TabIndex = 136
        Me.Button9.TabStop = False
        Me.Button9.Text = "删除一行"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(18, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 14)
        Me.Label2.TabIndex = 129
        Me.Label2.Text = "第一步"
        '
        'Grid1
        '
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid1.AutoGenerateColumns = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code1, Me.col_model1, Me.col_Name1, Me.col_Units1, Me.col_BasicQyt1, Me.col_Prop1, Me.col_ActualQyt1, Me.StepDataGridViewTextBoxColumn, Me.col_RowNo1, Me.col_DyeCategory1})
        Me.Grid1.DataSource = Me.RecStep1BindingSource
        Me.Grid1.Location = New System.Drawing.Point(5, 41)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.P_columncount = 7
        Me.Grid1.p_RemoveZeros = True
        Me.Grid1.p_rowcount = 0
        Me.Grid1.RowTemplate.Height = 23
        Me.Grid1.Size = New System.Drawing.Size(660, 425)
        Me.Grid1.TabIndex = 128
        '
        'col_code1
        '
        Me.col_code1.DataPropertyName = "DyeCode"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.LightCyan
        Me.col_code1.DefaultCellStyle = DataGridViewCellStyle9
        Me.col_code1.HeaderText = "染料编号"
        Me.col_code1.Name = "col_code1"
        Me.col_code1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_code1.Width = 75
        '
        'col_model1
        '
        Me.col_model1.DataPropertyName = "DyeModel"
        Me.col_model1.HeaderText = "型号"
        Me.col_model1.Name = "col_model1"
        Me.col_model1.ReadOnly = True
        Me.col_model1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_model1.Width = 85
        '
        'col_Name1
        '
        Me.col_Name1.DataPropertyName = "DyeName"
        Me.col_Name1.HeaderText = "名称"
        Me.col_Name1.Name = "col_Name1"
        Me.col_Name1.ReadOnly = True
        Me.col_Name1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Name1.Width = 200
        '
        'col_Units1
        '
        Me.col_Units1.DataPropertyName = "DyeUnits"
        Me.col_Units1.HeaderText = "单位"
        Me.col_Units1.Name = "col_Units1"
        Me.col_Units1.ReadOnly = True
        Me.col_Units1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Units1.Width = 40
        '
        'col_BasicQyt1
        '
        Me.col_BasicQyt1.DataPropertyName = "BasicQyt"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle10.NullValue = Nothing
        Me.col_BasicQyt1.DefaultCellStyle = DataGridViewCellStyle10
        Me.col_BasicQyt1.HeaderText = "基本用量"
        Me.col_BasicQyt1.Name = "col_BasicQyt1"
        Me.col_BasicQyt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_BasicQyt1.Width = 80
        '
        'col_Prop1
        '
        Me.col_Prop1.DataPropertyName = "Proportion"
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.LightCyan
        Me.col_Prop1.DefaultCellStyle = DataGridViewCellStyle11
        Me.col_Prop1.HeaderText = "比例(%)"
        Me.col_Prop1.Name = "col_Prop1"
        Me.col_Prop1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Prop1.Width = 55
        '
        'col_ActualQyt1
        '
        Me.col_ActualQyt1.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle16.Format = "N6"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.col_ActualQyt1.DefaultCellStyle = DataGridViewCellStyle16
        Me.col_ActualQyt1.HeaderText = "实际用量"
        Me.col_ActualQyt1.Name = "col_ActualQyt1"
        Me.col_ActualQyt1.ReadOnly = True
        Me.col_ActualQyt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_ActualQyt1.Width = 80
        '
        'StepDataGridViewTextBoxColumn
        '
        Me.StepDataGridViewTextBoxColumn.DataPropertyName = "Step"
        Me.StepDataGridViewTextBoxColumn.HeaderText = "Step"
        Me.StepDataGridViewTextBoxColumn.Name = "StepDataGridViewTextBoxColumn"
        Me.StepDataGridViewTextBoxColumn.Visible = False
        '
        'col_RowNo1
        '
        Me.col_RowNo1.DataPropertyName = "RowNo"
        Me.col_RowNo1.HeaderText = "RowNo"
        Me.col_RowNo1.Name = "col_RowNo1"
        Me.col_RowNo1.Visible = False
        '
        'col_DyeCategory1
        '
        Me.col_DyeCategory1.DataPropertyName = "DyeCategory"
        Me.col_DyeCategory1.HeaderText = "DyeCategory"
        Me.col_DyeCategory1.Name = "col_DyeCategory1"
        Me.col_DyeCategory1.Visible = False
        '
        'RecStep1BindingSource
        '
        Me.RecStep1BindingSource.DataMember = "RecStep1"
        Me.RecStep1BindingSource.DataSource = Me.DyeDb
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 482)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 130
        Me.Label12.Text = "温度"
        '
        'text_temp1
        '
        Me.text_temp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.text_temp1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "Temp1", True))
        Me.text_temp1.DisabledForeColor = System.Drawing.Color.Gray
        Me.text_temp1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.text_temp1.Location = New System.Drawing.Point(40, 477)
        Me.text_temp1.Name = "text_temp1"
        Me.text_temp1.p_AutoTab = True
        Me.text_temp1.p_decimal = 3
        Me.text_temp1.p_oldtext = ""
        Me.text_temp1.p_RemoveZeros = True
        Me.text_temp1.P_ValueType = ""
        Me.text_temp1.Size = New System.Drawing.Size(57, 22)
        Me.text_temp1.TabIndex = 131
        '
        'txt_time1
        '
        Me.txt_time1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_time1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecipeBindingSource, "Time1", True))
        Me.txt_time1.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_time1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_time1.Location = New System.Drawing.Point(142, 477)
        Me.txt_time1.Name = "txt_time1"
        Me.txt_time1.p_AutoTab = True
        Me.txt_time1.p_decimal = 3
        Me.txt_time1.p_oldtext = ""
        Me.txt_time1.p_RemoveZeros = True
        Me.txt_time1.P_ValueType = ""
        Me.txt_time1.Size = New System.Drawing.Size(57, 22)
        Me.txt_time1.TabIndex = 132
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(109, 482)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 133
        Me.Label11.Text = "时间"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(445, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(39, 32)
        Me.Button2.TabIndex = 135
        Me.Button2.TabStop = False
        Me.Button2.Text = "↓"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(400, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(39, 32)
        Me.Button1.TabIndex = 134
        Me.Button1.TabStop = False
        Me.Button1.Text = "↑"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(499, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 32)
        Me.Button3.TabIndex = 140
        Me.Button3.TabStop = False
        Me.Button3.Text = "新增行"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(567, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(88, 32)
        Me.Button10.TabIndex = 139
        Me.Button10.TabStop = False
        Me.Button10.Text = "删除一行"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.Location = New System.Drawing.Point(441, 5)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(39, 32)
        Me.Button12.TabIndex = 138
        Me.Button12.TabStop = False
        Me.Button12.Text = "↓"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.Location = New System.Drawing.Point(396, 5)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(39, 32)
        Me.Button13.TabIndex = 137
        Me.Button13.TabStop = False
        Me.Button13.Text = "↑"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Grid2
        '
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid2.AutoGenerateColumns = False
        Me.Grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code2, Me.col_model2, Me.col_Name2, Me.col_Units2, Me.col_BasicQyt2, Me.col_Prop2, Me.col_ActualQyt2, Me.col_RowNo2, Me.col_DyeCategory2})
        Me.Grid2.DataSource = Me.RecStep2BindingSource
        Me.Grid2.Location = New System.Drawing.Point(3, 41)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.P_columncount = 7
        Me.Grid2.p_RemoveZeros = True
        Me.Grid2.p_rowcount = 0
        Me.Grid2.RowTemplate.Height = 23
        Me.Grid2.Size = New System.Drawing.Size(652, 425)
        Me.Grid2.TabIndex = 105
        '
        'col_code2
        '
        Me.col_code2.DataPropertyName = "DyeCode"
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.LightCyan
        Me.col_code2.DefaultCellStyle = DataGridViewCellStyle17
        Me.col_code2.HeaderText = "染料编号"
        Me.col_code2.Name = "col_code2"
        Me.col_code2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_code2.Width = 80
        '
        'col_model2
        '
        Me.col_model2.DataPropertyName = "DyeModel"
        Me.col_model2.HeaderText = "型号"
        Me.col_model2.Name = "col_model2"
        Me.col_model2.ReadOnly = True
        Me.col_model2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_model2.Width = 85
        '
        'col_Name2
        '
        Me.col_Name2.DataPropertyName = "DyeName"
        Me.col_Name2.HeaderText = "名称"
        Me.col_Name2.Name = "col_Name2"
        Me.col_Name2.ReadOnly = True
        Me.col_Name2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Name2.Width = 180
        '
        'col_Units2
        '
        Me.col_Units2.DataPropertyName = "DyeUnits"
        Me.col_Units2.HeaderText = "单位"
        Me.col_Units2.Name = "col_Units2"
        Me.col_Units2.ReadOnly = True
        Me.col_Units2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Units2.Width = 45
        '
        'col_BasicQyt2
        '
        Me.col_BasicQyt2.DataPropertyName = "BasicQyt"
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle18.Format = "N6"
        Me.col_BasicQyt2.DefaultCellStyle = DataGridViewCellStyle18
        Me.col_BasicQyt2.HeaderText = "基本用量"
        Me.col_BasicQyt2.Name = "col_BasicQyt2"
        Me.col_BasicQyt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_BasicQyt2.Width = 80
        '
        'col_Prop2
        '
        Me.col_Prop2.DataPropertyName = "Proportion"
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.LightCyan
        Me.col_Prop2.DefaultCellStyle = DataGridViewCellStyle19
        Me.col_Prop2.HeaderText = "比例(%)"
        Me.col_Prop2.Name = "col_Prop2"
        Me.col_Prop2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Prop2.Width = 55
        '
        'col_ActualQyt2
        '
        Me.col_ActualQyt2.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle20.Format = "N6"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.col_ActualQyt2.DefaultCellStyle = DataGridViewCellStyle20
        Me.col_ActualQyt2.HeaderText = "实际用量"
        Me.col_ActualQyt2.Name = "col_ActualQyt2"
        Me.col_ActualQyt2.ReadOnly = True
        Me.col_ActualQyt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_ActualQyt2.Width = 80
        '
        'col_RowNo2
        '
        Me.col_RowNo2.DataPropertyName = "RowNo"
        Me.col_RowNo2.HeaderText = "RowNo"
        Me.col_RowNo2.Name = "col_RowNo2"
        Me.col_RowNo2.Visible = False
        '
        'col_DyeCategory2
        '
        Me.col_DyeCategory2.DataPropertyName = "DyeCategory"
        Me.col_DyeCategory2.HeaderText = "DyeCategory"
        Me.col_DyeCategory2.Name = "col_DyeCategory2"
        Me.col_DyeCategory2.Visible = False
        '
        'RecStep2BindingSource
        '
        Me.RecStep2BindingSource.DataMember = "RecStep2"
        Me.RecStep2BindingSource.DataSource = Me.DyeDb
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(441, 64)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(31, 25)
        Me.Button4.TabIndex = 128
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(785, 64)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(31, 25)
        Me.Button8.TabIndex = 135
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(975, 64)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(31, 25)
        Me.Button11.TabIndex = 136
        Me.Button11.Text = "..."
        Me.Button11.UseVisualStyleBackColor = True
        '
        'RecStep1TableAdapter
        '
        Me.RecStep1TableAdapter.ClearBeforeFill = True
        '
        'RecStep2TableAdapter
        '
        Me.RecStep2TableAdapter.ClearBeforeFill = True
        '
        'RecipeTableAdapter
        '
        Me.RecipeTableAdapter.ClearBeforeFill = True
        '
        'Recipe_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 661)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btn_refresh)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_cuscode)
        Me.Controls.Add(Me.txt_cusname)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_matcode)
        Me.Controls.Add(Me.txt_matname)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_prodcolor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_remarks)
        Me.Controls.Add(Me.LineX1)
        Me.Controls.Add(Me.Panel12)
        Me.Name = "Recipe_Add"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "新增配方"
        Me.Panel12.ResumeLayout(False)
        CType(Me.RecipeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecStep1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecStep2BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LineX1 As TClass.lineX
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text2 As TClass.text
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_cuscode As TClass.text
    Friend WithEvents txt_cusname As TClass.text
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_matcode As TClass.text
    Friend WithEvents txt_matname As TClass.text
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_prodcolor As TClass.text
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_remarks As TClass.text
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_time2 As TClass.text
    Friend WithEvents txt_temp2 As TClass.text
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btn_refresh As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents RecStep1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DyeDb As dyeing.DyeDb
    Friend WithEvents RecStep2BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RecStep1TableAdapter As dyeing.DyeDbTableAdapters.RecStep1TableAdapter
    Friend WithEvents RecStep2TableAdapter As dyeing.DyeDbTableAdapters.RecStep2TableAdapter
    Friend WithEvents Grid2 As TClass.grid
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Grid1 As TClass.grid
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents text_temp1 As TClass.text
    Friend WithEvents txt_time1 As TClass.text
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents RecipeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RecipeTableAdapter As dyeing.DyeDbTableAdapters.RecipeTableAdapter
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents col_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_model1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Units1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_BasicQyt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Prop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_ActualQyt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StepDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_RowNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_DyeCategory1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_code2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_model2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Name2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Units2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_BasicQyt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Prop2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_ActualQyt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_RowNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_DyeCategory2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
