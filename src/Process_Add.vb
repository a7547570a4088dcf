' Edits a dyeing process sheet: one Process header row plus step-0, step-1/2 and step-3 line
' tables, all held in the shared DyeDb dataset and loaded by ProcID, where 0 starts a new sheet. A
' sheet is filled either from a chosen recipe or from an earlier sheet, after which the header
' boxes are unlocked. Step-0 and step-3 auxiliary lines are added, picked and deleted in Grid2 and
' Grid3. CheckData writes the header's defaults and the lines' print order and then validates.
' Both preview and save go through CheckData first, and save then writes every table in one SQL
' transaction.
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient

Partial Public Class Process_Add
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero means a new sheet; any other value is the Process row loaded, edited and updated in
    ''' place.
    ''' </summary>
    Public Property ProcID As Integer
    Private Property OldValue As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Process_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        addlog(Me.Text, "打开", "")
        ' The other adapters read cnnstr after getcnnstr() has been called here.
        Me.ProcessTableAdapter.Connection.ConnectionString = getcnnstr()
        Me.ProcStep12TableAdapter.Connection.ConnectionString = cnnstr
        Me.ProcStep0TableAdapter.Connection.ConnectionString = cnnstr
        Me.ProcStep3TableAdapter.Connection.ConnectionString = cnnstr
        ' The four fills run with ProcID even when it is 0; for a new sheet the header row is
        ' added afterwards by AddNew.
        Me.ProcessTableAdapter.FillByProcID(Me.DyeDb.Process, ProcID)
        Me.ProcStep0TableAdapter.FillByProcID(Me.DyeDb.ProcStep0, ProcID)

        Me.ProcStep12TableAdapter.FillByProcID(Me.DyeDb.ProcStep12, ProcID)
        Me.ProcStep3TableAdapter.FillByProcID(Me.DyeDb.ProcStep3, ProcID)
        ' Made writable so the loop below, and loadRecipe, can set StepName on existing rows.
        Me.DyeDb.ProcStep12.Columns("StepName").ReadOnly = False

        If ProcID = 0 Then ' 新
            Me.ProcessBindingSource.AddNew()
            Me.txt_FormNo.Text = "新单"
            Me.Text = "新工艺单"
        Else
            Me.Text = "修改工艺单"
            Me.txt_ColorNo.Enabled = False
            Me.btn_SearchColorNo.Enabled = False
            If Me.ProcStep0BindingSource.Count > 0 Then
                ' Reads back the print order that CheckData stored on the first step-0 line: 3
                ' means the treatment prints last.
                If Me.ProcStep0BindingSource.Current("prtno") = 3 Then
                    Me.Step0Radio2.Checked = True
                End If
            End If
            If Me.ProcStep3BindingSource.Count > 0 Then
                ' 2.1 is the value CheckData stores when step-3 lines print after step 2.
                If Me.ProcStep3BindingSource.Current("prtno") = 2.1 Then
                    Me.Step3Radio2.Checked = True
                End If
            End If
            SetEditModal()
            Me.DatePicker.Value = Me.ProcessBindingSource.Current("procdate")
            ' Both entry lines stay hidden until ShowEntryLine shows them.
            Me.Grid2.AllowUserToAddRows = False
            Me.Grid3.AllowUserToAddRows = False
        End If

        ' Only the first line of each step keeps its step name, the same rule loadRecipe follows.
        For Each r As DataRow In Me.DyeDb.ProcStep12.Rows
            If r("RowNo") > 1 Then
                r("StepName") = ""
            End If
        Next

        Me.Label9.Text = Me.Text
        ' Reads the AutoPrint option from the first options row; btn_Save prints after saving when
        ' this box is checked.
        Me.CheckBox1.Checked = SysOptionTB.Rows(0)("AutoPrint")

        txt_ColorNo.Select()
        txt_ColorNo.Focus()
    End Sub

    Private Sub Step0Radio1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Step0Radio1.CheckedChanged
        If Me.Step0Radio1.Checked Then
            Me.Label15.Text = "前处理"
            Me.Label24.Text = "前处理 温度"
        End If
    End Sub

    Private Sub Step0Radio2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Step0Radio2.CheckedChanged
        If Me.Step0Radio2.Checked Then
            Me.Label15.Text = "后处理"
            Me.Label24.Text = "后处理 温度"
        End If
    End Sub

    Private Sub txt_ColorNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ColorNo.Enter
        OldValue = Me.txt_ColorNo.Text.Trim
    End Sub
    ''' <summary>
    ''' On the search dialog, tab 0 picks a recipe and any other tab picks an earlier sheet, passed
    ''' with its ProcID and RecId. Nothing changes when the dialog is not closed with OK.
    ''' </summary>
    Private Sub btn_SearchColorNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SearchColorNo.Click
        Dim frm As New Process_add_Search
        frm.Text1.Text = Me.txt_ColorNo.Text.Trim
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            If frm.TabControl1.SelectedIndex = 0 Then
                loadRecipe(frm.RecListBindingSource.Current("RecID"))
            Else
                loadProcess(frm.ProcessBindingSource.Current("ProcID"), frm.ProcessBindingSource.Current("RecId"))
            End If
            If ProcID = 0 Then
                Me.txt_DyeLotNo.Enabled = True
            End If
            ' Edit mode and the CalculateQty call follow either load, so both run on the newly
            ' filled rows.
            SetEditModal()
            CalculateQty()
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Enables the sheet's boxes; the colour number is not among them, so it stays locked when
    ''' editing, and the dye lot number is enabled only for a new sheet.
    ''' </summary>
    Sub SetEditModal()
        Me.btn_ProdName.Enabled = True
        Me.txt_remarks.Enabled = True
        Me.txt_MachineNo.Enabled = True
        Me.txt_weight.Enabled = True
        Me.txt_pieces.Enabled = True
        Me.txt_DyeLotNo.Enabled = (ProcID = 0)
        Me.ComboBox1.Enabled = True
    End Sub
    ''' <summary>
    ''' Copies the recipe's header fields into the current Process row. It then replaces every step
    ''' line: steps 0 and 3 are emptied, and step 1/2 is rebuilt with one line per recipe detail
    ''' row.
    ''' </summary>
    Sub loadRecipe(ByVal Recid As Integer)
        Dim ta As New DyeDbTableAdapters.RecipeTableAdapter
        ' A BindingSource over the freshly filled Recipe table; its Current is the recipe row read
        ' here.
        Dim bs As New BindingSource
        bs.DataSource = Me.DyeDb
        bs.DataMember = "Recipe"
        ta.Connection.ConnectionString = cnnstr
        ta.Fill(Me.DyeDb.Recipe, Recid)
        With Me.ProcessBindingSource
            .Current("Recid") = bs.Current("RecID")
            .Current("ColorNo") = bs.Current("ColorNo")
            .Current("CusID") = bs.Current("CusID")

            .Current("CusCode") = bs.Current("CusCode")
            .Current("CusName") = bs.Current("CusName")
            .Current("MatID") = bs.Current("MatID")
            .Current("MatCode") = bs.Current("MatCode")
            .Current("MatName") = bs.Current("MatName")
            .Current("ProdColor") = bs.Current("ProdColor")
            ' The sheet's remarks come from the recipe's RecRemarks column.
            .Current("Remarks") = bs.Current("RecRemarks")

            .Current("Temp1") = bs.Current("Temp1")
            .Current("Temp2") = bs.Current("Temp2")
            .Current("Time1") = bs.Current("Time1")
            .Current("Time2") = bs.Current("Time2")
        End With
        ' Commits the copied fields to the header row before the step tables are cleared.
        Me.ProcessBindingSource.EndEdit()
        ta.Dispose()

        Me.DyeDb.ProcStep0.Clear()
        Me.DyeDb.ProcStep12.Clear()
        Me.DyeDb.ProcStep3.Clear()


        Dim recTa As New DyeDbTableAdapters.RecDetailTableAdapter
        Dim bs2 As New BindingSource
        bs2.DataSource = Me.DyeDb
        bs2.DataMember = "RecDetail"
        recTa.Connection.ConnectionString = cnnstr
        recTa.Fill(Me.DyeDb.RecDetail, Recid)


        For Each dr As DataRow In Me.DyeDb.RecDetail.Rows
            ' Current is moved to the new row (Mono's AddNew leaves it where it was), so the With
            ' block fills that row.
            Me.ProcStep12BindingSource.AddNew()
            Me.ProcStep12BindingSource.Position = Me.ProcStep12BindingSource.Count - 1

            With Me.ProcStep12BindingSource
                .Current("DyeID") = dr("DyeID")
                .Current("DyeCode") = dr("DyeCode")
                .Current("DyeModel") = dr("DyeModel")
                .Current("DyeName") = dr("DyeName")
                .Current("DyeUnits") = dr("DyeUnits")
                .Current("DyeCategory") = dr("DyeCategory")
                ' The recipe's ActualQyt becomes the line's BasicQyt.
                .Current("BasicQyt") = dr("ActualQyt")
                ' Category-0 dyes always get proportion 100; for example, a category-0 line whose
                ' recipe proportion is 80 is stored with 100. Other categories keep the recipe's
                ' value.
                If dr("DyeCategory") = 0 Then
                    .Current("Proportion") = 100
                Else
                    .Current("Proportion") = dr("Proportion")
                End If
                .Current("Step") = dr("Step")
                .Current("RowNo") = dr("rowno")
                ' PrtNo equals the step, so step-1 lines print at 1 and step-2 lines at 2, between
                ' the 0/1.1/2.1/3 values used for steps 0 and 3.
                .Current("PrtNo") = dr("Step")

                If dr("RowNo") = 1 Then
                    .Current("StepName") = dr("StepName")
                End If

            End With

        Next
        recTa.Dispose()
    End Sub


    ''' <summary>
    ''' Grid2 holds the step-0 lines and Grid3 the step-3 lines; Buttons 3 and 4 add to them,
    ''' Buttons 1 and 2 delete from them.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ShowEntryLine(Grid2)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DeleteLine(Grid2, ProcStep0BindingSource, DyeDb.ProcStep0)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ShowEntryLine(Grid3)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DeleteLine(Grid3, ProcStep3BindingSource, DyeDb.ProcStep3)
    End Sub

    ''' <summary>
    ''' Shows the grid's entry line with the cursor in its code cell; a colour no comes first.
    ''' </summary>
    Private Sub ShowEntryLine(ByVal g As TClass.grid)
        If txt_ColorNo.Text = "" Then
            MsgBox("请先选择色号", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If
        g.AllowUserToAddRows = True
        g.Focus()
        ' With AllowUserToAddRows on, the last grid row is the entry row, so the cursor lands in
        ' its first cell.
        g.CurrentCell = g.Rows(g.Rows.Count - 1).Cells(0)
    End Sub

    ''' <summary>
    ''' Deletes the current line and numbers the others from 1; on the entry line, or with no
    ''' line, the entry line is hidden instead.
    ''' </summary>
    Private Sub DeleteLine(ByVal g As TClass.grid, ByVal bs As BindingSource, ByVal table As DataTable)
        ' Position -1 means the table has no line. A selected cell on the last row while the entry
        ' row is shown means the entry row itself is selected. Neither case removes a data row.
        If bs.Position = -1 OrElse (g.AllowUserToAddRows AndAlso g.SelectedCells.Count > 0 AndAlso g.RowCount - 1 = g.SelectedCells(0).RowIndex) Then
            g.AllowUserToAddRows = False
            Exit Sub
        End If
        bs.RemoveCurrent()
        Dim I As Integer = 1
        For Each r As DataRow In table.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            r("RowNO") = I
            I = I + 1
        Next
        bs.EndEdit()
        g.Focus()
    End Sub

    Private Sub Grid3_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid3.CellDoubleClick
        Dim s As String = ""
        Dim f As New Auxiliary
        ' As Grid2_CellDoubleClick, for the step-3 lines.
        If (Grid3.AllowUserToAddRows AndAlso Grid3.SelectedCells.Count > 0 AndAlso (Grid3.RowCount - 1) = Grid3.SelectedCells(0).RowIndex) And Grid3.SelectedCells(0).ColumnIndex = 0 Then
        Else
            ' Outside the entry row's first cell, only a double-click on the col_code3 column
            ' opens the picker, seeded with that cell's code.
            If e.ColumnIndex >= 0 AndAlso Grid3.Columns(e.ColumnIndex).Name = "col_code3" Then
                s = isnull(Grid3.CurrentCell.Value, "")
            Else
                Exit Sub
            End If
        End If

        f.Text1.Text = s

        ' A cancelled pick leaves the line as it was.
        If f.ShowDialog <> DialogResult.OK Then
            f.Dispose()
            Exit Sub
        End If
        With ProcStep3BindingSource
            .Current("dyeid") = f.DyestuffBindingSource.Current("dyeid")
            .Current("dyecode") = f.DyestuffBindingSource.Current("dyecode")
            .Current("dyemodel") = f.DyestuffBindingSource.Current("dyemodel")
            .Current("dyename") = f.DyestuffBindingSource.Current("dyename")
            .Current("DyeUnits") = f.DyestuffBindingSource.Current("DyeUnits")
            .Current("DyeCategory") = f.DyestuffBindingSource.Current("DyeCategory")
            ' Picked lines are always tagged as step 3.
            .Current("step") = 3
            ' A line without a number takes its position plus one; for example, the third line
            ' (position 2) gets RowNo 3.
            If IsDBNull(.Current("RowNo")) Then
                .Current("RowNo") = .Position + 1
            End If

            OldValue = .Current("dyecode")
            .EndEdit()
        End With
        f.Dispose()
        Grid3.EndEdit()
        Grid3.Refresh()
    End Sub

    ''' <summary>
    ''' CheckData demands the ProdID set here when the MustProdName option is on.
    ''' </summary>
    Private Sub btn_ProdName_Click(sender As Object, e As EventArgs) Handles btn_ProdName.Click
        Dim f As New Product
        If f.ShowDialog() = DialogResult.OK Then
            ProcessBindingSource.Current("ProdID") = f.ProductBindingSource.Current("ProdID")
            ProcessBindingSource.Current("ProdName") = f.ProductBindingSource.Current("ProdName")
            ProcessBindingSource.EndEdit()
        End If
        f.Dispose()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        '打印预览
        If CheckData() = -1 Then Exit Sub
        ' The preview lines in print order: treatment first or last, other auxiliaries after step
        ' 1 or step 2.
        Dim lines As DataTable = DyeDb.ProcStep12.Clone()
        ' With Step0Radio1 and Step3Radio2 checked, the order is step 0, step 1, step 2, then step
        ' 3.
        Dim parts As New List(Of DataRow())
        If Step0Radio1.Checked Then parts.Add(DyeDb.ProcStep0.Select("", "RowNo"))
        parts.Add(DyeDb.ProcStep12.Select("Step = 1", "RowNo"))
        If Step3Radio1.Checked Then parts.Add(DyeDb.ProcStep3.Select("", "RowNo"))
        parts.Add(DyeDb.ProcStep12.Select("Step = 2", "RowNo"))
        If Step3Radio2.Checked Then parts.Add(DyeDb.ProcStep3.Select("", "RowNo"))
        If Step0Radio2.Checked Then parts.Add(DyeDb.ProcStep0.Select("", "RowNo"))
        For Each part As DataRow() In parts
            For Each r As DataRow In part
                ' Rows are copied by ItemArray into the ProcStep12 layout, so the step-0 and
                ' step-3 tables must list their columns in the same order.
                lines.Rows.Add(r.ItemArray)
            Next
        Next

        Dim f As New Prt_Proc()
        f.ProcTitle = DyeDb.Process
        f.ProcDetail = lines
        ' The preview gets procid 0 together with the in-memory tables, unlike the print after
        ' saving, which gets only the saved id.
        f.procid = 0
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        If CheckData() = -1 Then Exit Sub
        ' The header and the lines of all steps commit or roll back together.
        Dim cnn As New SqlConnection(cnnstr)
        Dim savedProcID As Integer
        cnn.Open()
        Dim trx As SqlTransaction = cnn.BeginTransaction()
        Dim cmd As New SqlCommand("", cnn, trx)
        ' All four adapters are moved onto this connection and transaction, so the header and line
        ' updates commit or roll back as one. They keep this connection after the save.
        ProcessTableAdapter.Connection = cnn
        ProcStep0TableAdapter.Connection = cnn
        ProcStep12TableAdapter.Connection = cnn
        ProcStep3TableAdapter.Connection = cnn
        ProcessTableAdapter.Transaction = trx
        ProcStep0TableAdapter.Transaction = trx
        ProcStep12TableAdapter.Transaction = trx
        ProcStep3TableAdapter.Transaction = trx
        Try
            If ProcID = 0 Then
                ' The form number is produced by the getFormNo procedure inside the same
                ' transaction. An empty result rolls back, and Finally still closes the
                ' connection.
                cmd.CommandText = "exec getFormNo 'PROCFRM'"
                Dim formno As String = isnull(cmd.ExecuteScalar(), "")
                If formno = "" Then
                    trx.Rollback()
                    MsgBox("获取单号失败", vbExclamation + vbOKOnly, "提示")
                    Exit Sub
                End If
                ProcessBindingSource.Current("FormNo") = formno
            End If
            ProcessBindingSource.EndEdit()
            ProcessTableAdapter.Update(DyeDb.Process)
            If ProcID = 0 Then
                ' Reads the identity generated on this connection by the header insert just made.
                cmd.CommandText = "select @@IDENTITY"
                savedProcID = cmd.ExecuteScalar()
            Else
                savedProcID = ProcID
            End If
            ' Select() with no arguments returns only rows that are not deleted, so each remaining
            ' line is given the sheet's id before the line updates.
            For Each table As DataTable In {DyeDb.ProcStep0, DyeDb.ProcStep12, DyeDb.ProcStep3}
                For Each r As DataRow In table.Select()
                    r("ProcID") = savedProcID
                Next
            Next
            ProcStep0BindingSource.EndEdit()
            ProcStep12BindingSource.EndEdit()
            ProcStep3BindingSource.EndEdit()
            ProcStep0TableAdapter.Update(DyeDb.ProcStep0)
            ProcStep12TableAdapter.Update(DyeDb.ProcStep12)
            ProcStep3TableAdapter.Update(DyeDb.ProcStep3)
            trx.Commit()
            ' After the commit, every row is marked unchanged.
            DyeDb.AcceptChanges()
        Catch ex As Exception
            trx.Rollback()
            MsgBox("保存失败" + vbCr + ex.Message)
            Exit Sub
        Finally
            cnn.Close()
            cmd.Dispose()
        End Try

        ' Printing by saved id happens only after a successful commit; the failure path exits
        ' above.
        If CheckBox1.Checked Then
            Dim f As New Prt_Proc()
            f.procid = savedProcID
            f.ShowDialog()
            f.Dispose()
        End If
        addlog(Me.Text, "提交", "保存成功,单号：" + txt_FormNo.Text)
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Returns 0, or -1 after the message of the first check that fails. The header's user, date
    ''' and category and the lines' print order are written first.
    ''' </summary>
    Public Function CheckData()
        ' Runs before both preview and save, so a preview also stamps these header values and the
        ' print order.
        If ProcID = 0 Then ProcessBindingSource.Current("CreateUser") = LoginUserName
        ProcessBindingSource.Current("ProcDate") = DatePicker.Value.Date
        ProcessBindingSource.Current("ModifyUser") = LoginUserName
        ProcessBindingSource.Current("FormCategory") = 1
        ProcessBindingSource.EndEdit()
        ProcStep0BindingSource.EndEdit()
        ProcStep3BindingSource.EndEdit()
        ' Step 0 prints first (0) or last (3); step 3 after step 1 (1.1) or after step 2 (2.1).
        For Each r As DataRow In DyeDb.ProcStep0.Select()
            ' Every step-0 line gets the same PrtNo, and likewise every step-3 line below, taken
            ' from the radio buttons at check time.
            r("PrtNo") = If(Step0Radio1.Checked, 0, 3)
        Next
        For Each r As DataRow In DyeDb.ProcStep3.Select()
            r("PrtNo") = If(Step3Radio1.Checked, 1.1, 2.1)
        Next

        With ProcessBindingSource
            If isnull(.Current("ColorNo"), "") = "" Then
                MsgBox("没有输入色号", vbExclamation + vbOKOnly, "提示")
                txt_ColorNo.Focus()
                Return -1
            End If
            If isnull(.Current("weight"), 0) = 0 Then
                MsgBox("没有输入重量", vbExclamation + vbOKOnly, "提示")
                txt_weight.Focus()
                Return -1
            End If
            ' The treatment's temperature and time are given exactly when it has lines.
            Dim hasTemp As Boolean = isnull(.Current("Temp0"), "").ToString.Trim <> "" And isnull(.Current("Time0"), "").ToString.Trim <> ""
            Dim anyTemp As Boolean = isnull(.Current("Temp0"), "").ToString.Trim <> "" Or isnull(.Current("Time0"), "").ToString.Trim <> ""
            ' For example, Temp0 "80" with an empty Time0 fails here when step-0 lines exist.
            If ProcStep0BindingSource.Count > 0 And Not hasTemp Then
                MsgBox("没有输入" + Label15.Text + "温度或时间", vbExclamation + vbOKOnly, "提示")
                Return -1
            End If
            ' For example, Time0 "30" with no step-0 lines fails here.
            If ProcStep0BindingSource.Count = 0 And anyTemp Then
                MsgBox(Label15.Text + "表格内没有数据,请不要输入" + Label15.Text + "温度或时间", vbExclamation + vbOKOnly, "提示")
                Return -1
            End If
        End With
        ' Only steps 0 and 3 are line-checked; the captions come from the labels, and Label15
        ' reads as pre- or post-treatment depending on the radio.
        If CheckLines(DyeDb.ProcStep0, Label15.Text) = -1 OrElse CheckLines(DyeDb.ProcStep3, Label16.Text) = -1 Then Return -1
        ' The product name is required only when the MustProdName option in the first options row
        ' is set.
        If SysOptionTB.Rows(0)("MustProdName") And isnull(ProcessBindingSource.Current("ProdID"), 0) = 0 Then
            MsgBox("没有输入成品名称", vbExclamation + vbOKOnly, "提示")
            Return -1
        End If

        For Each table As DataTable In {DyeDb.ProcStep0, DyeDb.ProcStep3}
            Dim I As Integer = 1
            ' Renumbers each table in its RowNo order; for example, 1, 3, 4 becomes 1, 2, 3.
            For Each r As DataRow In table.Select("", "RowNo")
                r("RowNo") = I
                I = I + 1
            Next
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Returns -1 after a message when a line of the table is blank, or has a code without a
    ''' quantity or a quantity without a code.
    ''' </summary>
    Private Function CheckLines(ByVal table As DataTable, ByVal caption As String) As Integer
        ' Checks stop at the first bad line; an empty code with a zero or null quantity counts as
        ' a blank line.
        For Each r As DataRow In table.Select()
            Dim code As String = isnull(r("DyeCode"), "").ToString.Trim
            Dim qty As Decimal = isnull(r("ActualQyt"), 0)
            If code = "" And qty = 0 Then
                MsgBox(caption + "表格内不能有空行", vbExclamation + vbOKOnly, "提示")
                Return -1
            End If
            If code <> "" And qty = 0 Then
                MsgBox(caption + "表格内未输入完成,必须输入生产用量", vbExclamation + vbOKOnly, "提示")
                Return -1
            End If
            If code = "" And qty <> 0 Then
                MsgBox(caption + "表格内未输入完成,必须输入助剂", vbExclamation + vbOKOnly, "提示")
                Return -1
            End If
        Next
        Return 0
    End Function

    Private Sub Process_Add_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Pairs with the open entry logged on load, under the form's final caption.
        addlog(Me.Text, "关闭", "")
    End Sub

End Class
