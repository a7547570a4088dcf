''' <summary>
''' The print preview of a recipe, read by its id.
''' </summary>
Public Class Prt_Rec
    ''' <summary>
    ''' The id both the recipe and its detail lines are read by.
    ''' </summary>
    Public Property recid As Integer

    Protected Overrides Sub LoadContent()
        Dim db As New DyeDb
        Using ta As New DyeDbTableAdapters.RecipeTableAdapter, detailTa As New DyeDbTableAdapters.RecDetailTableAdapter
            ta.Connection.ConnectionString = cnnstr
            detailTa.Connection.ConnectionString = cnnstr
            ta.Fill(db.Recipe, recid)
            detailTa.Fill(db.RecDetail, recid)
        End Using
        ' Without a recipe row, the title, header and lines stay empty.
        If db.Recipe.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = db.Recipe.Rows(0)
        Title = "配方"
        ' Each blank pair fills the third slot of a row of three, so the first and second steps
        ' each begin their own row.
        For Each h As String() In {({"色号", "ColorNo"}), ({"客户", "CusName"}), ({"原材料", "MatName"}), ({"颜色", "ProdColor"}), ({"备注", "RecRemarks"}), ({"", ""}),
                                   ({"第一步 温度", "Temp1"}), ({"第一步 时间", "Time1"}), ({"", ""}), ({"第二步 温度", "Temp2"}), ({"第二步 时间", "Time2"})}
            Header.Add({h(0), If(h(1) = "", "", isnull(r(h(1)), "").ToString)})
        Next
        LineCaptions = {"步骤", "代码", "型号", "名称", "单位", "基本用量", "比例", "实际用量"}
        For Each d As DataRow In db.RecDetail.Rows
            ' The step name prints only on a line whose RowNo is 1; lower columns that may be null
            ' print as "".
            Lines.Add({If(d("RowNo") = 1, d("StepName"), ""), d("DyeCode"), isnull(d("DyeModel"), ""), d("DyeName"), isnull(d("DyeUnits"), ""),
                       Num(d("BasicQyt")), Num(d("Proportion")), Num(d("ActualQyt"))})
        Next
    End Sub
End Class
