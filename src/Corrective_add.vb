' Creates or edits a corrective process sheet, made of a header row in DyeDb.Process and two
' detail grids. Grid2 holds the ProcStep0 pre- or post-treatment lines and Grid1 holds the
' ProcStep12 step lines. Load fills all three tables from ProcID, where 0 starts a new sheet. Code
' cells are resolved against the Dyestuff table through loadDeyCode or the picker dialogs, and
' quantity edits go through CalculateQty, which derives ActualQyt from the weight. CheckData
' stamps and validates the data before both print preview and save, and save writes the header and
' details in one transaction. The CellEnter, CellValidated and double-click handlers share
' OldValue to tell whether a cell really changed.
Imports System.Data.SqlClient
Public Class Corrective_add
    ''' <summary>
    ''' Set by the caller before the form loads: 0 opens a blank new sheet, and any other value is
    ''' the ID that is loaded, updated and printed.
    ''' </summary>
    Public Property ProcID As Integer
    ''' <summary>
    ''' Holds the cell text captured on CellEnter. The validation handlers compare against it to
    ''' skip lookups and recalculation when nothing changed, and write it back when a code lookup
    ''' fails.
    ''' </summary>
    Private Property OldValue As String

    ''' <summary>
    ''' Copies an existing process chosen in Corrective_add_search into the current header and
    ''' records the source form number in ProcFormNo. Both detail tables are then emptied, and the
    ''' source's ProcessDetail lines are copied back, split by step, only when the dialog's
    ''' CheckBox1 is checked.
    ''' </summary>
    Private Sub btn_SearchColorNo_Click(sender As Object, e As EventArgs) Handles btn_SearchColorNo.Click
        ''查询色号
        Dim f As New Corrective_add_search

        If f.ShowDialog() = DialogResult.OK Then

            For Each col As DataColumn In DyeDb.Process.Columns

                ' Column names are upper-cased before the lookup, so this list must stay upper
                ' case. The listed columns keep the values of the sheet being edited, and every
                ' other column is overwritten from the chosen process.
                If {"PROCID",  "PROCDATE",  "FORMNAME",  "FORMNO", "FORMCATEGORY",  "PROCFORMNO", "TIME2", "TEMP2"}.Contains(col.ColumnName.ToUpper()) Then
                Else
                    ProcessBindingSource.Current(col.ColumnName) = f.ProcessBindingSource.Current(col.ColumnName)
                End If
            Next

            ProcessBindingSource.Current("ProcFormNo") = f.ProcessBindingSource.Current("FormNo")
            ProcessBindingSource.EndEdit()
            ' Both tables are cleared even when the copy option is off, so in that case picking a
            ' process leaves both grids empty.
            DyeDb.ProcStep0.Clear()
            DyeDb.ProcStep12.Clear()

            If f.CheckBox1.Checked = True Then

                Using cnn As New SqlConnection(getcnnstr())
                    Using cmd As New SqlCommand("", cnn)
                        cmd.CommandText = "select * from ProcessDetail where procid=@procid order by procdetailID"
                        cmd.Parameters.AddWithValue("procid", f.ProcessBindingSource.Current("procid"))
                        cnn.Open()
                        Dim reader As SqlDataReader = cmd.ExecuteReader()
                        ' On an empty result the method returns before CalculateQty and
                        ' SetEditModal run, but the header has already been overwritten and the
                        ' detail tables cleared.
                        If reader.HasRows = False Then
                            MsgBox("工艺单没有内容", vbExclamation + vbOKOnly, "提示")
                            f.Dispose()
                            Exit Sub
                        End If
                        Do While reader.Read
                            ' Lines with step 1 or 2 go to the step grid and lines with step 0 go
                            ' to the treatment grid; lines with any other step value are not
                            ' copied.
                            If reader("step") = 1 Or reader("step") = 2 Then
                                ProcStep12BindingSource.AddNew()
                                ' Moving Position to the last row makes Current address the row
                                ' just added, so the column loop below writes into it.
                                ProcStep12BindingSource.Position = ProcStep12BindingSource.Count - 1
                                For Each col As DataColumn In DyeDb.ProcStep12.Columns

                                    ' StepName is not copied from the source; CheckData later
                                    ' gives the first step line its name.
                                    If col.ColumnName.ToUpper = "STEPNAME" Then
                                    Else
                                        ProcStep12BindingSource.Current(col.ColumnName) = reader(col.ColumnName)
                                    End If

                                Next
                                ' BasicQyt is passed through isnull with 0 and round with 6, so
                                ' that CalculateQty works on a number rather than a database null.
                                ProcStep12BindingSource.Current("BasicQyt") = round(isnull(ProcStep12BindingSource.Current("BasicQyt"), 0), 6)
                            End If
                            If reader("step") = 0 Then
                                ProcStep0BindingSource.AddNew()
                                ProcStep0BindingSource.Position = ProcStep0BindingSource.Count - 1
                                For Each col As DataColumn In DyeDb.ProcStep12.Columns
                                    If col.ColumnName.ToUpper = "STEPNAME" Then
                                    Else
                                        ProcStep0BindingSource.Current(col.ColumnName) = reader(col.ColumnName)
                                    End If

                                Next
                            End If
                        Loop
                        ProcStep0BindingSource.EndEdit()
                        ProcStep12BindingSource.EndEdit()

                    End Using
                End Using


            End If

            ' Recomputes ActualQyt for the copied lines from the copied weight; CalculateQty
            ' returns at once when CheckBox2 is checked.
            Me.CalculateQty()

            SetEditModal()


        End If


        f.Dispose()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        '关闭
        Me.Close()
    End Sub

    Private Sub Corrective_add_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Connection strings are assigned before any fill, and the same ProcID drives all three
        ' fills below.
        ProcessTableAdapter.Connection.ConnectionString = getcnnstr()
        ProcStep12TableAdapter.Connection.ConnectionString = cnnstr
        ProcStep0TableAdapter.Connection.ConnectionString = cnnstr


        Me.ProcessTableAdapter.FillByProcID(Me.DyeDb.Process, ProcID)
        Me.ProcStep0TableAdapter.FillByProcID(Me.DyeDb.ProcStep0, ProcID)
        Me.ProcStep12TableAdapter.FillByProcID(Me.DyeDb.ProcStep12, ProcID)
        ' Made writable because the loop below and CheckData both assign StepName.
        Me.DyeDb.ProcStep12.Columns("StepName").ReadOnly = False
        If ProcID = 0 Then
            '新增
            ProcessBindingSource.AddNew()
            ' A new sheet is category 2, and CheckData sets that again before every check. The
            ' placeholder number put in txt_FormNo is replaced on save by the number from
            ' getFormNo, and the check in btn_Save_Click rejects it if it is still there.
            ProcessBindingSource.Current("FormCategory") = 2
            txt_FormNo.Text = "新单"
            Me.Text = "新加修单"
            addlog(Me.Text, "打开窗口", "")
        Else
            Me.Text = "修改加修单"
            ' An existing sheet keeps its colour number: the textbox and the search button are
            ' disabled, so the header cannot be copied from another process.
            txt_ColorNo.Enabled = False
            btn_SearchColorNo.Enabled = False
            ' PrtNo 3 on the first treatment line selects the post-treatment option; CheckData and
            ' the print preview use 0 and 3 for the two options. AndAlso keeps Current from being
            ' read when the table is empty.
            If ProcStep0BindingSource.Count > 0 AndAlso ProcStep0BindingSource.Current("prtno") = 3 Then
                Step0Radio2.Checked = True
            End If
            ' DatePicker mirrors ProcDate here, and CheckData writes its date back into ProcDate.
            DatePicker.Value = ProcessBindingSource.Current("procdate")
            Grid1.AllowUserToAddRows = False
            SetEditModal()
            addlog(Me.Text, "打开窗口", "ProcID=" + ProcID.ToString() + ",单号=" + txt_FormNo.Text)
        End If

        ' Only the first step line keeps a step name, so the name appears once in the grid;
        ' CheckData sets it again on the first row.
        For Each row As DataRow In DyeDb.ProcStep12.Rows
            If row("RowNo") > 1 Then
                row("StepName") = ""
            End If

        Next
        Label9.Text = Me.Text
        ''设置是否自动打印
        If SysOptionTB.Rows.Count > 0 Then
            ' AutoPrint from the system options sets the default for CheckBox1, which
            ' btn_Save_Click reads after a commit to decide whether to print.
            CheckBox1.Checked = SysOptionTB.Rows(0).Item("AutoPrint")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current treatment line and renumbers the lines that remain. If the selection is
    ''' on the grid's new-row placeholder while adding is on, it only turns adding off, which
    ''' removes the placeholder, and deletes nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Position -1 means no row is bound, so only adding is turned off.
        If ProcStep0BindingSource.Position = -1 Then
            Grid2.AllowUserToAddRows = False
            Exit Sub
        End If
        If Grid2.AllowUserToAddRows Then
            If Grid2.SelectedCells.Count > 0 Then
                If Grid2.RowCount - 1 = Grid2.SelectedCells(0).RowIndex Then
                    Grid2.AllowUserToAddRows = False
                    Exit Sub

                End If
            End If
        End If
        ProcStep0BindingSource.RemoveCurrent()
        Dim I As Integer = 1
        ' Renumbers RowNO from 1 over the live rows so the numbers stay contiguous; deleting row 2
        ' of 4 leaves 1, 2, 3.
        For Each r As DataRow In DyeDb.ProcStep0.Rows
            If r.RowState = DataRowState.Deleted Then
            Else
                r("RowNO") = I
                I = I + 1
            End If

        Next
        ProcStep0BindingSource.EndEdit()
        Grid2.Focus()
        Grid2.Select()

    End Sub

    ''' <summary>
    ''' Adding treatment lines is allowed only after a colour number is present. The current cell
    ''' moves to the first cell of the placeholder row so typing starts a new line.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If txt_ColorNo.Text = "" Then
            MsgBox("请先选择色号", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If
        Grid2.AllowUserToAddRows = True
        Grid2.Focus()
        Grid2.CurrentCell = Grid2.Rows(Grid2.Rows.Count - 1).Cells(0)


    End Sub

    ''' <summary>
    ''' Searches Dyestuff for the typed text. Exactly one match is used directly. Zero or several
    ''' matches open a picker seeded with the text: Auxiliary for StepX 0 and DyeStuff2 otherwise.
    ''' Cancelling the picker yields -1. The chosen row is then read again by ID and its fields are
    ''' written into the current row of the matching binding source.
    ''' </summary>
    Function loadDeyCode(ByVal Deycode As String, StepX As Integer)
        '查找助剂代码，添加到表格,StepX:0=step0 ,1=step1,2=step2
        '返回值:>0=成功,-1=失败

        If isnull(Deycode, "") = "" Then
            '如果没有输入助剂代码，则给一行空行
            Return -1
        End If

        Dim dr As SqlDataReader

        Dim DeyID As Integer = 0
        Using cnn As New SqlClient.SqlConnection(getcnnstr())
            ' The LIKE pattern has % on both sides, so the text may appear anywhere in code, name
            ' and model run together; "R5" matches code "AR50". isnull(dyemodel,'') keeps a null
            ' model from making the whole concatenation null.
            Using cmd As New SqlClient.SqlCommand("select * from Dyestuff where  dyecode+dyename+isnull(dyemodel,'') like @cxstr ", cnn)
                cmd.Parameters.AddWithValue("@cxstr", "%" + Deycode + "%")
                cnn.Open()
                dr = cmd.ExecuteReader()
                ' co counts the matches. DeyID keeps the last ID read and is used only when co is
                ' exactly 1.
                Dim co As Integer = 0

                Do While dr.Read()
                    co = co + 1
                    DeyID = CInt(dr("dyeID"))

                Loop
                If co = 1 Then
                    ''如果搜索到只有一个，则不弹出窗口
                Else

                    If StepX = 0 Then
                        '助剂
                        Dim f As New Auxiliary()
                        f.Text1.Text = Deycode
                        f.ShowDialog()

                        If f.DialogResult = Windows.Forms.DialogResult.OK Then
                            DeyID = f.DyestuffBindingSource.Current("DyeID")
                        Else
                            DeyID = -1
                        End If
                        f.Dispose()
                    Else
                        '染料
                        Dim f As New DyeStuff2
                        f.Text1.Text = Deycode
                        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            DeyID = f.DyestuffBindingSource.Current("DyeID")
                        Else
                            DeyID = -1
                        End If
                        f.Dispose()

                    End If
                End If
            End Using
        End Using

        ' A cancelled picker stops here; the validation handlers then restore the cell's previous
        ' text.
        If DeyID = -1 Then Return DeyID

        Using cnn As New SqlClient.SqlConnection(getcnnstr())
            Using cmd As New SqlClient.SqlCommand("select * from Dyestuff where Dyeid=@Dyeid", cnn)
                cmd.Parameters.AddWithValue("@Dyeid", DeyID)
                cnn.Open()
                dr = cmd.ExecuteReader()
                ' An ID that no longer exists returns -1, the same as a cancelled picker.
                If dr.HasRows = False Then
                    Return -1
                End If
                dr.Read()
                If StepX = 0 Then

                    ProcStep0BindingSource.Current("DyeID") = dr("DyeID")
                    ProcStep0BindingSource.Current("DyeCode") = dr("DyeCode")
                    ProcStep0BindingSource.Current("DyeModel") = dr("DyeModel")
                    ProcStep0BindingSource.Current("DyeName") = dr("DyeName")
                    ProcStep0BindingSource.Current("DyeUnits") = dr("DyeUnits")
                    ProcStep0BindingSource.Current("Step") = 0
                    ProcStep0BindingSource.Current("DyeCategory") = dr("DyeCategory")
                    ' RowNo is filled only when it is null, from the zero-based position; a line
                    ' at position 2 gets RowNo 3.
                    If IsDBNull(ProcStep0BindingSource.Current("RowNo")) Then
                        '==对报表排序，必须保证RowNO!=Null
                        ProcStep0BindingSource.Current("RowNo") = ProcStep0BindingSource.Position + 1
                    End If
                End If

                If StepX = 1 Then

                    ProcStep12BindingSource.Current("DyeID") = dr("DyeID")
                    ProcStep12BindingSource.Current("DyeCode") = dr("DyeCode")
                    ProcStep12BindingSource.Current("DyeModel") = dr("DyeModel")
                    ProcStep12BindingSource.Current("DyeName") = dr("DyeName")
                    ProcStep12BindingSource.Current("DyeUnits") = dr("DyeUnits")
                    ' Step lines default to a Proportion of 100. Step is written as 0 here, but
                    ' CheckData sets every step line to 1 before it prints or saves.
                    ProcStep12BindingSource.Current("Proportion") = 100
                    ProcStep12BindingSource.Current("Step") = 0
                    ProcStep12BindingSource.Current("DyeCategory") = dr("DyeCategory")
                    ' For a dye, BasicQyt and ActualQyt are cleared and recomputed at once. For
                    ' dyes, CalculateQty uses only Proportion and weight, and Grid1_CellEnter
                    ' makes BasicQyt read-only.
                    If dr("DyeCategory") = 1 Then
                        '如果是染料
                        ProcStep12BindingSource.Current("BasicQyt") = DBNull.Value
                        ProcStep12BindingSource.Current("ActualQyt") = DBNull.Value
                        CalculateQty()
                    End If


                End If
            End Using
        End Using

        Grid1.Refresh()
        Grid2.Refresh()

        Return 1
    End Function

    ''' <summary>
    ''' Switches the step grid between entering ActualQyt by hand (checked) and computing it
    ''' (unchecked). The editable columns get the light cyan background. Checking zeroes BasicQyt
    ''' and Proportion on every live row; unchecking zeroes ActualQyt and resets Proportion to 100,
    ''' leaving the quantities to CalculateQty on the next edit or weight change.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged

        If CheckBox2.Checked Then
            '选中
            Col_ActualQyt1.ReadOnly = False
            col_BasicQyt1.ReadOnly = True
            col_Proportion1.ReadOnly = True

            Col_ActualQyt1.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 255)
            col_BasicQyt1.DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
            col_Proportion1.DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)

            For Each Row As DataRow In DyeDb.ProcStep12.Rows
                ' Deleted rows are skipped because writing fields of a deleted DataRow throws.
                If Row.RowState = DataRowState.Deleted Then Continue For
                Row("BasicQyt") = 0
                Row("Proportion") = 0
            Next

        Else
            '不选中
            Col_ActualQyt1.ReadOnly = True
            col_BasicQyt1.ReadOnly = False
            col_Proportion1.ReadOnly = False

            Col_ActualQyt1.DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
            col_BasicQyt1.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 255)
            col_Proportion1.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 255)
            For Each row As DataRow In DyeDb.ProcStep12.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                row("ActualQyt") = 0
                row("Proportion") = 100
            Next
        End If

    End Sub

    Private Sub Grid2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellEnter
        ' Snapshot for Grid2_CellValidated and for the restore when a lookup fails.
        OldValue = Convert.ToString(Grid2.CurrentCell.Value)
    End Sub

    Private Sub Grid1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellEnter
        OldValue = Convert.ToString(Grid1.CurrentCell.Value)
        ' In computed mode the BasicQyt cell of a dye row (category 1) is made read-only, since
        ' that value is not used for dyes. Every other cell entered is made editable again.
        If (Grid1.RowCount > 0 AndAlso CheckBox2.Checked = False) And Grid1.CurrentCell.OwningColumn.Name = "col_BasicQyt1" And isnull(Grid1.Rows(Grid1.CurrentCell.RowIndex).Cells("col_DyeCategory").Value, 0) = 1 Then
            Grid1.CurrentCell.ReadOnly = True
        Else
            Grid1.CurrentCell.ReadOnly = False
        End If
    End Sub

    Private Sub Grid2_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellValidated
        ' Only the code column triggers a lookup, and unchanged text exits early so leaving a cell
        ' without editing opens no picker. On failure the old text is put back; on success
        ' OldValue takes the new text so a repeat validation does nothing.
        If Grid2.RowCount > 0 Then
            If Grid2.CurrentCell.OwningColumn.Name = "col_code2" Then
                If isnull(Grid2.CurrentCell.Value, "") = isnull(OldValue, "") Then Exit Sub
                If loadDeyCode(isnull(Grid2.CurrentCell.Value, ""), 0) = -1 Then
                    '失败
                    Grid2.CurrentCell.Value = OldValue
                Else
                    OldValue = Grid2.CurrentCell.Value
                End If
            End If
        End If
    End Sub

    Private Sub Grid1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellValidated

        If Grid1.RowCount > 0 Then
            ' Same lookup as the treatment grid, with StepX 1 so the result goes into the step
            ' line.
            If Grid1.CurrentCell.OwningColumn.Name = "col_code1" Then
                If isnull(Grid1.CurrentCell.Value, "") = isnull(OldValue, "") Then Exit Sub
                If loadDeyCode(isnull(Grid1.CurrentCell.Value, ""), 1) = -1 Then
                    Grid1.CurrentCell.Value = OldValue
                Else
                    OldValue = Grid1.CurrentCell.Value
                End If

            End If

            ' A changed BasicQyt or Proportion recomputes all quantities. CalculateQty moves the
            ' binding position to -1, so the current cell is then put back on the cell just
            ' validated.
            If Grid1.CurrentCell.OwningColumn.Name = "col_BasicQyt1" Or Grid1.CurrentCell.OwningColumn.Name = "col_Proportion1" Then
                If isnull(Grid1.CurrentCell.Value, 0) = isnull(OldValue, 0) Then Exit Sub
                OldValue = Grid1.CurrentCell.Value
                Me.CalculateQty()
                Grid1.CurrentCell = Grid1(e.ColumnIndex, e.RowIndex)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same as Button1_Click but for the step grid: the placeholder row only turns adding off, and
    ''' a real delete renumbers RowNO over the live rows.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ''删除行
        If ProcStep12BindingSource.Position = -1 Then
            Grid1.AllowUserToAddRows = False
            Exit Sub
        End If
        If Grid1.AllowUserToAddRows Then
            If Grid1.SelectedCells.Count > 0 Then
                If Grid1.RowCount - 1 = Grid1.SelectedCells(0).RowIndex Then
                    Grid1.AllowUserToAddRows = False
                    Exit Sub

                End If
            End If
        End If
        ProcStep12BindingSource.RemoveCurrent()
        Dim I As Integer = 1
        For Each r As DataRow In DyeDb.ProcStep12.Rows
            If r.RowState = DataRowState.Deleted Then
            Else
                r("RowNO") = I
                I = I + 1
            End If

        Next
        ProcStep12BindingSource.EndEdit()
        Grid1.Focus()
        Grid1.Select()

    End Sub

    ''' <summary>
    ''' Same as Button3_Click for the step grid: a colour number is required, then the cursor goes
    ''' to the placeholder row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txt_ColorNo.Text = "" Then
            MsgBox("请先选择色号", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If
        Grid1.AllowUserToAddRows = True
        Grid1.Focus()
        Grid1.CurrentCell = Grid1.Rows(Grid1.Rows.Count - 1).Cells(0)

    End Sub

    ''' <summary>
    ''' Runs only in computed mode. An auxiliary (category 0 or null) gets BasicQyt × Proportion ×
    ''' weight × 10 / 100, so BasicQyt 2, Proportion 100 and weight 50 give 2×100×50×10/100 = 1000.
    ''' A dye gets Proportion × weight × 10, so 0.5 and 50 give 250. Each result is passed through
    ''' round with 3, and the weight is taken from txt_weight's text.
    ''' </summary>
    Sub CalculateQty()
        '计算生产用量
        If CheckBox2.Checked Then
            Return
        End If
        ' Moving the position to -1 takes the grid off its current row before the rows are
        ' rewritten; Grid1_CellValidated restores the current cell afterwards.
        ProcStep12BindingSource.Position = -1

        For Each row As DataRow In DyeDb.ProcStep12.Rows
            If row.RowState = DataRowState.Deleted Then
                Continue For
            End If

            If isnull(row("DyeCategory"), 0) = 0 Then
                '如果是助剂
                row("ActualQyt") = round(isnull(row("BasicQyt"), 0) * isnull(row("Proportion"), 0) * isnull(txt_weight.Text, 0) * 10 / 100, 3)
            Else
                '如果是染料
                row("ActualQyt") = round(isnull(row("Proportion"), 0) * isnull(txt_weight.Text, 0) * 10, 3)
            End If
        Next
        Grid1.Refresh()
    End Sub

    ''' <summary>
    ''' Enables the header inputs. It is called after a process is copied in and when an existing
    ''' sheet opens, so a new sheet stays locked until a process is chosen.
    ''' </summary>
    Sub SetEditModal()
        '设置可编辑的字段


        txt_remarks.Enabled = True
        txt_MachineNo.Enabled = True
        txt_weight.Enabled = True
        txt_pieces.Enabled = True
        ComboBox1.Enabled = True
        Text1.Enabled = True
        Text2.Enabled = True
        Text11.Enabled = True
        Text12.Enabled = True

        CheckBox2.Enabled = True


    End Sub

    ''' <summary>
    ''' Label15's text also prefixes the treatment-grid messages in CheckData, so switching the
    ''' option changes those messages as well.
    ''' </summary>
    Private Sub Step0Radio1_CheckedChanged(sender As Object, e As EventArgs) Handles Step0Radio1.CheckedChanged
        If Step0Radio1.Checked Then
            '前处理
            Label15.Text = "前处理"
            Label24.Text = "前处理 温度"
        End If
    End Sub

    Private Sub Step0Radio2_CheckedChanged(sender As Object, e As EventArgs) Handles Step0Radio2.CheckedChanged
        If Step0Radio2.Checked Then
            Label15.Text = "后处理"
            Label24.Text = "后处理 温度"
        End If
    End Sub

    ''' <summary>
    ''' Builds one table in the ProcStep12 schema for the report: treatment lines first for
    ''' pre-treatment, then step 1 and step 2 lines, then treatment lines last for post-treatment.
    ''' Prt_Proc gets procid 0 and the tables themselves, so unsaved data is shown.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        '打印预览
        If CheckData() = -1 Then
            Exit Sub
        End If
        ' Clone copies only the schema, and ItemArray below copies the values into new rows.
        Dim lines As DataTable = DyeDb.ProcStep12.Clone()
        If Step0Radio1.Checked Then

            For Each r As DataRow In DyeDb.ProcStep0.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                ' Step and Prtno are written on the source rows, not only on the copies, so the
                ' treatment data itself changes.
                r("step") = 0
                r("Prtno") = 0
                lines.Rows.Add(r.ItemArray)

            Next
        End If
        ' Select returns only current rows, so deleted lines are left out without a state check.
        For Each r As DataRow In DyeDb.ProcStep12.Select("step=1")
            lines.Rows.Add(r.ItemArray)
        Next


        For Each r As DataRow In DyeDb.ProcStep12.Select("step=2")
            lines.Rows.Add(r.ItemArray)
        Next

        If Step0Radio2.Checked Then

            For Each r As DataRow In DyeDb.ProcStep0.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                r("step") = 0
                r("Prtno") = 3
                lines.Rows.Add(r.ItemArray)

            Next
        End If

        Dim f As New Prt_Proc()
        f.ProcTitle = DyeDb.Process
        f.ProcDetail = lines
        f.procid = 0
        f.ShowDialog()
        f.Dispose()

    End Sub


    ''' <summary>
    ''' One connection and transaction are shared by cmd and all three adapters, so the header and
    ''' the details commit or roll back together. The order is: validate, get a form number for a
    ''' new sheet, update the header, get its ID, stamp ProcID on the details, update the details,
    ''' commit, then AcceptChanges.
    ''' </summary>
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click

        If CheckData() = -1 Then
            Exit Sub
        End If
        Dim cnn As New SqlConnection(cnnstr)
        Dim savedProcID As Integer
        cnn.Open()
        Dim trx As SqlTransaction
        trx = cnn.BeginTransaction()
        Dim cmd As New SqlCommand("", cnn, trx)
        ' Each adapter needs both the connection and the transaction; a command run on a
        ' connection with an open local transaction but without that transaction set throws.
        ProcessTableAdapter.Connection = cnn

        ProcStep0TableAdapter.Connection = cnn
        ProcStep12TableAdapter.Connection = cnn
        ProcessTableAdapter.Transaction = trx
        ProcStep0TableAdapter.Transaction = trx
        ProcStep12TableAdapter.Transaction = trx
        Dim formno As String = ""

        Try


            If Me.ProcID = 0 Then
                ' The getFormNo procedure is asked for the next CORRFRM number; an empty result
                ' rolls back before anything is written.
                cmd.CommandText = "exec getFormNo 'CORRFRM'"
                formno = cmd.ExecuteScalar()
                If isnull(formno, "") = "" Then
                    trx.Rollback()
                    MsgBox("获取单号失败", vbExclamation + vbOKOnly, "提示")
                    Exit Sub
                End If
                ProcessBindingSource.Current("FormNo") = formno
            End If
            ' Catches a placeholder number left on the header, for example when no new number was
            ' assigned.
            If ProcessBindingSource.Current("FormNo") = "新单" Then
                trx.Rollback()
                MsgBox("保存失败，单号异常", vbExclamation + vbOKOnly, "提示")
                Exit Sub
            End If
            ProcessBindingSource.EndEdit()
            ProcessTableAdapter.Update(DyeDb.Process)
            ' The new header's ID, the identity this session gave out, is read only after it is
            ' inserted; detail rows need it before their own update.
            If Me.ProcID = 0 Then
                '新增
                cmd.CommandText = "select @@IDENTITY "
                savedProcID = cmd.ExecuteScalar() ''获得新的单号ID
                ' Not > 0 rejects both 0 and negative results.
                If Not savedProcID > 0 Then
                    trx.Rollback()
                    MsgBox("保存时发生异常，没有获取到新的ID", vbExclamation + vbOKOnly, "提示")
                    Exit Sub
                End If
            Else
                savedProcID = Me.ProcID
            End If


            ' Every live detail row gets the header's ID, including rows that already had it.
            ' Deleted rows are skipped because their fields cannot be written.
            For Each r As DataRow In DyeDb.ProcStep0.Rows
                If r.RowState = DataRowState.Deleted Then
                Else
                    r("ProcID") = savedProcID
                End If
            Next
            For Each r As DataRow In DyeDb.ProcStep12.Rows
                If r.RowState = DataRowState.Deleted Then
                Else
                    r("ProcID") = savedProcID
                End If
            Next
            For Each r As DataRow In DyeDb.ProcStep3.Rows
                If r.RowState = DataRowState.Deleted Then
                Else
                    r("ProcID") = savedProcID
                End If
            Next
            ProcStep0BindingSource.EndEdit()
            ProcStep12BindingSource.EndEdit()
            Me.ProcStep0TableAdapter.Update(DyeDb.ProcStep0)
            Me.ProcStep12TableAdapter.Update(DyeDb.ProcStep12)
            trx.Commit()
            ' AcceptChanges runs only after the commit, so all rows become Unchanged only once the
            ' database holds them.
            DyeDb.AcceptChanges()
        Catch ex As Exception
            ' Any failure rolls back, shows the message and leaves the form open; Finally closes
            ' the connection on both paths.
            trx.Rollback()
            MsgBox("保存失败" + vbCr + ex.Message)
            Exit Sub
        Finally
            cnn.Close()
            cnn.Dispose()
            cmd.Dispose()
        End Try

        ' Printing uses the saved ID, so the report reads what was committed rather than the
        ' in-memory tables.
        If CheckBox1.Checked Then
            '打印
            Dim f As New Prt_Proc()
            f.procid = savedProcID
            f.ShowDialog()
            f.Dispose()
        End If
        addlog(Me.Text, "提交", "保存成功,单号：" + txt_FormNo.Text)
        ' A DialogResult of OK tells the caller that a sheet was saved.
        Me.DialogResult = DialogResult.OK
        Close()

    End Sub

    ''' <summary>
    ''' Stamps the user, date and category onto the header before any check, so these stay set even
    ''' when a check fails. Treatment lines get PrtNo 0 for pre-treatment or 3 for post-treatment.
    ''' The checks run in order: colour number, weight, treatment time and temperature, treatment
    ''' lines. Last, rows are renumbered and step lines are normalized.
    ''' </summary>
    Public Function CheckData()
        '检查数据
        '返回值:0=成功 -1 =失败

        If ProcID = 0 Then
            ProcessBindingSource.Current("CreateUser") = LoginUserName
        End If

        ProcessBindingSource.Current("ProcDate") = DatePicker.Value.Date ''日期
        ProcessBindingSource.Current("ModifyUser") = LoginUserName
        ProcessBindingSource.Current("FormCategory") = 2  '加修单
        ProcessBindingSource.EndEdit()

        Dim prtno As Decimal = -1
        ' RowCount also counts the grid's placeholder row while adding is on, so the loop can run
        ' with no data rows.
        If Grid2.RowCount > 0 Then
            If Step0Radio1.Checked = True Then
                prtno = 0
            Else
                prtno = 3
            End If
            For Each Row As DataRow In DyeDb.ProcStep0.Rows
                If Row.RowState = DataRowState.Deleted Then Continue For
                Row("PrtNo") = prtno
            Next
        End If

        '检查色号
        If isnull(ProcessBindingSource.Current("ColorNo"), "") = "" Then
            MsgBox("没有输入色号", vbExclamation + vbOKOnly, "提示")
            txt_ColorNo.Focus()
            Return -1
        End If

        ProcessBindingSource.EndEdit()
        ProcStep0BindingSource.EndEdit()
        ProcStep12BindingSource.EndEdit()
        With ProcessBindingSource
            '检查重量
            If isnull(.Current("weight"), 0) = 0 Then
                MsgBox("没有输入重量" + txt_weight.Text.ToString(), vbExclamation + vbOKOnly, "提示")
                txt_weight.Focus()
                Return -1
            End If
            '检查时间温度
            If ProcStep0BindingSource.Count > 0 And (isnull(.Current("Temp0"), "") = "" Or isnull(.Current("time0"), "") = "") Then
                If Step0Radio1.Checked Then
                    MsgBox("没有输入前处理温度或时间", vbExclamation + vbOKOnly, "提示")
                Else
                    MsgBox("没有输入后处理温度或时间", vbExclamation + vbOKOnly, "提示")
                End If

                Return -1
            End If
            If ProcStep0BindingSource.Count = 0 And (isnull(.Current("Temp0").ToString.Trim(), "") <> "" Or isnull(.Current("time0").ToString.Trim(), "") <> "") Then
                MsgBox(Label15.Text + "表格内没有数据,请不要输入前处理温度或时间", vbExclamation + vbOKOnly, "提示")
                Return -1
            End If
        End With


        '检查step0
        If ProcStep0BindingSource.Count > 0 Then
            For Each Row As DataRow In DyeDb.ProcStep0.Rows
                If Row.RowState = DataRowState.Deleted Then Continue For
                '检查空行

                If isnull(Row("DyeCode").ToString.Trim(), "") = "" And isnull(Row("ActualQyt"), 0) = 0 Then
                    '代码+用量== 0 为空行
                    MsgBox(Label15.Text + "表格内不能有空行", vbExclamation + vbOKOnly, "提示")
                    Return -1
                End If

                '检查是否缺少用量
                If isnull(Row("DyeCode").ToString.Trim(), "") <> "" And isnull(Row("ActualQyt"), 0) = 0 Then
                    MsgBox(Label15.Text + "表格内未输入完成,必须输入生产用量", vbExclamation + vbOKOnly, "提示")
                    Return -1
                End If

                '检查是否缺少助剂代码
                If isnull(Row("DyeCode").ToString.Trim(), "") = "" And isnull(Row("ActualQyt"), 0) <> 0 Then
                    MsgBox(Label15.Text + "表格内未输入完成,必须输入助剂", vbExclamation + vbOKOnly, "提示")
                    Return -1
                End If
            Next
        End If

        ' Renumbers the treatment lines from 1 over the live rows so RowNo has no gaps or nulls.
        Dim I As Integer = 1
        For Each Row As DataRow In DyeDb.ProcStep0.Rows
            If Row.RowState = DataRowState.Deleted Then Continue For
            Row("rowno") = I
            I = I + 1
        Next
        I = 1
        '设置rowno,prtno,step
        For Each Row As DataRow In DyeDb.ProcStep12.Rows
            If Row.RowState = DataRowState.Deleted Then Continue For
            ' Every step line gets PrtNo 0.5, between the 0 and 3 used for treatment lines, and
            ' step 1 whatever step it was loaded or looked up with.
            Row("prtNo") = 0.5
            Row("rowno") = I
            Row("step") = 1  '加修单全部都是1
            ' Only the first line is named; Load blanks the name on the later lines.
            If I = 1 Then
                Row("stepname") = "第一步"
            End If
            I = I + 1
        Next

        Return 0

    End Function

    Private Sub txt_weight_Validated(sender As Object, e As EventArgs) Handles txt_weight.Validated
        ' Any change to the weight recomputes all step quantities; in manual mode CalculateQty
        ' returns at once.
        CalculateQty()
    End Sub

    Private Sub Corrective_add_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        addlog(Me.Text, "关闭", "")
    End Sub

    ''' <summary>
    ''' Opens the Auxiliary picker from the code column, or from the first cell of the placeholder
    ''' row while adding, with an empty search. The chosen item is copied into the current treatment
    ''' line. OldValue takes the new code, so the following CellValidated sees no change and does
    ''' not run loadDeyCode again.
    ''' </summary>
    Private Sub Grid2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellDoubleClick

        Dim Str As String = ""

        Dim f As New Auxiliary
        ' The empty first branch lets the placeholder row through with an empty search text; any
        ' other column exits.
        If Grid2.AllowUserToAddRows AndAlso Grid2.SelectedCells.Count > 0 AndAlso Grid2.RowCount - 1 = Grid2.SelectedCells(0).RowIndex And Grid2.SelectedCells(0).ColumnIndex = 0 Then
        ElseIf e.ColumnIndex >= 0 AndAlso Grid2.Columns(e.ColumnIndex).Name = "col_code2" Then
            Str = isnull(Grid2.CurrentCell.Value, "")
        Else
            Exit Sub
        End If
        f.Text1.Text = Str
        If f.ShowDialog() = DialogResult.OK Then
            With ProcStep0BindingSource
                .Current("dyeid") = f.DyestuffBindingSource.Current("dyeid")
                .Current("dyecode") = f.DyestuffBindingSource.Current("dyecode")
                .Current("dyemodel") = f.DyestuffBindingSource.Current("dyemodel")
                .Current("dyename") = f.DyestuffBindingSource.Current("dyename")
                .Current("DyeUnits") = f.DyestuffBindingSource.Current("DyeUnits")
                .Current("DyeCategory") = f.DyestuffBindingSource.Current("DyeCategory")
                .Current("step") = 0
                If IsDBNull(.Current("RowNo")) Then
                    '==对报表排序，必须保证RowNO!=Null
                    .Current("RowNo") = .Position + 1
                End If

                OldValue = .Current("dyecode")
                .EndEdit()

            End With

            ' Commits the grid's edit so the values written through the binding source are shown.
            Grid2.EndEdit()

            Grid2.Refresh()
        End If

        f.Dispose()
    End Sub

    ''' <summary>
    ''' Same as the treatment-grid picker, but writes into the current step line. Step 0 written
    ''' here is replaced by 1 in CheckData, and quantities are not recomputed until the next
    ''' quantity or weight edit.
    ''' </summary>
    Private Sub Grid1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellDoubleClick

        Dim Str As String = ""
        Dim f As New Auxiliary
        If Grid1.AllowUserToAddRows AndAlso Grid1.SelectedCells.Count > 0 AndAlso Grid1.RowCount - 1 = Grid1.SelectedCells(0).RowIndex And Grid1.SelectedCells(0).ColumnIndex = 0 Then
        ElseIf e.ColumnIndex >= 0 AndAlso Grid1.Columns(e.ColumnIndex).Name = "col_code1" Then
            Str = isnull(Grid1.CurrentCell.Value, "")
        Else
            Exit Sub
        End If
        f.Text1.Text = Str
        If f.ShowDialog() = DialogResult.OK Then
            With ProcStep12BindingSource
                .Current("dyeid") = f.DyestuffBindingSource.Current("dyeid")
                .Current("dyecode") = f.DyestuffBindingSource.Current("dyecode")
                .Current("dyemodel") = f.DyestuffBindingSource.Current("dyemodel")
                .Current("dyename") = f.DyestuffBindingSource.Current("dyename")
                .Current("DyeUnits") = f.DyestuffBindingSource.Current("DyeUnits")
                .Current("DyeCategory") = f.DyestuffBindingSource.Current("DyeCategory")
                .Current("step") = 0
                If IsDBNull(.Current("RowNo")) Then
                    '==对报表排序，必须保证RowNO!=Null
                    .Current("RowNo") = .Position + 1
                End If


                OldValue = .Current("dyecode")
                .EndEdit()
            End With
            Grid1.EndEdit()

            Grid1.Refresh()
        End If

        f.Dispose()
    End Sub

    ''' <summary>
    ''' Dye rows (category 1) are drawn in blue and all other rows in black. The colour is set on
    ''' every paint, so a row whose category changes is redrawn correctly.
    ''' </summary>
    Private Sub Grid1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid1.RowPostPaint
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = Grid1.Rows(e.RowIndex)

            If isnull(row.Cells("col_DyeCategory").Value, 0) = 1 Then
                row.DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 255)
            Else
                row.DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 0)
            End If

        End If
    End Sub
End Class
