Imports System.Data.SqlClient

''' <summary>
''' What the pick-list dialogs share: the rows that match Text1 anywhere, read again as it
''' changes, and OK (also a double-click or Enter on a row) closing with the picked row current.
''' </summary>
Public Class PickForm

    ''' <summary>The select, with @cxstr for the typed text.</summary>
    Protected Overridable ReadOnly Property SelectSql As String = ""
    ''' <summary>The binding source whose current row is the one picked.</summary>
    Protected Overridable ReadOnly Property PickSource As BindingSource

    ''' <summary>The grids that show the rows.</summary>
    Protected Overridable Function Grids() As DataGridView()
        Return {Grid1}
    End Function

    Private Sub PickForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each grid is bound again once its rows have columns, since Mono maps a grid's columns
        ' only when it is bound.
        Dim sources As Dictionary(Of DataGridView, Object) = Grids().ToDictionary(Function(g) g, Function(g) g.DataSource)
        For Each g As DataGridView In sources.Keys
            g.DataSource = Nothing
        Next
        LoadRows()
        For Each g As DataGridView In sources.Keys
            g.DataSource = sources(g)
        Next
        ActiveControl = Text1
    End Sub

    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged
        If Created Then LoadRows()
    End Sub

    Protected Overridable Sub LoadRows()
        PickSource.DataSource = ReadRows(SelectSql)
    End Sub

    Protected Function ReadRows(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using cnn As New SqlConnection(getcnnstr()), da As New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@cxstr", "%" & Text1.Text.Trim & "%")
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        If PickSource.Position < 0 Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub

    Protected Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellDoubleClick
        If e.RowIndex >= 0 Then btn_OK.PerformClick()
    End Sub

    ''' <summary>Enter on a grid's row picks it.</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso TypeOf ActiveControl Is DataGridView Then
            btn_OK.PerformClick()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
