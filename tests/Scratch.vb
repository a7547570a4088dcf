Public Class Scratch
    Shared Sub Dump(f As Recipe_Add, w As String)
        Console.WriteLine(w & ": grid rows " & f.Grid1.RowCount & " cur " & f.Grid1.CurrentCellAddress.ToString & " pos " & f.RecStep1BindingSource.Position & " | " &
            String.Join(" ; ", f.RecStep1BindingSource.List.Cast(Of DataRowView).Select(Function(r) r("RowNo").ToString & ":" & r("DyeCode").ToString & "/" & r("DyeName").ToString & If(r.IsNew, "(new)", ""))))
    End Sub
    <Fact>
    Public Sub Probe()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   Dim g = f.Grid1
                   Dump(f, "start")
                   UI.TypeInCell(g, g.RowCount - 1, 0, "R01")
                   Dump(f, "R01")
                   UI.Answer(Of DyeStuff2)(Sub(d)
                                               d.DyestuffBindingSource.Position = 1
                                               d.btn_OK.PerformClick()
                                           End Sub)
                   UI.TypeInCell(g, g.RowCount - 1, 0, "A0")
                   Dump(f, "A0")
                   UI.TypeInCell(g, g.RowCount - 1, 0, "*")
                   Dump(f, "*")
               End Sub)
    End Sub
End Class
