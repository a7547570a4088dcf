Partial Class Process_Add
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LineX1 = New TClass.lineX()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_ColorNo = New TClass.text()
        Me.ProcessBindingSource = New System.Windows.Forms.BindingSource(Me.components)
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_DyeLotNo = New TClass.text()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_ProdName = New TClass.text()
        Me.btn_ProdName = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_MachineNo = New TClass.text()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_FormNo = New TClass.text()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Grid1 = New TClass.grid()
        Me.ProcStep12BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Grid2 = New TClass.grid()
        Me.col_code2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_model2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Name2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Units2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ActualQyt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcStep0BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Step0Radio1 = New System.Windows.Forms.RadioButton()
        Me.Step0Radio2 = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Grid3 = New TClass.grid()
        Me.col_code3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeNameDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeUnitsDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActualQytDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcStep3BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Step3Radio1 = New System.Windows.Forms.RadioButton()
        Me.Step3Radio2 = New System.Windows.Forms.RadioButton()
        Me.LineX2 = New TClass.lineX()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text13 = New TClass.text()
        Me.Text14 = New TClass.text()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Text11 = New TClass.text()
        Me.Text12 = New TClass.text()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btn_SearchColorNo = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_weight = New TClass.text()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text1 = New TClass.text()
        Me.Text2 = New TClass.text()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt_pieces = New TClass.text()
        Me.ProcStep0TableAdapter = New dyeing.DyeDbTableAdapters.ProcStep0TableAdapter()
        Me.ProcessTableAdapter = New dyeing.DyeDbTableAdapters.ProcessTableAdapter()
        Me.ProcStep12TableAdapter = New dyeing.DyeDbTableAdapters.ProcStep12TableAdapter()
        Me.ProcStep3TableAdapter = New dyeing.DyeDbTableAdapters.ProcStep3TableAdapter()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.stepName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DyeCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeModelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DyeUnitsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BasicQytDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Proportion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActualQytDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Step = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_DyeCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel12.SuspendLayout()
        CType(Me.ProcessBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcStep12BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcStep0BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcStep3BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LineX1
        '
        Me.LineX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX1.Location = New System.Drawing.Point(4, 53)
        Me.LineX1.Name = "LineX1"
        Me.LineX1.Size = New System.Drawing.Size(1340, 3)
        Me.LineX1.TabIndex = 92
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
        Me.Panel12.TabIndex = 91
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
        Me.Label9.Text = "新工艺单"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 137
        Me.Label3.Text = "色号"
        '
        'txt_ColorNo
        '
        Me.txt_ColorNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "ColorNo", True))
        Me.txt_ColorNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_ColorNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_ColorNo.Location = New System.Drawing.Point(54, 67)
        Me.txt_ColorNo.Name = "txt_ColorNo"
        Me.txt_ColorNo.p_AutoTab = True
        Me.txt_ColorNo.p_decimal = 3
        Me.txt_ColorNo.p_oldtext = ""
        Me.txt_ColorNo.p_RemoveZeros = True
        Me.txt_ColorNo.P_ValueType = ""
        Me.txt_ColorNo.Size = New System.Drawing.Size(99, 22)
        Me.txt_ColorNo.TabIndex = 0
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(213, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "客户"
        '
        'txt_cuscode
        '
        Me.txt_cuscode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "CusCode", True))
        Me.txt_cuscode.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_cuscode.Enabled = False
        Me.txt_cuscode.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_cuscode.Location = New System.Drawing.Point(244, 67)
        Me.txt_cuscode.Name = "txt_cuscode"
        Me.txt_cuscode.p_AutoTab = True
        Me.txt_cuscode.p_decimal = 3
        Me.txt_cuscode.p_oldtext = ""
        Me.txt_cuscode.p_RemoveZeros = True
        Me.txt_cuscode.P_ValueType = ""
        Me.txt_cuscode.ReadOnly = True
        Me.txt_cuscode.Size = New System.Drawing.Size(68, 22)
        Me.txt_cuscode.TabIndex = 2
        '
        'txt_cusname
        '
        Me.txt_cusname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "CusName", True))
        Me.txt_cusname.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_cusname.Enabled = False
        Me.txt_cusname.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_cusname.Location = New System.Drawing.Point(312, 67)
        Me.txt_cusname.Name = "txt_cusname"
        Me.txt_cusname.p_AutoTab = True
        Me.txt_cusname.p_decimal = 3
        Me.txt_cusname.p_oldtext = ""
        Me.txt_cusname.p_RemoveZeros = True
        Me.txt_cusname.P_ValueType = ""
        Me.txt_cusname.ReadOnly = True
        Me.txt_cusname.Size = New System.Drawing.Size(179, 22)
        Me.txt_cusname.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(200, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "原材料"
        '
        'txt_matcode
        '
        Me.txt_matcode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "MatCode", True))
        Me.txt_matcode.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_matcode.Enabled = False
        Me.txt_matcode.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_matcode.Location = New System.Drawing.Point(244, 100)
        Me.txt_matcode.Name = "txt_matcode"
        Me.txt_matcode.p_AutoTab = True
        Me.txt_matcode.p_decimal = 3
        Me.txt_matcode.p_oldtext = ""
        Me.txt_matcode.p_RemoveZeros = True
        Me.txt_matcode.P_ValueType = ""
        Me.txt_matcode.ReadOnly = True
        Me.txt_matcode.Size = New System.Drawing.Size(68, 22)
        Me.txt_matcode.TabIndex = 16
        '
        'txt_matname
        '
        Me.txt_matname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "MatName", True))
        Me.txt_matname.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_matname.Enabled = False
        Me.txt_matname.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_matname.Location = New System.Drawing.Point(312, 100)
        Me.txt_matname.Name = "txt_matname"
        Me.txt_matname.p_AutoTab = True
        Me.txt_matname.p_decimal = 3
        Me.txt_matname.p_oldtext = ""
        Me.txt_matname.p_RemoveZeros = True
        Me.txt_matname.P_ValueType = ""
        Me.txt_matname.ReadOnly = True
        Me.txt_matname.Size = New System.Drawing.Size(179, 22)
        Me.txt_matname.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(515, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "成品颜色"
        '
        'txt_prodcolor
        '
        Me.txt_prodcolor.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "ProdColor", True))
        Me.txt_prodcolor.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_prodcolor.Enabled = False
        Me.txt_prodcolor.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_prodcolor.Location = New System.Drawing.Point(568, 68)
        Me.txt_prodcolor.Name = "txt_prodcolor"
        Me.txt_prodcolor.p_AutoTab = True
        Me.txt_prodcolor.p_decimal = 3
        Me.txt_prodcolor.p_oldtext = ""
        Me.txt_prodcolor.p_RemoveZeros = True
        Me.txt_prodcolor.P_ValueType = ""
        Me.txt_prodcolor.ReadOnly = True
        Me.txt_prodcolor.Size = New System.Drawing.Size(99, 22)
        Me.txt_prodcolor.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(534, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "备注"
        '
        'txt_remarks
        '
        Me.txt_remarks.CausesValidation = False
        Me.txt_remarks.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Remarks", True))
        Me.txt_remarks.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_remarks.Enabled = False
        Me.txt_remarks.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_remarks.Location = New System.Drawing.Point(568, 100)
        Me.txt_remarks.Name = "txt_remarks"
        Me.txt_remarks.p_AutoTab = True
        Me.txt_remarks.p_decimal = 3
        Me.txt_remarks.p_oldtext = ""
        Me.txt_remarks.p_RemoveZeros = True
        Me.txt_remarks.P_ValueType = ""
        Me.txt_remarks.Size = New System.Drawing.Size(337, 22)
        Me.txt_remarks.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "缸号"
        '
        'txt_DyeLotNo
        '
        Me.txt_DyeLotNo.CausesValidation = False
        Me.txt_DyeLotNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "DyeLotNO", True))
        Me.txt_DyeLotNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_DyeLotNo.Enabled = False
        Me.txt_DyeLotNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_DyeLotNo.Location = New System.Drawing.Point(54, 100)
        Me.txt_DyeLotNo.Name = "txt_DyeLotNo"
        Me.txt_DyeLotNo.p_AutoTab = True
        Me.txt_DyeLotNo.p_decimal = 3
        Me.txt_DyeLotNo.p_oldtext = ""
        Me.txt_DyeLotNo.p_RemoveZeros = True
        Me.txt_DyeLotNo.P_ValueType = ""
        Me.txt_DyeLotNo.Size = New System.Drawing.Size(99, 22)
        Me.txt_DyeLotNo.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(720, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "成品名称"
        '
        'txt_ProdName
        '
        Me.txt_ProdName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "ProdName", True))
        Me.txt_ProdName.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_ProdName.Enabled = False
        Me.txt_ProdName.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_ProdName.Location = New System.Drawing.Point(775, 70)
        Me.txt_ProdName.Name = "txt_ProdName"
        Me.txt_ProdName.p_AutoTab = True
        Me.txt_ProdName.p_decimal = 3
        Me.txt_ProdName.p_oldtext = ""
        Me.txt_ProdName.p_RemoveZeros = True
        Me.txt_ProdName.P_ValueType = ""
        Me.txt_ProdName.Size = New System.Drawing.Size(99, 22)
        Me.txt_ProdName.TabIndex = 7
        '
        'btn_ProdName
        '
        Me.btn_ProdName.Enabled = False
        Me.btn_ProdName.Location = New System.Drawing.Point(874, 68)
        Me.btn_ProdName.Name = "btn_ProdName"
        Me.btn_ProdName.Size = New System.Drawing.Size(31, 25)
        Me.btn_ProdName.TabIndex = 8
        Me.btn_ProdName.TabStop = False
        Me.btn_ProdName.Text = "..."
        Me.btn_ProdName.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(923, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "机号"
        '
        'txt_MachineNo
        '
        Me.txt_MachineNo.CausesValidation = False
        Me.txt_MachineNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "MachineNo", True))
        Me.txt_MachineNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_MachineNo.Enabled = False
        Me.txt_MachineNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_MachineNo.Location = New System.Drawing.Point(955, 101)
        Me.txt_MachineNo.Name = "txt_MachineNo"
        Me.txt_MachineNo.p_AutoTab = True
        Me.txt_MachineNo.p_decimal = 3
        Me.txt_MachineNo.p_oldtext = ""
        Me.txt_MachineNo.p_RemoveZeros = True
        Me.txt_MachineNo.P_ValueType = ""
        Me.txt_MachineNo.Size = New System.Drawing.Size(60, 22)
        Me.txt_MachineNo.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1030, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "班次"
        '
        'ComboBox1
        '
        Me.ComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Shift", True))
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"日班", "夜班", "中班"})
        Me.ComboBox1.Location = New System.Drawing.Point(1062, 102)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(60, 20)
        Me.ComboBox1.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1142, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "开单日期"
        '
        'DatePicker
        '
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(1201, 72)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(129, 21)
        Me.DatePicker.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1166, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "单号"
        '
        'txt_FormNo
        '
        Me.txt_FormNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "FormNo", True))
        Me.txt_FormNo.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_FormNo.Enabled = False
        Me.txt_FormNo.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_FormNo.Location = New System.Drawing.Point(1201, 99)
        Me.txt_FormNo.Name = "txt_FormNo"
        Me.txt_FormNo.p_AutoTab = True
        Me.txt_FormNo.p_decimal = 3
        Me.txt_FormNo.p_oldtext = ""
        Me.txt_FormNo.p_RemoveZeros = True
        Me.txt_FormNo.P_ValueType = ""
        Me.txt_FormNo.ReadOnly = True
        Me.txt_FormNo.Size = New System.Drawing.Size(129, 22)
        Me.txt_FormNo.TabIndex = 25
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 137)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Grid1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1326, 474)
        Me.SplitContainer1.SplitterDistance = 786
        Me.SplitContainer1.TabIndex = 165
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(2, 11)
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
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stepName, Me.col_DyeCode, Me.DyeModelDataGridViewTextBoxColumn, Me.DyeNameDataGridViewTextBoxColumn, Me.DyeUnitsDataGridViewTextBoxColumn, Me.BasicQytDataGridViewTextBoxColumn, Me.col_Proportion, Me.ActualQytDataGridViewTextBoxColumn, Me.col_Step, Me.col_DyeCategory})
        Me.Grid1.DataSource = Me.ProcStep12BindingSource
        Me.Grid1.Location = New System.Drawing.Point(0, 34)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.NextColNotReadonly = False
        Me.Grid1.P_columncount = 8
        Me.Grid1.p_RemoveZeros = True
        Me.Grid1.p_rowcount = 0
        Me.Grid1.PassEnterToNextCol = False
        Me.Grid1.RowTemplate.Height = 23
        Me.Grid1.Size = New System.Drawing.Size(784, 438)
        Me.Grid1.TabIndex = 1
        '
        'ProcStep12BindingSource
        '
        Me.ProcStep12BindingSource.DataMember = "ProcStep12"
        Me.ProcStep12BindingSource.DataSource = Me.DyeDb
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(1, 1)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Grid2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Button4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Grid3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer2.Size = New System.Drawing.Size(532, 471)
        Me.SplitContainer2.SplitterDistance = 282
        Me.SplitContainer2.TabIndex = 10
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(97, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 25)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "新增行"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 25)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "删除行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Grid2
        '
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid2.AutoGenerateColumns = False
        Me.Grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code2, Me.col_model2, Me.col_Name2, Me.col_Units2, Me.Col_ActualQyt2})
        Me.Grid2.DataSource = Me.ProcStep0BindingSource
        Me.Grid2.Location = New System.Drawing.Point(0, 33)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.NextColNotReadonly = False
        Me.Grid2.P_columncount = 5
        Me.Grid2.p_rowcount = 0
        Me.Grid2.PassEnterToNextCol = False
        Me.Grid2.RowTemplate.Height = 23
        Me.Grid2.Size = New System.Drawing.Size(532, 246)
        Me.Grid2.TabIndex = 3
        '
        'col_code2
        '
        Me.col_code2.DataPropertyName = "DyeCode"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Format = "N2"
        Me.col_code2.DefaultCellStyle = DataGridViewCellStyle1
        Me.col_code2.HeaderText = "助剂编号"
        Me.col_code2.Name = "col_code2"
        Me.col_code2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_code2.Width = 75
        '
        'col_model2
        '
        Me.col_model2.DataPropertyName = "DyeModel"
        Me.col_model2.HeaderText = "型号"
        Me.col_model2.Name = "col_model2"
        Me.col_model2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_Name2
        '
        Me.col_Name2.DataPropertyName = "DyeName"
        Me.col_Name2.HeaderText = "名称"
        Me.col_Name2.Name = "col_Name2"
        Me.col_Name2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Name2.Width = 190
        '
        'col_Units2
        '
        Me.col_Units2.DataPropertyName = "DyeUnits"
        Me.col_Units2.HeaderText = "单位"
        Me.col_Units2.Name = "col_Units2"
        Me.col_Units2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Units2.Width = 40
        '
        'Col_ActualQyt2
        '
        Me.Col_ActualQyt2.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Col_ActualQyt2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Col_ActualQyt2.HeaderText = "生产用量"
        Me.Col_ActualQyt2.Name = "Col_ActualQyt2"
        Me.Col_ActualQyt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_ActualQyt2.Width = 80
        '
        'ProcStep0BindingSource
        '
        Me.ProcStep0BindingSource.DataMember = "ProcStep0"
        Me.ProcStep0BindingSource.DataSource = Me.DyeDb
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(3, 10)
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
        Me.Panel1.Location = New System.Drawing.Point(313, 4)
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
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(97, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 25)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "新增行"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Grid3
        '
        Me.Grid3.AllowUserToDeleteRows = False
        Me.Grid3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid3.AutoGenerateColumns = False
        Me.Grid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_code3, Me.DyeModel, Me.DyeNameDataGridViewTextBoxColumn2, Me.DyeUnitsDataGridViewTextBoxColumn2, Me.ActualQytDataGridViewTextBoxColumn2})
        Me.Grid3.DataSource = Me.ProcStep3BindingSource
        Me.Grid3.Location = New System.Drawing.Point(0, 32)
        Me.Grid3.Name = "Grid3"
        Me.Grid3.NextColNotReadonly = False
        Me.Grid3.P_columncount = 5
        Me.Grid3.p_rowcount = 0
        Me.Grid3.PassEnterToNextCol = False
        Me.Grid3.RowTemplate.Height = 23
        Me.Grid3.Size = New System.Drawing.Size(532, 153)
        Me.Grid3.TabIndex = 4
        '
        'col_code3
        '
        Me.col_code3.DataPropertyName = "DyeCode"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.NullValue = Nothing
        Me.col_code3.DefaultCellStyle = DataGridViewCellStyle3
        Me.col_code3.HeaderText = "助剂编号"
        Me.col_code3.Name = "col_code3"
        Me.col_code3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_code3.Width = 75
        '
        'DyeModel
        '
        Me.DyeModel.DataPropertyName = "DyeModel"
        Me.DyeModel.HeaderText = "型号"
        Me.DyeModel.Name = "DyeModel"
        Me.DyeModel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DyeNameDataGridViewTextBoxColumn2
        '
        Me.DyeNameDataGridViewTextBoxColumn2.DataPropertyName = "DyeName"
        Me.DyeNameDataGridViewTextBoxColumn2.HeaderText = "名称"
        Me.DyeNameDataGridViewTextBoxColumn2.Name = "DyeNameDataGridViewTextBoxColumn2"
        Me.DyeNameDataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeNameDataGridViewTextBoxColumn2.Width = 190
        '
        'DyeUnitsDataGridViewTextBoxColumn2
        '
        Me.DyeUnitsDataGridViewTextBoxColumn2.DataPropertyName = "DyeUnits"
        Me.DyeUnitsDataGridViewTextBoxColumn2.HeaderText = "单位"
        Me.DyeUnitsDataGridViewTextBoxColumn2.Name = "DyeUnitsDataGridViewTextBoxColumn2"
        Me.DyeUnitsDataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeUnitsDataGridViewTextBoxColumn2.Width = 40
        '
        'ActualQytDataGridViewTextBoxColumn2
        '
        Me.ActualQytDataGridViewTextBoxColumn2.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.ActualQytDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.ActualQytDataGridViewTextBoxColumn2.HeaderText = "生产用量"
        Me.ActualQytDataGridViewTextBoxColumn2.Name = "ActualQytDataGridViewTextBoxColumn2"
        Me.ActualQytDataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ActualQytDataGridViewTextBoxColumn2.Width = 80
        '
        'ProcStep3BindingSource
        '
        Me.ProcStep3BindingSource.DataMember = "ProcStep3"
        Me.ProcStep3BindingSource.DataSource = Me.DyeDb
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(166, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 25)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "删除行"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(13, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 14)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "其它助剂"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Step3Radio1)
        Me.Panel2.Controls.Add(Me.Step3Radio2)
        Me.Panel2.Location = New System.Drawing.Point(284, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(246, 25)
        Me.Panel2.TabIndex = 3
        '
        'Step3Radio1
        '
        Me.Step3Radio1.AutoSize = True
        Me.Step3Radio1.Checked = True
        Me.Step3Radio1.Location = New System.Drawing.Point(6, 6)
        Me.Step3Radio1.Name = "Step3Radio1"
        Me.Step3Radio1.Size = New System.Drawing.Size(107, 16)
        Me.Step3Radio1.TabIndex = 0
        Me.Step3Radio1.TabStop = True
        Me.Step3Radio1.Text = "打印第一步后面"
        Me.Step3Radio1.UseVisualStyleBackColor = True
        '
        'Step3Radio2
        '
        Me.Step3Radio2.AutoSize = True
        Me.Step3Radio2.Location = New System.Drawing.Point(121, 6)
        Me.Step3Radio2.Name = "Step3Radio2"
        Me.Step3Radio2.Size = New System.Drawing.Size(119, 16)
        Me.Step3Radio2.TabIndex = 1
        Me.Step3Radio2.Text = "打印在第二步后面"
        Me.Step3Radio2.UseVisualStyleBackColor = True
        '
        'LineX2
        '
        Me.LineX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineX2.Location = New System.Drawing.Point(4, 132)
        Me.LineX2.Name = "LineX2"
        Me.LineX2.Size = New System.Drawing.Size(1340, 3)
        Me.LineX2.TabIndex = 28
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1263, 620)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = "关闭(&Q)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(1101, 620)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 32)
        Me.btn_Save.TabIndex = 38
        Me.btn_Save.Text = "提交(&T)"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(465, 629)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "时间"
        '
        'Text13
        '
        Me.Text13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text13.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Time2", True))
        Me.Text13.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text13.Enabled = False
        Me.Text13.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text13.Location = New System.Drawing.Point(498, 624)
        Me.Text13.Name = "Text13"
        Me.Text13.p_AutoTab = True
        Me.Text13.p_decimal = 3
        Me.Text13.p_oldtext = ""
        Me.Text13.p_RemoveZeros = True
        Me.Text13.P_ValueType = ""
        Me.Text13.Size = New System.Drawing.Size(57, 22)
        Me.Text13.TabIndex = 33
        '
        'Text14
        '
        Me.Text14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text14.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Temp2", True))
        Me.Text14.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text14.Enabled = False
        Me.Text14.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text14.Location = New System.Drawing.Point(389, 624)
        Me.Text14.Name = "Text14"
        Me.Text14.p_AutoTab = True
        Me.Text14.p_decimal = 3
        Me.Text14.p_oldtext = ""
        Me.Text14.p_RemoveZeros = True
        Me.Text14.P_ValueType = ""
        Me.Text14.Size = New System.Drawing.Size(57, 22)
        Me.Text14.TabIndex = 31
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(314, 629)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "第二步 温度"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(157, 629)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "时间"
        '
        'Text11
        '
        Me.Text11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Time1", True))
        Me.Text11.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text11.Enabled = False
        Me.Text11.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text11.Location = New System.Drawing.Point(190, 624)
        Me.Text11.Name = "Text11"
        Me.Text11.p_AutoTab = True
        Me.Text11.p_decimal = 3
        Me.Text11.p_oldtext = ""
        Me.Text11.p_RemoveZeros = True
        Me.Text11.P_ValueType = ""
        Me.Text11.Size = New System.Drawing.Size(57, 22)
        Me.Text11.TabIndex = 29
        '
        'Text12
        '
        Me.Text12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text12.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Temp1", True))
        Me.Text12.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text12.Enabled = False
        Me.Text12.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text12.Location = New System.Drawing.Point(88, 624)
        Me.Text12.Name = "Text12"
        Me.Text12.p_AutoTab = True
        Me.Text12.p_decimal = 3
        Me.Text12.p_oldtext = ""
        Me.Text12.p_RemoveZeros = True
        Me.Text12.P_ValueType = ""
        Me.Text12.Size = New System.Drawing.Size(57, 22)
        Me.Text12.TabIndex = 27
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 629)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 12)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "第一步 温度"
        '
        'btn_SearchColorNo
        '
        Me.btn_SearchColorNo.BackColor = System.Drawing.Color.Yellow
        Me.btn_SearchColorNo.Location = New System.Drawing.Point(153, 65)
        Me.btn_SearchColorNo.Name = "btn_SearchColorNo"
        Me.btn_SearchColorNo.Size = New System.Drawing.Size(31, 26)
        Me.btn_SearchColorNo.TabIndex = 1
        Me.btn_SearchColorNo.TabStop = False
        Me.btn_SearchColorNo.Text = "..."
        Me.btn_SearchColorNo.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(923, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "重量"
        '
        'txt_weight
        '
        Me.txt_weight.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_weight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "weight", True))
        Me.txt_weight.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_weight.Enabled = False
        Me.txt_weight.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_weight.Location = New System.Drawing.Point(955, 71)
        Me.txt_weight.Name = "txt_weight"
        Me.txt_weight.p_AutoTab = True
        Me.txt_weight.p_decimal = 3
        Me.txt_weight.p_oldtext = ""
        Me.txt_weight.p_RemoveZeros = True
        Me.txt_weight.P_ValueType = "N"
        Me.txt_weight.Size = New System.Drawing.Size(60, 22)
        Me.txt_weight.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(753, 630)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "时间"
        '
        'Text1
        '
        Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Time0", True))
        Me.Text1.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text1.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text1.Location = New System.Drawing.Point(786, 625)
        Me.Text1.Name = "Text1"
        Me.Text1.p_AutoTab = True
        Me.Text1.p_decimal = 3
        Me.Text1.p_oldtext = ""
        Me.Text1.p_RemoveZeros = True
        Me.Text1.P_ValueType = ""
        Me.Text1.Size = New System.Drawing.Size(57, 22)
        Me.Text1.TabIndex = 37
        '
        'Text2
        '
        Me.Text2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Temp0", True))
        Me.Text2.DisabledForeColor = System.Drawing.Color.Gray
        Me.Text2.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Text2.Location = New System.Drawing.Point(688, 625)
        Me.Text2.Name = "Text2"
        Me.Text2.p_AutoTab = True
        Me.Text2.p_decimal = 3
        Me.Text2.p_oldtext = ""
        Me.Text2.p_RemoveZeros = True
        Me.Text2.P_ValueType = ""
        Me.Text2.Size = New System.Drawing.Size(57, 22)
        Me.Text2.TabIndex = 35
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(613, 630)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 12)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "前处理 温度"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(1030, 75)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "件数"
        '
        'txt_pieces
        '
        Me.txt_pieces.CausesValidation = False
        Me.txt_pieces.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProcessBindingSource, "Pieces", True))
        Me.txt_pieces.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_pieces.Enabled = False
        Me.txt_pieces.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_pieces.Location = New System.Drawing.Point(1062, 71)
        Me.txt_pieces.Name = "txt_pieces"
        Me.txt_pieces.p_AutoTab = True
        Me.txt_pieces.p_decimal = 3
        Me.txt_pieces.p_oldtext = ""
        Me.txt_pieces.p_RemoveZeros = True
        Me.txt_pieces.P_ValueType = "I"
        Me.txt_pieces.Size = New System.Drawing.Size(60, 22)
        Me.txt_pieces.TabIndex = 12
        '
        'ProcStep0TableAdapter
        '
        Me.ProcStep0TableAdapter.ClearBeforeFill = True
        '
        'ProcessTableAdapter
        '
        Me.ProcessTableAdapter.ClearBeforeFill = True
        '
        'ProcStep12TableAdapter
        '
        Me.ProcStep12TableAdapter.ClearBeforeFill = True
        '
        'ProcStep3TableAdapter
        '
        Me.ProcStep3TableAdapter.ClearBeforeFill = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(1182, 620)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 32)
        Me.Button6.TabIndex = 166
        Me.Button6.Text = "打印预览"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(990, 631)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox1.TabIndex = 167
        Me.CheckBox1.Text = "提交后打印"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'stepName
        '
        Me.stepName.DataPropertyName = "stepName"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.stepName.DefaultCellStyle = DataGridViewCellStyle5
        Me.stepName.HeaderText = "步数"
        Me.stepName.Name = "stepName"
        Me.stepName.ReadOnly = True
        Me.stepName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.stepName.Width = 70
        '
        'col_DyeCode
        '
        Me.col_DyeCode.DataPropertyName = "DyeCode"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.col_DyeCode.DefaultCellStyle = DataGridViewCellStyle6
        Me.col_DyeCode.HeaderText = "染料编号"
        Me.col_DyeCode.Name = "col_DyeCode"
        Me.col_DyeCode.ReadOnly = True
        Me.col_DyeCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_DyeCode.Width = 80
        '
        'DyeModelDataGridViewTextBoxColumn
        '
        Me.DyeModelDataGridViewTextBoxColumn.DataPropertyName = "DyeModel"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DyeModelDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DyeModelDataGridViewTextBoxColumn.HeaderText = "型号"
        Me.DyeModelDataGridViewTextBoxColumn.Name = "DyeModelDataGridViewTextBoxColumn"
        Me.DyeModelDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeModelDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DyeNameDataGridViewTextBoxColumn
        '
        Me.DyeNameDataGridViewTextBoxColumn.DataPropertyName = "DyeName"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DyeNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.DyeNameDataGridViewTextBoxColumn.HeaderText = "名称"
        Me.DyeNameDataGridViewTextBoxColumn.Name = "DyeNameDataGridViewTextBoxColumn"
        Me.DyeNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeNameDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeNameDataGridViewTextBoxColumn.Width = 190
        '
        'DyeUnitsDataGridViewTextBoxColumn
        '
        Me.DyeUnitsDataGridViewTextBoxColumn.DataPropertyName = "DyeUnits"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DyeUnitsDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.DyeUnitsDataGridViewTextBoxColumn.HeaderText = "单位"
        Me.DyeUnitsDataGridViewTextBoxColumn.Name = "DyeUnitsDataGridViewTextBoxColumn"
        Me.DyeUnitsDataGridViewTextBoxColumn.ReadOnly = True
        Me.DyeUnitsDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DyeUnitsDataGridViewTextBoxColumn.Width = 40
        '
        'BasicQytDataGridViewTextBoxColumn
        '
        Me.BasicQytDataGridViewTextBoxColumn.DataPropertyName = "BasicQyt"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle10.Format = "N6"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.BasicQytDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.BasicQytDataGridViewTextBoxColumn.HeaderText = "配方用量"
        Me.BasicQytDataGridViewTextBoxColumn.Name = "BasicQytDataGridViewTextBoxColumn"
        Me.BasicQytDataGridViewTextBoxColumn.ReadOnly = True
        Me.BasicQytDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_Proportion
        '
        Me.col_Proportion.DataPropertyName = "Proportion"
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.col_Proportion.DefaultCellStyle = DataGridViewCellStyle11
        Me.col_Proportion.HeaderText = "比例(%)"
        Me.col_Proportion.Name = "col_Proportion"
        Me.col_Proportion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_Proportion.Width = 60
        '
        'ActualQytDataGridViewTextBoxColumn
        '
        Me.ActualQytDataGridViewTextBoxColumn.DataPropertyName = "ActualQyt"
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle12.Format = "N6"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.ActualQytDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.ActualQytDataGridViewTextBoxColumn.HeaderText = "生产用量"
        Me.ActualQytDataGridViewTextBoxColumn.Name = "ActualQytDataGridViewTextBoxColumn"
        Me.ActualQytDataGridViewTextBoxColumn.ReadOnly = True
        Me.ActualQytDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        Me.col_DyeCategory.Visible = False
        '
        'Process_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 661)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txt_pieces)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.txt_weight)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.btn_SearchColorNo)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text13)
        Me.Controls.Add(Me.Text14)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.Text12)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.LineX2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.txt_FormNo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_MachineNo)
        Me.Controls.Add(Me.btn_ProdName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_ProdName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_DyeLotNo)
        Me.Controls.Add(Me.Label3)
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
        Me.Name = "Process_Add"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "新增工艺单"
        Me.Panel12.ResumeLayout(False)
        CType(Me.ProcessBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcStep12BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcStep0BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcStep3BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
