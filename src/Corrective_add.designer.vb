<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Corrective_add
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt_pieces = New TClass.text()
        Me.ProcessBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DyeDb = New dyeing.DyeDb()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_weight = New TClass.text()
        Me.btn_SearchColorNo = New System.Windows.Forms.Button()
        Me.txt_FormNo = New TClass.text()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_MachineNo = New TClass.text()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_ProdName = New TClass.text()
        Me.txt_DyeLotNo = New TClass.text()
        Me.txt_ColorNo = New TClass.text()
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
        Me.LineX1 = New TClass.lineX()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LineX2 = New TClass.lineX()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Grid1 = New TClass.grid()
        Me.ProcStep12BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Step0Radio1 = New System.Windows.Forms.RadioButton()
        Me.Step0Radio2 = New System.Windows.Forms.RadioButton()
        Me.Grid2 = New TClass.grid()
        Me.col_code2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeModelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeUnitsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ActualQyt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeCategoryDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcStep0BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text1 = New TClass.text()
        Me.Text2 = New TClass.text()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Text11 = New TClass.text()
        Me.Text12 = New TClass.text()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ProcStep0TableAdapter = New dyeing.DyeDbTableAdapters.ProcStep0TableAdapter()
        Me.ProcStep12TableAdapter = New dyeing.DyeDbTableAdapters.ProcStep12TableAdapter()
        Me.ProcessTableAdapter = New dyeing.DyeDbTableAdapters.ProcessTableAdapter()
        Me.col_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeModelDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeUnitsDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_BasicQyt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Proportion1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ActualQyt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DyeCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ProcessBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcStep12BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcStep0BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(1031, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 153
        Me.Label25.Text = "件数"
        '
        'txt_pieces
        '
        Me.txt_pieces.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Pieces", True))
        Me.txt_pieces.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_pieces.Enabled = False
        Me.txt_pieces.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_pieces.Location = New System.Drawing.Point(1063, 73)
        Me.txt_pieces.Name = "txt_pieces"
        Me.txt_pieces.p_AutoTab = True
        Me.txt_pieces.p_decimal = 3
        Me.txt_pieces.p_oldtext = ""
        Me.txt_pieces.p_RemoveZeros = True
        Me.txt_pieces.P_ValueType = ""
        Me.txt_pieces.Size = New System.Drawing.Size(60, 22)
        Me.txt_pieces.TabIndex = 154
        '
        'ProcessBindingSource
        '
        Me.ProcessBindingSource.DataMember = "Process"
        Me.ProcessBindingSource.DataSource = Me.DyeDb
        '
        'DyeDb
        '
        Me.DyeDb.DataSetName = "DyeDb"
        Me.DyeDb.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(924, 78)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 151
        Me.Label22.Text = "重量"
        '
        'txt_weight
        '
        Me.txt_weight.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_weight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "weight", True))
        Me.txt_weight.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_weight.Enabled = False
        Me.txt_weight.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_weight.Location = New System.Drawing.Point(956, 73)
        Me.txt_weight.Name = "txt_weight"
        Me.txt_weight.p_AutoTab = True
        Me.txt_weight.p_decimal = 3
        Me.txt_weight.p_oldtext = ""
        Me.txt_weight.p_RemoveZeros = True
        Me.txt_weight.P_ValueType = ""
        Me.txt_weight.Size = New System.Drawing.Size(60, 22)
        Me.txt_weight.TabIndex = 152
        '
        'btn_SearchColorNo
        '
        Me.btn_SearchColorNo.BackColor = System.Drawing.Color.Yellow
        Me.btn_SearchColorNo.Location = New System.Drawing.Point(154, 67)
        Me.btn_SearchColorNo.Name = "btn_SearchColorNo"
        Me.btn_SearchColorNo.Size = New System.Drawing.Size(31, 26)
        Me.btn_SearchColorNo.TabIndex = 143
        Me.btn_SearchColorNo.TabStop = False
        Me.btn_SearchColorNo.Text = "..."
        Me.btn_SearchColorNo.UseVisualStyleBackColor = False
        '
        'txt_FormNo
        '
        Me.txt_FormNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "FormNo", True))
        Me.txt_FormNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_FormNo.Enabled = False
        Me.txt_FormNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_FormNo.Location = New System.Drawing.Point(1202, 101)
        Me.txt_FormNo.Name = "txt_FormNo"
        Me.txt_FormNo.p_AutoTab = True
        Me.txt_FormNo.p_decimal = 3
        Me.txt_FormNo.p_oldtext = ""
        Me.txt_FormNo.p_RemoveZeros = True
        Me.txt_FormNo.P_ValueType = ""
        Me.txt_FormNo.ReadOnly = True
        Me.txt_FormNo.Size = New System.Drawing.Size(129, 22)
        Me.txt_FormNo.TabIndex = 168
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1167, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 167
        Me.Label13.Text = "单号"
        '
        'DatePicker
        '
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(1202, 74)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(129, 21)
        Me.DatePicker.TabIndex = 156
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1143, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 155
        Me.Label12.Text = "开单日期"
        '
        'ComboBox1
        '
        Me.ComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Shift", True))
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"日班", "夜班", "中班"})
        Me.ComboBox1.Location = New System.Drawing.Point(1063, 104)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(60, 20)
        Me.ComboBox1.TabIndex = 166
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1031, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 165
        Me.Label11.Text = "班次"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(924, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 163
        Me.Label10.Text = "机号"
        '
        'txt_MachineNo
        '
        Me.txt_MachineNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "MachineNo", True))
        Me.txt_MachineNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_MachineNo.Enabled = False
        Me.txt_MachineNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_MachineNo.Location = New System.Drawing.Point(956, 103)
        Me.txt_MachineNo.Name = "txt_MachineNo"
        Me.txt_MachineNo.p_AutoTab = True
        Me.txt_MachineNo.p_decimal = 3
        Me.txt_MachineNo.p_oldtext = ""
        Me.txt_MachineNo.p_RemoveZeros = True
        Me.txt_MachineNo.P_ValueType = ""
        Me.txt_MachineNo.Size = New System.Drawing.Size(60, 22)
        Me.txt_MachineNo.TabIndex = 164
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(721, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 148
        Me.Label8.Text = "成品名称"
        '
        'txt_ProdName
        '
        Me.txt_ProdName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "ProdName", True))
        Me.txt_ProdName.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_ProdName.Enabled = False
        Me.txt_ProdName.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_ProdName.Location = New System.Drawing.Point(776, 72)
        Me.txt_ProdName.Name = "txt_ProdName"
        Me.txt_ProdName.p_AutoTab = True
        Me.txt_ProdName.p_decimal = 3
        Me.txt_ProdName.p_oldtext = ""
        Me.txt_ProdName.p_RemoveZeros = True
        Me.txt_ProdName.P_ValueType = ""
        Me.txt_ProdName.Size = New System.Drawing.Size(130, 22)
        Me.txt_ProdName.TabIndex = 149
        '
        'txt_DyeLotNo
        '
        Me.txt_DyeLotNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "DyeLotNo", True))
        Me.txt_DyeLotNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_DyeLotNo.Enabled = False
        Me.txt_DyeLotNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_DyeLotNo.Location = New System.Drawing.Point(55, 102)
        Me.txt_DyeLotNo.Name = "txt_DyeLotNo"
        Me.txt_DyeLotNo.p_AutoTab = True
        Me.txt_DyeLotNo.p_decimal = 3
        Me.txt_DyeLotNo.p_oldtext = ""
        Me.txt_DyeLotNo.p_RemoveZeros = True
        Me.txt_DyeLotNo.P_ValueType = ""
        Me.txt_DyeLotNo.Size = New System.Drawing.Size(99, 22)
        Me.txt_DyeLotNo.TabIndex = 157
        '
        'txt_ColorNo
        '
        Me.txt_ColorNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "ColorNo", True))
        Me.txt_ColorNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_ColorNo.Enabled = False
        Me.txt_ColorNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_ColorNo.Location = New System.Drawing.Point(55, 69)
        Me.txt_ColorNo.Name = "txt_ColorNo"
        Me.txt_ColorNo.p_AutoTab = True
        Me.txt_ColorNo.p_decimal = 3
        Me.txt_ColorNo.p_oldtext = ""
        Me.txt_ColorNo.p_RemoveZeros = True
        Me.txt_ColorNo.P_ValueType = ""
        Me.txt_ColorNo.Size = New System.Drawing.Size(99, 22)
        Me.txt_ColorNo.TabIndex = 141
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(214, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 171
        Me.Label4.Text = "客户"
        '
        'txt_cuscode
        '
        Me.txt_cuscode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "CusCode", True))
        Me.txt_cuscode.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_cuscode.Enabled = False
        Me.txt_cuscode.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_cuscode.Location = New System.Drawing.Point(245, 69)
        Me.txt_cuscode.Name = "txt_cuscode"
        Me.txt_cuscode.p_AutoTab = True
        Me.txt_cuscode.p_decimal = 3
        Me.txt_cuscode.p_oldtext = ""
        Me.txt_cuscode.p_RemoveZeros = True
        Me.txt_cuscode.P_ValueType = ""
        Me.txt_cuscode.ReadOnly = True
        Me.txt_cuscode.Size = New System.Drawing.Size(68, 22)
        Me.txt_cuscode.TabIndex = 144
        '
        'txt_cusname
        '
        Me.txt_cusname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "CusName", True))
        Me.txt_cusname.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_cusname.Enabled = False
        Me.txt_cusname.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_cusname.Location = New System.Drawing.Point(313, 69)
        Me.txt_cusname.Name = "txt_cusname"
        Me.txt_cusname.p_AutoTab = True
        Me.txt_cusname.p_decimal = 3
        Me.txt_cusname.p_oldtext = ""
        Me.txt_cusname.p_RemoveZeros = True
        Me.txt_cusname.P_ValueType = ""
        Me.txt_cusname.ReadOnly = True
        Me.txt_cusname.Size = New System.Drawing.Size(179, 22)
        Me.txt_cusname.TabIndex = 145
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(201, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 158
        Me.Label5.Text = "原材料"
        '
        'txt_matcode
        '
        Me.txt_matcode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "MatCode", True))
        Me.txt_matcode.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_matcode.Enabled = False
        Me.txt_matcode.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_matcode.Location = New System.Drawing.Point(245, 102)
        Me.txt_matcode.Name = "txt_matcode"
        Me.txt_matcode.p_AutoTab = True
        Me.txt_matcode.p_decimal = 3
        Me.txt_matcode.p_oldtext = ""
        Me.txt_matcode.p_RemoveZeros = True
        Me.txt_matcode.P_ValueType = ""
        Me.txt_matcode.ReadOnly = True
        Me.txt_matcode.Size = New System.Drawing.Size(68, 22)
        Me.txt_matcode.TabIndex = 159
        '
        'txt_matname
        '
        Me.txt_matname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "MatName", True))
        Me.txt_matname.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_matname.Enabled = False
        Me.txt_matname.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_matname.Location = New System.Drawing.Point(313, 102)
        Me.txt_matname.Name = "txt_matname"
        Me.txt_matname.p_AutoTab = True
        Me.txt_matname.p_decimal = 3
        Me.txt_matname.p_oldtext = ""
        Me.txt_matname.p_RemoveZeros = True
        Me.txt_matname.P_ValueType = ""
        Me.txt_matname.ReadOnly = True
        Me.txt_matname.Size = New System.Drawing.Size(179, 22)
        Me.txt_matname.TabIndex = 160
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(516, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 146
        Me.Label6.Text = "成品颜色"
        '
        'txt_prodcolor
        '
        Me.txt_prodcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "ProdColor", True))
        Me.txt_prodcolor.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_prodcolor.Enabled = False
        Me.txt_prodcolor.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_prodcolor.Location = New System.Drawing.Point(569, 70)
        Me.txt_prodcolor.Name = "txt_prodcolor"
        Me.txt_prodcolor.p_AutoTab = True
        Me.txt_prodcolor.p_decimal = 3
        Me.txt_prodcolor.p_oldtext = ""
        Me.txt_prodcolor.p_RemoveZeros = True
        Me.txt_prodcolor.P_ValueType = ""
        Me.txt_prodcolor.ReadOnly = True
        Me.txt_prodcolor.Size = New System.Drawing.Size(99, 22)
        Me.txt_prodcolor.TabIndex = 147
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(535, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 161
        Me.Label7.Text = "备注"
        '
        'txt_remarks
        '
        Me.txt_remarks.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Remarks", True))
        Me.txt_remarks.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_remarks.Enabled = False
        Me.txt_remarks.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_remarks.Location = New System.Drawing.Point(569, 102)
        Me.txt_remarks.Name = "txt_remarks"
        Me.txt_remarks.p_AutoTab = True
        Me.txt_remarks.p_decimal = 3
        Me.txt_remarks.p_oldtext = ""
        Me.txt_remarks.p_RemoveZeros = True
        Me.txt_remarks.P_ValueType = ""
        Me.txt_remarks.Size = New System.Drawing.Size(337, 22)
        Me.txt_remarks.TabIndex = 162
        '
        'LineX1
        '
        Me.LineX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX1.Location = New System.Drawing.Point(5, 55)
        Me.LineX1.Name = "LineX1"
        Me.LineX1.Size = New System.Drawing.Size(1340, 3)
        Me.LineX1.TabIndex = 170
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
        Me.Panel12.TabIndex = 169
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
        Me.Label9.Text = "新加修单"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "缸号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 173
        Me.Label3.Text = "色号"
        '
        'LineX2
        '
        Me.LineX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX2.Location = New System.Drawing.Point(5, 129)
        Me.LineX2.Name = "LineX2"
        Me.LineX2.Size = New System.Drawing.Size(1340, 3)
        Me.LineX2.TabIndex = 174
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(983, 629)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox1.TabIndex = 180
        Me.CheckBox1.Text = "提交后打印"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(1175, 621)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 32)
        Me.Button6.TabIndex = 179
        Me.Button6.Text = "打印预览"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1256, 621)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 178
        Me.Button5.Text = "关闭(&Q)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(1094, 621)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 32)
        Me.btn_Save.TabIndex = 177
        Me.btn_Save.Text = "提交(&T)"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 135)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Grid1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Grid2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1328, 474)
        Me.SplitContainer1.SplitterDistance = 787
        Me.SplitContainer1.TabIndex = 181
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.ProcessBindingSource, "isNotProportion", True))
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(362, 13)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(204, 16)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "不按比例计算，直接输入生产用量"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(98, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 25)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "新增行"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(167, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 25)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "删除行"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(1, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 14)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "染色配方"
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid1.AutoGenerateColumns = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code1, Me.DyeModelDataGridViewTextBoxColumn1, Me.DyeNameDataGridViewTextBoxColumn1, Me.DyeUnitsDataGridViewTextBoxColumn1, Me.col_BasicQyt1, Me.col_Proportion1, Me.Col_ActualQyt1, Me.col_DyeCategory})
        Me.Grid1.DataSource = Me.ProcStep12BindingSource
        Me.Grid1.Location = New System.Drawing.Point(4, 38)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.NextColNotReadonly = False
        Me.Grid1.P_columncount = 7
        Me.Grid1.p_RemoveZeros = True
        Me.Grid1.p_rowcount = 0
        Me.Grid1.PassEnterToNextCol = False
        Me.Grid1.RowTemplate.Height = 23
        Me.Grid1.Size = New System.Drawing.Size(780, 432)
        Me.Grid1.TabIndex = 3
        '
        'ProcStep12BindingSource
        '
        Me.ProcStep12BindingSource.DataMember = "ProcStep12"
        Me.ProcStep12BindingSource.DataSource = Me.DyeDb
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(99, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 25)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "新增行"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(168, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 25)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "删除行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(5, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "前处理"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Step0Radio1)
        Me.Panel1.Controls.Add(Me.Step0Radio2)
        Me.Panel1.Location = New System.Drawing.Point(316, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(214, 26)
        Me.Panel1.TabIndex = 8
        '
        'Step0Radio1
        '
        Me.Step0Radio1.AutoSize = True
        Me.Step0Radio1.Checked = True
        Me.Step0Radio1.Location = New System.Drawing.Point(10, 5)
        Me.Step0Radio1.Name = "Step0Radio1"
        Me.Step0Radio1.Size = New System.Drawing.Size(83, 16)
        Me.Step0Radio1.TabIndex = 0
        Me.Step0Radio1.TabStop = True
        Me.Step0Radio1.Text = "打印最前面"
        Me.Step0Radio1.UseVisualStyleBackColor = True
        '
        'Step0Radio2
        '
        Me.Step0Radio2.AutoSize = True
        Me.Step0Radio2.Location = New System.Drawing.Point(112, 5)
        Me.Step0Radio2.Name = "Step0Radio2"
        Me.Step0Radio2.Size = New System.Drawing.Size(95, 16)
        Me.Step0Radio2.TabIndex = 1
        Me.Step0Radio2.Text = "打印在最后面"
        Me.Step0Radio2.UseVisualStyleBackColor = True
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
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code2, Me.DyeModelDataGridViewTextBoxColumn, Me.DyeNameDataGridViewTextBoxColumn, Me.DyeUnitsDataGridViewTextBoxColumn, Me.Col_ActualQyt2, Me.DyeCategoryDataGridViewTextBoxColumn})
        Me.Grid2.DataSource = Me.ProcStep0BindingSource
        Me.Grid2.Location = New System.Drawing.Point(2, 38)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.NextColNotReadonly = False
        Me.Grid2.P_columncount = 5
        Me.Grid2.p_RemoveZeros = True
        Me.Grid2.p_rowcount = 0
        Me.Grid2.PassEnterToNextCol = False
        Me.Grid2.RowTemplate.Height = 23
        Me.Grid2.Size = New System.Drawing.Size(532, 432)
        Me.Grid2.TabIndex = 1
        '
        'col_code2
        '
        Me.col_code2.DataPropertyName = "DyeCode"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.col_code2.DefaultCellStyle = DataGridViewCellStyle1
        Me.col_code2.HeaderText = "助剂编号"
        Me.col_code2.Name = "col_code2"
        Me.col_code2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_code2.Width = 70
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
        Me.DyeNameDataGridViewTextBoxColumn.Width = 170
        '
        'DyeUnitsDataGridViewTextBoxColumn
        '
        Me.DyeUnitsDataGridViewTextBoxColumn.DataPropertyName = "DyeUnits"
        Me.DyeUnitsDataGridViewTextBoxColumn.HeaderText = "单位"
        Me.DyeUnitsDataGridViewTextBoxColumn.Name = "DyeUnitsDataGridViewTextBoxColumn"
        Me.DyeUnitsDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeUnitsDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeUnitsDataGridViewTextBoxColumn.Width = 40
        '
        'Col_ActualQyt2
        '
        Me.Col_ActualQyt2.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle8.Format = "N6"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Col_ActualQyt2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col_ActualQyt2.HeaderText = "生产用量"
        Me.Col_ActualQyt2.Name = "Col_ActualQyt2"
        Me.Col_ActualQyt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_ActualQyt2.Width = 80
        '
        'DyeCategoryDataGridViewTextBoxColumn
        '
        Me.DyeCategoryDataGridViewTextBoxColumn.DataPropertyName = "DyeCategory"
        Me.DyeCategoryDataGridViewTextBoxColumn.HeaderText = "DyeCategory"
        Me.DyeCategoryDataGridViewTextBoxColumn.Name = "DyeCategoryDataGridViewTextBoxColumn"
        Me.DyeCategoryDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeCategoryDataGridViewTextBoxColumn.Visible = False
        '
        'ProcStep0BindingSource
        '
        Me.ProcStep0BindingSource.DataMember = "ProcStep0"
        Me.ProcStep0BindingSource.DataSource = Me.DyeDb
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(707, 631)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 192
        Me.Label23.Text = "时间"
        '
        'Text1
        '
        Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Time0", True))
        Me.Text1.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text1.Enabled = False
        Me.Text1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.Location = New System.Drawing.Point(740, 626)
        Me.Text1.Name = "Text1"
        Me.Text1.p_AutoTab = True
        Me.Text1.p_decimal = 3
        Me.Text1.p_oldtext = ""
        Me.Text1.p_RemoveZeros = True
        Me.Text1.P_ValueType = ""
        Me.Text1.Size = New System.Drawing.Size(57, 22)
        Me.Text1.TabIndex = 193
        '
        'Text2
        '
        Me.Text2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Temp0", True))
        Me.Text2.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text2.Enabled = False
        Me.Text2.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text2.Location = New System.Drawing.Point(642, 626)
        Me.Text2.Name = "Text2"
        Me.Text2.p_AutoTab = True
        Me.Text2.p_decimal = 3
        Me.Text2.p_oldtext = ""
        Me.Text2.p_RemoveZeros = True
        Me.Text2.P_ValueType = ""
        Me.Text2.Size = New System.Drawing.Size(57, 22)
        Me.Text2.TabIndex = 191
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(567, 631)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 12)
        Me.Label24.TabIndex = 190
        Me.Label24.Text = "前处理 温度"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(134, 631)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 184
        Me.Label19.Text = "时间"
        '
        'Text11
        '
        Me.Text11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Time1", True))
        Me.Text11.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text11.Enabled = False
        Me.Text11.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text11.Location = New System.Drawing.Point(167, 626)
        Me.Text11.Name = "Text11"
        Me.Text11.p_AutoTab = True
        Me.Text11.p_decimal = 3
        Me.Text11.p_oldtext = ""
        Me.Text11.p_RemoveZeros = True
        Me.Text11.P_ValueType = ""
        Me.Text11.Size = New System.Drawing.Size(57, 22)
        Me.Text11.TabIndex = 185
        '
        'Text12
        '
        Me.Text12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text12.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Temp1", True))
        Me.Text12.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text12.Enabled = False
        Me.Text12.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text12.Location = New System.Drawing.Point(65, 626)
        Me.Text12.Name = "Text12"
        Me.Text12.p_AutoTab = True
        Me.Text12.p_decimal = 3
        Me.Text12.p_oldtext = ""
        Me.Text12.p_RemoveZeros = True
        Me.Text12.P_ValueType = ""
        Me.Text12.Size = New System.Drawing.Size(57, 22)
        Me.Text12.TabIndex = 183
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 631)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 182
        Me.Label21.Text = "染色温度"
        '
        'ProcStep0TableAdapter
        '
        Me.ProcStep0TableAdapter.ClearBeforeFill = True
        '
        'ProcStep12TableAdapter
        '
        Me.ProcStep12TableAdapter.ClearBeforeFill = True
        '
        'ProcessTableAdapter
        '
        Me.ProcessTableAdapter.ClearBeforeFill = True
        '
        'col_code1
        '
        Me.col_code1.DataPropertyName = "DyeCode"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.col_code1.DefaultCellStyle = DataGridViewCellStyle9
        Me.col_code1.HeaderText = "染料编号"
        Me.col_code1.Name = "col_code1"
        Me.col_code1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_code1.Width = 80
        '
        'DyeModelDataGridViewTextBoxColumn1
        '
        Me.DyeModelDataGridViewTextBoxColumn1.DataPropertyName = "DyeModel"
        Me.DyeModelDataGridViewTextBoxColumn1.HeaderText = "型号"
        Me.DyeModelDataGridViewTextBoxColumn1.Name = "DyeModelDataGridViewTextBoxColumn1"
        Me.DyeModelDataGridViewTextBoxColumn1.ReadOnly = True
        Me.DyeModelDataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DyeNameDataGridViewTextBoxColumn1
        '
        Me.DyeNameDataGridViewTextBoxColumn1.DataPropertyName = "DyeName"
        Me.DyeNameDataGridViewTextBoxColumn1.HeaderText = "名称"
        Me.DyeNameDataGridViewTextBoxColumn1.Name = "DyeNameDataGridViewTextBoxColumn1"
        Me.DyeNameDataGridViewTextBoxColumn1.ReadOnly = True
        Me.DyeNameDataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeNameDataGridViewTextBoxColumn1.Width = 200
        '
        'DyeUnitsDataGridViewTextBoxColumn1
        '
        Me.DyeUnitsDataGridViewTextBoxColumn1.DataPropertyName = "DyeUnits"
        Me.DyeUnitsDataGridViewTextBoxColumn1.HeaderText = "单位"
        Me.DyeUnitsDataGridViewTextBoxColumn1.Name = "DyeUnitsDataGridViewTextBoxColumn1"
        Me.DyeUnitsDataGridViewTextBoxColumn1.ReadOnly = True
        Me.DyeUnitsDataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeUnitsDataGridViewTextBoxColumn1.Width = 40
        '
        'col_BasicQyt1
        '
        Me.col_BasicQyt1.DataPropertyName = "BasicQyt"
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle14.Format = "N6"
        Me.col_BasicQyt1.DefaultCellStyle = DataGridViewCellStyle14
        Me.col_BasicQyt1.HeaderText = "基本用量"
        Me.col_BasicQyt1.Name = "col_BasicQyt1"
        Me.col_BasicQyt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_Proportion1
        '
        Me.col_Proportion1.DataPropertyName = "Proportion"
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.col_Proportion1.DefaultCellStyle = DataGridViewCellStyle15
        Me.col_Proportion1.HeaderText = "比例(%)"
        Me.col_Proportion1.Name = "col_Proportion1"
        Me.col_Proportion1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Proportion1.Width = 70
        '
        'Col_ActualQyt1
        '
        Me.Col_ActualQyt1.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle16.Format = "N6"
        Me.Col_ActualQyt1.DefaultCellStyle = DataGridViewCellStyle16
        Me.Col_ActualQyt1.HeaderText = "生产用量"
        Me.Col_ActualQyt1.Name = "Col_ActualQyt1"
        Me.Col_ActualQyt1.ReadOnly = True
        Me.Col_ActualQyt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_DyeCategory
        '
        Me.col_DyeCategory.DataPropertyName = "DyeCategory"
        Me.col_DyeCategory.HeaderText = "DyeCategory"
        Me.col_DyeCategory.Name = "col_DyeCategory"
        Me.col_DyeCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_DyeCategory.Visible = False
        '
        'Corrective_add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 661)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.Text12)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.LineX2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txt_pieces)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txt_weight)
        Me.Controls.Add(Me.btn_SearchColorNo)
        Me.Controls.Add(Me.txt_FormNo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_MachineNo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_ProdName)
        Me.Controls.Add(Me.txt_DyeLotNo)
        Me.Controls.Add(Me.txt_ColorNo)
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
        Me.Name = "Corrective_add"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "新加修单"
        CType(Me.ProcessBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcStep12BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcStep0BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txt_pieces As TClass.text
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_weight As TClass.text
    Friend WithEvents btn_SearchColorNo As System.Windows.Forms.Button
    Friend WithEvents txt_FormNo As TClass.text
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_MachineNo As TClass.text
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_ProdName As TClass.text
    Friend WithEvents txt_DyeLotNo As TClass.text
    Friend WithEvents txt_ColorNo As TClass.text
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
    Friend WithEvents LineX1 As TClass.lineX
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LineX2 As TClass.lineX
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Grid2 As TClass.grid
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Grid1 As TClass.grid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Step0Radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents Step0Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Text1 As TClass.text
    Friend WithEvents Text2 As TClass.text
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Text11 As TClass.text
    Friend WithEvents Text12 As TClass.text
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ProcessBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DyeDb As dyeing.DyeDb
    Friend WithEvents ProcStep0BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ProcStep12BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ProcStep0TableAdapter As dyeing.DyeDbTableAdapters.ProcStep0TableAdapter
    Friend WithEvents ProcStep12TableAdapter As dyeing.DyeDbTableAdapters.ProcStep12TableAdapter
    Friend WithEvents ProcessTableAdapter As dyeing.DyeDbTableAdapters.ProcessTableAdapter
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents col_code2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeModelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeUnitsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ActualQyt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeCategoryDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeModelDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeNameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DyeUnitsDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_BasicQyt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Proportion1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ActualQyt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_DyeCategory As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
