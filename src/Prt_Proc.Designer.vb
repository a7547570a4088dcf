<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prt_Proc
    Inherits dyeing.PrtForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Prt_Proc
        '
        Me.Name = "Prt_Proc"
        Me.Text = "工艺单打印预览"
        Me.ResumeLayout(False)

    End Sub
End Class
