Imports System.Data.SqlClient
Imports System.Drawing.Printing

''' <summary>
''' The print preview of a process or corrective sheet: ProcTitle and ProcDetail as given, or, for
''' procid above 0, the saved sheet with its lines in print order. The page follows SysConfig.
''' </summary>
Public Class Prt_Proc
    Public Property ProcTitle As DataTable
    Public Property ProcDetail As DataTable
    ''' <summary>
    ''' Above 0, LoadContent replaces both tables with the saved sheet read from the database;
    ''' otherwise the tables the caller set are printed.
    ''' </summary>
    Public Property procid As Integer

    Protected Overrides Sub LoadContent()
        If procid > 0 Then
            Dim db As New DyeDb
            Using ta As New DyeDbTableAdapters.ProcessTableAdapter
                ta.Connection.ConnectionString = cnnstr
                ta.FillByProcID(db.Process, procid)
            End Using
            ProcTitle = db.Process
            ProcDetail = New DataTable
            ' Lines come ordered by PrtNo, then RowNo, which is the order they are printed in.
            Using cnn As New SqlConnection(cnnstr), da As New SqlDataAdapter("select * from ProcessDetail where ProcID = @ProcID order by PrtNo, RowNo", cnn)
                da.SelectCommand.Parameters.AddWithValue("@ProcID", procid)
                da.Fill(ProcDetail)
            End Using
        End If
        ' With no title row, nothing is filled and the page stays empty.
        If ProcTitle Is Nothing OrElse ProcTitle.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = ProcTitle.Rows(0)
        ' FormCategory 2 is titled as a corrective sheet; any other value, or none, as a process
        ' sheet.
        Title = If(isnull(r("FormCategory"), 1) = 2, "加修单", "工艺单")
        ' PrtForm lays these pairs out three to a row. The blank 18th pair ends the first-step
        ' row, so the second step's temperature and time start a row of their own.
        For Each h As String() In {({"单号", "FormNo"}), ({"日期", "ProcDate"}), ({"色号", "ColorNo"}), ({"客户", "CusName"}), ({"原材料", "MatName"}), ({"颜色", "ProdColor"}),
                                   ({"产品", "ProdName"}), ({"重量", "Weight"}), ({"匹数", "Pieces"}), ({"班次", "Shift"}), ({"机台号", "MachineNo"}), ({"缸号", "DyeLotNo"}),
                                   ({"处理 温度", "Temp0"}), ({"处理 时间", "Time0"}), ({"备注", "Remarks"}), ({"第一步 温度", "Temp1"}), ({"第一步 时间", "Time1"}), ({"", ""}),
                                   ({"第二步 温度", "Temp2"}), ({"第二步 时间", "Time2"})}
            ' The blank pair takes "" without reading a column, and a null column also gives "".
            Dim v As Object = If(h(1) = "", "", isnull(r(h(1)), ""))
            ' Dates print as yyyy-MM-dd, and decimals go through Num, so 2.500 prints as "2.5".
            Header.Add({h(0), If(TypeOf v Is Date, Format(v, "yyyy-MM-dd"), If(TypeOf v Is Decimal, Num(v), v.ToString))})
        Next
        LineCaptions = {"步骤", "代码", "型号", "名称", "单位", "基本用量", "比例", "用量"}
        Dim lastStep As String = ""
        For Each d As DataRow In ProcDetail.Rows
            ' Fields of a deleted row can't be read, so such lines are skipped.
            If d.RowState = DataRowState.Deleted Then Continue For
            Dim stepName As String = StepCaption(isnull(d("Step"), 0), isnull(d("PrtNo"), 0))
            ' A step's caption prints only on the first of its consecutive lines; three first-step
            ' lines show it once.
            Lines.Add({If(stepName = lastStep, "", stepName), isnull(d("DyeCode"), ""), isnull(d("DyeModel"), ""), isnull(d("DyeName"), ""), isnull(d("DyeUnits"), ""),
                       Num(d("BasicQyt")), Num(d("Proportion")), Num(d("ActualQyt"))})
            lastStep = stepName
        Next
        With SysOptionTB
            If .Rows.Count > 0 Then
                ' Report04 is laid out for A4 paper, Report05 and Report06 for A5; the others take
                ' the stored size.
                Select Case isnull(.Rows(0)("ReportName"), "")
                    Case "Report04.rdlc"
                        ' PaperSize is in hundredths of an inch: 827 × 1169 is 8.27 × 11.69
                        ' inches.
                        PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
                    Case "Report05.rdlc", "Report06.rdlc"
                        PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize("A5", 583, 827)
                    Case Else
                        If isnull(.Rows(0)("PageName"), "") = "Custom" Then
                            ' Stored centimetres become hundredths of an inch, so the default 21
                            ' gives 21 / 2.54 × 100 = 826.8, rounded to 827.
                            PrintDocument1.DefaultPageSettings.PaperSize = New PaperSize("Custom", CInt(isnull(.Rows(0)("PageWidth"), 21) / 2.54 * 100), CInt(isnull(.Rows(0)("PageHeight"), 29.7) / 2.54 * 100))
                        End If
                End Select
                ' Orientation is set for every report whenever a SysConfig row exists.
                PrintDocument1.DefaultPageSettings.Landscape = isnull(.Rows(0)("Landscape"), False)
            End If
        End With
    End Sub

    ''' <summary>The caption of a line's step; PrtNo tells treatment before (0) from after (3).</summary>
    Private Function StepCaption(ByVal stepNo As Integer, ByVal prtno As Decimal) As String
        ' Step 0 is split by PrtNo: 3 is treatment after, anything else before. Step 3 is other
        ' auxiliaries. Otherwise, PrtNo 0.5 marks a corrective line, and step 1 is the first step
        ' while any other number is the second; for example, step 2 with PrtNo 1 gives the second
        ' step.
        Select Case stepNo
            Case 0
                Return If(prtno = 3, "后处理", "前处理")
            Case 3
                Return "其它助剂"
            Case Else
                Return If(prtno = 0.5, "加修", If(stepNo = 1, "第一步", "第二步"))
        End Select
    End Function
End Class
