<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnu_Recipe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NewProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NewCorrective = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_EditProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_EditCorrective = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SysConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Recipe, Me.mnu_NewProcess, Me.mnu_NewCorrective, Me.mnu_EditProcess, Me.mnu_EditCorrective, Me.mnu_SysConfig, Me.mnu_Exit})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 25)
        '
        'mnu_Recipe
        '
        Me.mnu_Recipe.Name = "mnu_Recipe"
        Me.mnu_Recipe.Text = "配方"
        '
        'mnu_NewProcess
        '
        Me.mnu_NewProcess.Name = "mnu_NewProcess"
        Me.mnu_NewProcess.Text = "新增工艺单"
        '
        'mnu_NewCorrective
        '
        Me.mnu_NewCorrective.Name = "mnu_NewCorrective"
        Me.mnu_NewCorrective.Text = "新加修单"
        '
        'mnu_EditProcess
        '
        Me.mnu_EditProcess.Name = "mnu_EditProcess"
        Me.mnu_EditProcess.Text = "修改工艺单"
        '
        'mnu_EditCorrective
        '
        Me.mnu_EditCorrective.Name = "mnu_EditCorrective"
        Me.mnu_EditCorrective.Text = "修改加修单"
        '
        'mnu_SysConfig
        '
        Me.mnu_SysConfig.Name = "mnu_SysConfig"
        Me.mnu_SysConfig.Text = "系统设置"
        '
        'mnu_Exit
        '
        Me.mnu_Exit.Name = "mnu_Exit"
        Me.mnu_Exit.Text = "退出"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "染色配方管理"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_Recipe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_NewProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_NewCorrective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_EditProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_EditCorrective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SysConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Exit As System.Windows.Forms.ToolStripMenuItem
End Class
