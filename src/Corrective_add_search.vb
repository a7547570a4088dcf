''' <summary>
''' The process sheets to base a corrective sheet on, with every column of DyeDb.Process, and
''' CheckBox1 to copy the sheet's lines too.
''' </summary>
Public Class Corrective_add_search
    Protected Overrides ReadOnly Property SelectSql As String = DyeDbTableAdapters.ProcessTableAdapter.ProcessSelect &
        "WHERE a.FormCategory = 1 AND a.ColorNo + isnull(a.FormNo, '') + isnull(b.CusName, '') like @cxstr ORDER BY a.ProcID DESC"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return ProcessBindingSource
        End Get
    End Property

    Private Sub Corrective_add_search_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SysConfig's CreateBlankCorrFrm: the sheet's lines are copied when set, else the new sheet starts blank.
        If SysOptionTB.Rows.Count > 0 Then CheckBox1.Checked = isnull(SysOptionTB.Rows(0)("CreateBlankCorrFrm"), False)
    End Sub
End Class
