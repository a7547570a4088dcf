<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DyeStuff2
    Inherits dyeing.Auxiliary

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'DyeStuff2
        '
        Me.Name = "DyeStuff2"
        Me.Text = "选择染料"
        Me.ResumeLayout(False)

    End Sub
End Class
