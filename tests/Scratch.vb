Public Class Scratch
    <Fact>
    Public Sub Probe()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim f As New Cus
                   f.Show()
                   Dim dt As DataTable = f.CustomerBindingSource.DataSource
                   Console.WriteLine(String.Join(",", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                   Console.WriteLine("cell " & Convert.ToString(f.Grid1(0, 0).Value) & " current " & f.CustomerBindingSource.Current("cuscode"))
               End Sub)
    End Sub
End Class
