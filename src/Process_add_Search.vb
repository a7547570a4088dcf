''' <summary>
''' A new process sheet's source: a recipe (tab 0) or an earlier process sheet (tab 1), both
''' filtered by Text1.
''' </summary>
Public Class Process_add_Search
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            ' The selected tab decides which list a pick is read from: index 0 gives the recipe
            ' list, and any other index gives the process-sheet list.
            Return If(TabControl1.SelectedIndex = 0, RecListBindingSource, ProcessBindingSource)
        End Get
    End Property

    Protected Overrides Function Grids() As DataGridView()
        Return {Grid1, Grid2}
    End Function

    Protected Overrides Sub LoadRows()
        ' The inner joins leave out a recipe whose customer or material row is missing. The filter
        ' matches @cxstr against colour number, customer name and material name run together, with
        ' a missing material name counting as empty.
        RecListBindingSource.DataSource = ReadRows("select a.Recid as RecID, a.ColorNo, b.CusName, c.MatName from Recipe a inner join Customer b on a.CusID = b.CusID " &
            "inner join Material c on a.MatID = c.Matid where a.ColorNo + b.CusName + isnull(c.MatName, '') like @cxstr order by a.ColorNo")
        ' Only sheets with FormCategory 1 are listed, newest ProcID first. The left join keeps
        ' sheets without a customer row, and a missing form number or customer name counts as
        ' empty in the filter.
        ProcessBindingSource.DataSource = ReadRows("select a.ProcID, a.RecID as RecId, a.FormNo, a.ProcDate, a.ColorNo, b.CusName, a.Weight from Process a " &
            "left join Customer b on a.CusID = b.CusID where a.FormCategory = 1 and a.ColorNo + isnull(a.FormNo, '') + isnull(b.CusName, '') like @cxstr order by a.ProcID desc")
    End Sub

    ''' <summary>
    ''' The option is read only when SysOptionTB has a row. With no row or no value, isnull gives
    ''' False and the tab is left as it is.
    ''' </summary>
    Private Sub Process_add_Search_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SysConfig's CreateFromProcFrm: earlier sheets first, else recipes first.
        If SysOptionTB.Rows.Count > 0 AndAlso isnull(SysOptionTB.Rows(0)("CreateFromProcFrm"), False) Then TabControl1.SelectedIndex = 1
        AddHandler Grid2.CellDoubleClick, AddressOf Grid_CellDoubleClick
    End Sub
End Class
