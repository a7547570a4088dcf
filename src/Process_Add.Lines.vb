' Fills this process-editing form from an existing process and keeps its dye grids consistent as
' the user edits them. loadProcess loads the recipe and the process header, then copies the
' first-dosing and added-dosing step rows into the in-memory DyeDb tables as new rows, and finally
' recomputes recipe quantities with CalculateQty. Grid2 and Grid3 share the OldValue field:
' CellEnter records the cell's text, and CellValidated either reverts to it or accepts the new
' value. The acceptance depends on whether loadDeyCode can resolve the typed code to a dyestuff
' and copy its fields into the current step row.
Imports TClass
Partial Public Class Process_Add
    Inherits System.Windows.Forms.Form

    Public Sub loadProcess(ByVal ProcID As Integer, ByVal RecID As Integer)
        loadRecipe(RecID)
        '*************** 加载领用单信息 *****************
        Using Cnn As New SqlClient.SqlConnection(cnnstr)
            ' The left join keeps a process whose product is missing, leaving ProdName null
            ' instead of returning no row.
            Using cmd As New SqlClient.SqlCommand("select a.ProdID,ProdName,Weight,Pieces,Shift,MachineNo,DyeLotNo,Remarks,Temp0,Time0  from Process a left join Product b on a.prodID=b.prodID where procid=@procid", Cnn)
                cmd.Parameters.AddWithValue("@procid", ProcID)
                Cnn.Open()
                Dim reader = cmd.ExecuteReader
                ' When no process matches, the bound header fields keep whatever values they
                ' already held.
                If reader.HasRows Then
                    reader.Read()
                    With ProcessBindingSource
                        .Current("ProdID") = reader("ProdID")
                        .Current("ProdName") = reader("ProdName")
                        .Current("Weight") = reader("Weight")
                        .Current("Pieces") = reader("Pieces")
                        .Current("Shift") = reader("Shift")
                        .Current("MachineNo") = reader("MachineNo")
                        .Current("DyeLotNo") = reader("DyeLotNo")
                        .Current("temp0") = reader("temp0")
                        .Current("time0") = reader("time0")
                        .Current("Remarks") = reader("Remarks")
                    End With
                End If
            End Using
        End Using

        '*************** 加载首 次加料 *****************
        Dim step0Adapter As New DyeDbTableAdapters.ProcStep0TableAdapter
        With step0Adapter
            .Connection.ConnectionString = cnnstr
            ' Clone gives an empty table with the same schema, so the fill never touches the DyeDb
            ' table directly.
            Dim dt As DataTable = DyeDb.ProcStep0.Clone
            .FillByProcID(dt, ProcID)
            DyeDb.ProcStep0.Clear()
            For Each r As DataRow In dt.Rows
                ' Zeroing Procid detaches each row from the source process. Rows.Add with
                ' ItemArray creates fresh rows in the Added state rather than copies of loaded,
                ' unchanged rows.
                r("Procid") = 0
                DyeDb.ProcStep0.Rows.Add(r.ItemArray)
            Next
        End With
        '*************** 加载 加料*****************

        Dim step3Adapter As New DyeDbTableAdapters.ProcStep3TableAdapter
        With step3Adapter
            .Connection.ConnectionString = cnnstr
            Dim dt As DataTable = DyeDb.ProcStep3.Clone
            .FillByProcID(dt, ProcID)
            DyeDb.ProcStep3.Clear()
            For Each r As DataRow In dt.Rows
                r("Procid") = 0
                DyeDb.ProcStep3.Rows.Add(r.ItemArray)
            Next
        End With

        ' Runs last so the quantities use the weight now in txt_weight.
        CalculateQty()
    End Sub

    Sub CalculateQty()
        ProcStep12BindingSource.Position = -1
        For Each r As DataRow In DyeDb.ProcStep12.Rows
            ' Fields of a deleted row cannot be read without an exception, so deleted rows are
            ' skipped, as are "*" marker rows.
            If r.RowState = DataRowState.Deleted Then
                Continue For
            ElseIf r("DyeCode") = "*" Then
                Continue For
            Else
                ' ActualQyt is BasicQyt × Proportion × weight × 10 / 100, rounded to 3 places. For
                ' example, BasicQyt 80, Proportion 1.5 and weight 20 give 240.
                r("ActualQyt") = round(isnull(r("BasicQyt"), 0) * isnull(r("Proportion"), 0) * isnull(txt_weight.Text, 0) * 10 / 100, 3)
                ' When option o1 is off, rows whose DyeCategory is not 0 ignore BasicQyt and use
                ' Proportion × weight × 10. The same example then gives 1.5 × 20 × 10 = 300. When
                ' o1 is on, every row keeps the formula above.
                If isnull(SysOptionTB.Rows(0)("o1"), False) = False And r("DyeCategory") <> 0 Then r("ActualQyt") = round(isnull(r("Proportion"), 0) * isnull(txt_weight.Text, 0) * 10, 3)
            End If
        Next
        ProcStep12BindingSource.EndEdit()
        Grid1.Refresh()
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub


    Private Sub Grid1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid1.RowPostPaint
        ' Header painting arrives with RowIndex -1, which has no data row.
        If e.RowIndex < 0 Then Exit Sub
        With Grid1.Rows(e.RowIndex)
            ' Category 1 rows are drawn blue and all others black.
            If isnull(.Cells("col_DyeCategory").Value, 0) = 1 Then
                .DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 255)
            Else
                .DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 0)
            End If
        End With
    End Sub

    Private Sub Grid1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellValidated
        If Grid1.Columns(e.ColumnIndex).Name = "col_Proportion" Then
            With ProcStep12BindingSource
                ' A "*" row may not hold a proportion, so any typed value is cleared and no
                ' quantity is computed.
                If .Current("DyeCode") = "*" Then
                    .Current("Proportion") = DBNull.Value
                    Exit Sub
                ' These are the same two formulas as CalculateQty, chosen by category alone
                ' without the o1 option, and rounded to 2 places instead of 3.
                ElseIf .Current("DyeCategory") = 0 Then
                    '调整百分... 
                    .Current("ActualQyt") = round(isnull(.Current("BasicQyt"), 0) * isnull(.Current("Proportion"), 0) * isnull(txt_weight.Text, 0) * 10 / 100, 2)
                Else
                    '填加剂
                    .Current("ActualQyt") = round(isnull(.Current("Proportion"), 0) * isnull(txt_weight.Text, 0) * 10, 2)
                End If
            End With

        End If
    End Sub

    Private Sub Grid2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellEnter
        ' Records the value before editing so CellValidated can restore it if the lookup fails.
        OldValue = Convert.ToString(Grid2.CurrentCell.Value)
    End Sub
    Private Sub Grid3_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid3.CellEnter
        OldValue = Convert.ToString(Grid3.CurrentCell.Value)
    End Sub


    Private Sub Grid2_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellValidated
        '首 次加料
        If Grid2.RowCount > 0 Then
            If Grid2.CurrentCell.OwningColumn.Name = "col_code2" Then
                ' An unchanged code skips the database lookup and any picker dialog.
                If isnull(Grid2.CurrentCell.Value, "") = isnull(OldValue, "") Then Exit Sub
                ' Step 0 makes loadDeyCode write into the current ProcStep0 row. A -1 result puts
                ' the previous code back.
                If loadDeyCode(isnull(Grid2.CurrentCell.Value, ""), 0) = -1 Then
                    Grid2.CurrentCell.Value = OldValue
                Else
                    ' Accepting the value makes it the new baseline for further validation of the
                    ' same cell.
                    OldValue = Grid2.CurrentCell.Value
                End If
            End If
        End If

    End Sub
    Private Sub Grid3_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Grid3.CellValidated
        '加料
        If Grid3.RowCount > 0 Then
            If Grid3.CurrentCell.OwningColumn.Name = "col_code3" Then
                If isnull(Grid3.CurrentCell.Value, "") = isnull(OldValue, "") Then Exit Sub
                ' Step 3 routes the lookup to the current ProcStep3 row.
                If loadDeyCode(isnull(Grid3.CurrentCell.Value, ""), 3) = -1 Then
                    Grid3.CurrentCell.Value = OldValue
                Else
                    OldValue = Grid3.CurrentCell.Value
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns -1 when the code is empty, the picker is cancelled or the chosen ID no longer
    ''' exists. Otherwise it copies the dyestuff into the current step row and returns 1.
    ''' </summary>
    Function loadDeyCode(Deycode As String, StepX As Integer)
        Dim DyeID As Integer
        If isnull(Deycode, "") = "" Then
            Return -1
        Else
            Dim DeyCodeDR As SqlClient.SqlDataReader
            Using Cnn As New SqlClient.SqlConnection(getcnnstr)
                ' The typed text may match anywhere in code, name and model joined together, but
                ' only among DyeCategory 1 dyestuffs.
                Using cmd = New SqlClient.SqlCommand("select * from Dyestuff where DyeCategory=1 and dyecode+dyename+isnull(dyemodel,'') like @cxstr ", Cnn)
                    cmd.Parameters.AddWithValue("@cxstr", "%" + Deycode + "%")
                    Cnn.Open()
                    DeyCodeDR = cmd.ExecuteReader
                    Dim RecCount As Integer = 0
                    DyeID = 0
                    ' Counts the matches and keeps the last ID read, which is the right one only
                    ' when a single row matched.
                    Do While DeyCodeDR.Read
                        RecCount += 1
                        DyeID = DeyCodeDR("dyeID")
                    Loop
                    ' Zero or several matches open the Auxiliary picker with the typed text. OK
                    ' takes the highlighted row's DyeID, and any other result gives -1.
                    If RecCount = 1 Then
                    Else
                        Dim DyeStuff As New Auxiliary
                        DyeStuff.Text1.Text = Deycode
                        DyeStuff.ShowDialog()
                        If DyeStuff.DialogResult = DialogResult.OK Then
                            DyeID = DyeStuff.DyestuffBindingSource.Current("DyeID")
                        Else
                            DyeID = -1
                        End If
                        DyeStuff.Dispose()
                    End If
                End Using
            End Using

            ' A cancelled pick stops here, before any row is changed.
            If DyeID = -1 Then
                Return DyeID
            End If

            ' The full dyestuff is re-read by ID because the picker path yields only the ID.
            Using Cnn As New SqlClient.SqlConnection(getcnnstr)
                Using cmd = New SqlClient.SqlCommand("select * from Dyestuff where Dyeid=@Dyeid", Cnn)
                    cmd.Parameters.AddWithValue("@Dyeid", DyeID)
                    Cnn.Open()
                    DeyCodeDR = cmd.ExecuteReader
                    If DeyCodeDR.HasRows Then
                        DeyCodeDR.Read()
                        If StepX = 0 Then
                            ProcStep0BindingSource.Current("DyeID") = DeyCodeDR("DyeID")
                            ProcStep0BindingSource.Current("DyeCode") = DeyCodeDR("DyeCode")
                            ProcStep0BindingSource.Current("DyeModel") = DeyCodeDR("DyeModel")
                            ProcStep0BindingSource.Current("DyeName") = DeyCodeDR("DyeName")
                            ProcStep0BindingSource.Current("DyeUnits") = DeyCodeDR("DyeUnits")
                            ProcStep0BindingSource.Current("Step") = 0
                            ProcStep0BindingSource.Current("DyeCategory") = DeyCodeDR("DyeCategory")
                            ' A row number is assigned only when empty, as position + 1, so
                            ' existing numbering survives re-picking. The third row (Position 2)
                            ' gets 3.
                            If IsDBNull(ProcStep0BindingSource.Current("RowNo")) Then
                                ProcStep0BindingSource.Current("RowNo") = ProcStep0BindingSource.Position + 1
                            End If
                        End If

                        If StepX = 3 Then
                            ProcStep3BindingSource.Current("DyeID") = DeyCodeDR("DyeID")
                            ProcStep3BindingSource.Current("DyeCode") = DeyCodeDR("DyeCode")
                            ProcStep3BindingSource.Current("DyeModel") = DeyCodeDR("DyeModel")
                            ProcStep3BindingSource.Current("DyeName") = DeyCodeDR("DyeName")
                            ProcStep3BindingSource.Current("DyeUnits") = DeyCodeDR("DyeUnits")
                            ProcStep3BindingSource.Current("Step") = 3
                            ProcStep3BindingSource.Current("DyeCategory") = DeyCodeDR("DyeCategory")

                            If IsDBNull(ProcStep3BindingSource.Current("RowNo")) Then
                                ProcStep3BindingSource.Current("RowNo") = ProcStep3BindingSource.Position + 1
                            End If
                        End If
                    Else
                        ' The grids are not refreshed on this path, and the caller restores the
                        ' old code.
                        Return -1
                    End If
                End Using
            End Using
            ' Both grids are refreshed whichever step was edited.
            Grid2.Refresh()
            Grid3.Refresh()
            Return 1
        End If

    End Function


End Class
