<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prt_Rec
    Inherits dyeing.PrtForm

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Prt_Rec
        '
        Me.Name = "Prt_Rec"
        Me.Text = "配方打印预览"
        Me.ResumeLayout(False)

    End Sub
End Class
