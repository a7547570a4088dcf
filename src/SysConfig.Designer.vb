<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysConfig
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

    '注意: 以下过程是 Windows 窗体设计器所必需的。
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SysConfigBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DyeDb = New dyeing.DyeDb()
        Me.check4 = New System.Windows.Forms.CheckBox()
        Me.check5 = New System.Windows.Forms.CheckBox()
        Me.check2 = New System.Windows.Forms.CheckBox()
        Me.check1 = New System.Windows.Forms.CheckBox()
        Me.check3 = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_PageHeight = New TClass.text()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_PageWidth = New TClass.text()
        Me.lab_report = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_printerName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SysConfigTableAdapter = New dyeing.DyeDbTableAdapters.SysConfigTableAdapter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SysConfigBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(7, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(933, 585)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.check4)
        Me.TabPage1.Controls.Add(Me.check5)
        Me.TabPage1.Controls.Add(Me.check2)
        Me.TabPage1.Controls.Add(Me.check1)
        Me.TabPage1.Controls.Add(Me.check3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(925, 559)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "常规"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(505, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(353, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "注意：系统开始使用后，请不要轻易变更此项，会影响配方计算。"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SysConfigBindingSource, "o1", True))
        Me.CheckBox1.Location = New System.Drawing.Point(54, 208)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(456, 16)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "配方内的助剂和染料一样，按基本用量、比例计算（不选此项时，助剂只按比例）"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'SysConfigBindingSource
        '
        Me.SysConfigBindingSource.DataMember = "SysConfig"
        Me.SysConfigBindingSource.DataSource = Me.DyeDb
        '
        'DyeDb
        '
        Me.DyeDb.DataSetName = "DyeDb"
        Me.DyeDb.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SysConfigBindingSource, "CreateFromProcFrm", True))
        Me.check4.Location = New System.Drawing.Point(54, 140)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(414, 16)
        Me.check4.TabIndex = 5
        Me.check4.Text = "新开工艺单时，优先从以往的工艺单创建（不选此项时，优先从配方创建)"
        Me.check4.UseVisualStyleBackColor = True
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SysConfigBindingSource, "CreateBlankCorrFrm", True))
        Me.check5.Location = New System.Drawing.Point(54, 173)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(444, 16)
        Me.check5.TabIndex = 4
        Me.check5.Text = "新开加修单时，自动读取原工艺单的配方（不选此项时只创建空白的加修单）。"
        Me.check5.UseVisualStyleBackColor = True
        '
        'check2
        '
        Me.check2.AutoSize = True
        Me.check2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SysConfigBindingSource, "MustProdName", True))
        Me.check2.Location = New System.Drawing.Point(54, 73)
        Me.check2.Name = "check2"
        Me.check2.Size = New System.Drawing.Size(156, 16)
        Me.check2.TabIndex = 3
        Me.check2.Text = "工艺单必须输入产品名称"
        Me.check2.UseVisualStyleBackColor = True
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SysConfigBindingSource, "MustProdColor", True))
        Me.check1.Location = New System.Drawing.Point(54, 38)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(144, 16)
        Me.check1.TabIndex = 2
        Me.check1.Text = "配方必须输入成品颜色"
        Me.check1.UseVisualStyleBackColor = True
        '
        'check3
        '
        Me.check3.AutoSize = True
        Me.check3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SysConfigBindingSource, "AutoPrint", True))
        Me.check3.Location = New System.Drawing.Point(54, 107)
        Me.check3.Name = "check3"
        Me.check3.Size = New System.Drawing.Size(300, 16)
        Me.check3.TabIndex = 1
        Me.check3.Text = "工艺单和加修单窗口，默认勾选""提交后打印""选项。"
        Me.check3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.lab_report)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.ComboBox1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.txt_printerName)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(925, 559)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "打印设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(289, 8)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 14
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "纵向"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(236, 8)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 13
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "横向"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(213, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "cm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(150, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "高"
        '
        'txt_PageHeight
        '
        Me.txt_PageHeight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SysConfigBindingSource, "PageHeight", True))
        Me.txt_PageHeight.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_PageHeight.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_PageHeight.Location = New System.Drawing.Point(166, 5)
        Me.txt_PageHeight.Name = "txt_PageHeight"
        Me.txt_PageHeight.p_AutoTab = True
        Me.txt_PageHeight.p_decimal = 3
        Me.txt_PageHeight.p_oldtext = ""
        Me.txt_PageHeight.p_RemoveZeros = True
        Me.txt_PageHeight.P_ValueType = ""
        Me.txt_PageHeight.Size = New System.Drawing.Size(44, 22)
        Me.txt_PageHeight.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "纸张尺寸：宽"
        '
        'txt_PageWidth
        '
        Me.txt_PageWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SysConfigBindingSource, "PageWidth", True))
        Me.txt_PageWidth.DisabledForeColor = System.Drawing.Color.Gray
        Me.txt_PageWidth.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txt_PageWidth.Location = New System.Drawing.Point(96, 5)
        Me.txt_PageWidth.Name = "txt_PageWidth"
        Me.txt_PageWidth.p_AutoTab = True
        Me.txt_PageWidth.p_decimal = 3
        Me.txt_PageWidth.p_oldtext = ""
        Me.txt_PageWidth.p_RemoveZeros = True
        Me.txt_PageWidth.P_ValueType = ""
        Me.txt_PageWidth.Size = New System.Drawing.Size(44, 22)
        Me.txt_PageWidth.TabIndex = 8
        '
        'lab_report
        '
        Me.lab_report.AutoSize = True
        Me.lab_report.Location = New System.Drawing.Point(321, 68)
        Me.lab_report.Name = "lab_report"
        Me.lab_report.Size = New System.Drawing.Size(29, 12)
        Me.lab_report.TabIndex = 7
        Me.lab_report.Text = "说明"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.report01
        Me.PictureBox1.Location = New System.Drawing.Point(18, 89)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(894, 467)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.SysConfigBindingSource, "ReportName", True))
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Report01.rdlc", "Report02.rdlc", "Report03.rdlc", "Report04.rdlc", "Report05.rdlc", "Report06.rdlc", "Report07.rdlc"})
        Me.ComboBox1.Location = New System.Drawing.Point(199, 63)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(116, 20)
        Me.ComboBox1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(86, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "选择报表打印样式:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(677, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "选打印机"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_printerName
        '
        Me.txt_printerName.Location = New System.Drawing.Point(199, 23)
        Me.txt_printerName.Name = "txt_printerName"
        Me.txt_printerName.ReadOnly = True
        Me.txt_printerName.Size = New System.Drawing.Size(478, 21)
        Me.txt_printerName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "选择工艺单和加修单的打印机"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(755, 601)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 32)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "确定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(848, 601)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 32)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "取消"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SysConfigTableAdapter
        '
        Me.SysConfigTableAdapter.ClearBeforeFill = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.txt_PageWidth)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.txt_PageHeight)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(572, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 31)
        Me.Panel1.TabIndex = 15
        '
        'SysConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 645)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SysConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "系统选项"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.SysConfigBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DyeDb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_printerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lab_report As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
    Friend WithEvents check5 As System.Windows.Forms.CheckBox
    Friend WithEvents check2 As System.Windows.Forms.CheckBox
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents DyeDb As dyeing.DyeDb
    Friend WithEvents SysConfigBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SysConfigTableAdapter As dyeing.DyeDbTableAdapters.SysConfigTableAdapter
    Friend WithEvents check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_PageHeight As TClass.text
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_PageWidth As TClass.text
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
