' The form lists recipes, filters them by search text, and shows the selected recipe's detail rows
' in a second grid. Load points both table adapters at the connection string from getcnnstr and
' starts a timer whose first tick fills the list. During that fill a progress window runs on its
' own thread. Each change of the current list row refills the details. Add and modify open
' Recipe_Add and, on OK, refill the list and move back to the saved recipe; delete removes detail
' and header rows in one transaction.
Imports TClass
Imports System.Data.SqlClient
Imports System.Threading
Public Class Recipe
    Private Sub Recipe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SZGLModule.addlog(Me.Text, "打开", "")

        RecListTableAdapter.Connection.ConnectionString = getcnnstr()
        RecDetailTableAdapter.Connection.ConnectionString = getcnnstr()

        ' Only the first row of the users table is read; when its b11 is False, adding, modifying
        ' and deleting are all disabled.
        If DBset.Tables("users").Rows(0).Item("b11") = False Then
            btn_add.Enabled = False
            btn_modify.Enabled = False
            btn_del.Enabled = False
        End If
        ' The list is not filled here but on the first tick, which the message loop runs after
        ' Load returns.
        Timer1.Start()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        ' Mono leaves the position past the last row when the list gets shorter: with the bindings
        ' suspended the position moves into the list, as on Windows, before the boxes read the row.
        RecListBindingSource.SuspendBinding()
        ' Single quotes are doubled, and the wildcards * and % and the brackets are each put in
        ' brackets, so the search text stays a plain literal. The same text is matched anywhere in
        ' colour number, customer or material name.
        RecListBindingSource.Filter = String.Format(" ColorNo like '*{0}*' or cusName like '*{0}*' or Matname like '*{0}*'", System.Text.RegularExpressions.Regex.Replace(Text1.Text.Trim.Replace("'", "''"), "[*%\[\]]", "[$0]"))
        RecListBindingSource.ResumeBinding()
        RecListBindingSource.ResetCurrentItem()
        ' With nothing matching, details are refilled for recid 0 instead of keeping the last
        ' recipe's rows.
        If Grid1.RowCount = 0 Then RecDetailTableAdapter.Fill(Me.DyeDb.RecDetail, 0)
    End Sub
    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        startcx()
    End Sub
    ''' <summary>
    ''' The fill runs on the calling thread while the progress window runs on a new one; the flag is
    ''' cleared before the thread starts and set after the fill, and Join blocks until that thread
    ''' ends.
    ''' </summary>
    Function startcx()
        Dim tstart As ThreadStart = New ThreadStart(Sub() showprogressbar("正在处理数据，请稍候", False))
        Dim t As New System.Threading.Thread(tstart)
        waitfrm_exit = False
        t.Start()
        ' Sleep(0) yields the time slice so the progress thread can start before the fill occupies
        ' this thread.
        Threading.Thread.Sleep(0)
        cx()
        waitfrm_exit = True
        t.Join()
        ' Callers ignore the returned value.
        Return Nothing
    End Function
    Sub cx()
        RecListTableAdapter.Fill(DyeDb.RecList)
    End Sub

    Private Sub RecListBindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles RecListBindingSource.CurrentChanged
        If RecListBindingSource.Count > 0 Then
            ' Details are reloaded from the database on every move of the list position.
            Me.RecDetailTableAdapter.Fill(Me.DyeDb.RecDetail, RecListBindingSource.Current("recid"))
            For Each dr As DataRow In DyeDb.RecDetail.Rows
                ' Only rows with rowNo 1 keep a stepName; for rows numbered 1, 2, 3 the name shows
                ' once. The blanking changes only the local table.
                If dr.Item("rowNo") <> 1 Then
                    dr.Item("stepName") = ""
                End If
            Next


        Else
            ' Reached when the list is empty, for example after a filter that matches nothing.
            DyeDb.RecDetail.Clear()
        End If
    End Sub

    Private Sub btn_add_Click(sender As Object, e As EventArgs) Handles btn_add.Click
        ' Argument 0 here, against the selected RecID in modify.
        Dim f As Recipe_Add = New Recipe_Add(0)
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            btn_Refresh.PerformClick()
            ' The refill replaces the list rows, so the new recipe is found again by the ColorNo
            ' left current in the dialog.
            RecListBindingSource.Position = RecListBindingSource.Find("ColorNo", f.RecipeBindingSource.Current("ColorNo"))
            Grid1.Focus()
        End If
        f.Dispose()
    End Sub

    Private Sub btn_modify_Click(sender As Object, e As EventArgs) Handles btn_modify.Click
        If RecListBindingSource.Count = 0 Then Exit Sub
        ' The id is read before the dialog, since the refill rebuilds the list and moves the
        ' position.
        Dim recid As Object = RecListBindingSource.Current("RecID")
        Dim f As Recipe_Add = New Recipe_Add(CInt(recid))
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            btn_Refresh.PerformClick()
            RecListBindingSource.Position = RecListBindingSource.Find("Recid", recid)
            Grid1.Focus()
        End If

        f.Dispose()
    End Sub

    Private Sub btn_del_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        If RecListBindingSource.Count = 0 Then Exit Sub
        Using cnn As New SqlConnection(cnnstr)
            ' A recipe used by any process row is refused before the user is asked to confirm.
            Using cmd As New SqlCommand("select count(*) from process where Recid=@Recid", cnn)
                cmd.Parameters.AddWithValue("@Recid", RecListBindingSource.Current("Recid"))
                cnn.Open()
                If cmd.ExecuteScalar > 0 Then
                    MsgBox("色号：" + RecListBindingSource.Current("colorNO") + vbCr + "已在工艺单或加修单中使用，不能删除配方", vbExclamation, "提示")
                    Exit Sub
                End If
            End Using
        End Using


        Dim rh As MsgBoxResult = MsgBox("色号：" + RecListBindingSource.Current("colorNO") + vbCr + "确认删除此配方吗?", vbQuestion + vbYesNo, "请确认")
        If rh <> MsgBoxResult.Yes Then Exit Sub
        SZGLModule.addlog(Me.Text, "删除", "色号：" + RecListBindingSource.Current("colorNO"))
        Using cnn As New SqlConnection(cnnstr)
            cnn.Open()
            ' Detail rows go first, then the header; any failure rolls both back and leaves the
            ' grid unchanged.
            Dim tr As SqlTransaction = cnn.BeginTransaction()
            Using cmd As New SqlCommand("delete RecipeDetail where recid=@recid", cnn, tr)
                cmd.Parameters.AddWithValue("@recid", RecListBindingSource.Current("RecID"))
                Try
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "delete Recipe where recid=@recid"
                    cmd.ExecuteNonQuery()

                    tr.Commit()
                Catch ex As Exception
                    tr.Rollback()
                    MsgBox("删除失败" + ex.Message, vbExclamation, "提示")
                    Exit Sub
                End Try
            End Using
        End Using
        ' After the commit the row is removed from the bound list directly, without a refill.
        RecListBindingSource.RemoveCurrent()
        MsgBox("配方已成功删除", vbExclamation, "提示")
    End Sub


    Private Sub btn_prt_Click(sender As Object, e As EventArgs) Handles btn_prt.Click
        If Grid1.Rows.Count = 0 Then Exit Sub
        Dim printfrm As Prt_Rec = New Prt_Rec
        printfrm.recid = RecListBindingSource.Current("Recid")
        printfrm.ShowDialog()
        printfrm.Dispose()
    End Sub

    Private Sub Grid2_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles Grid2.RowPostPaint

        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = Grid2.Rows(e.RowIndex)

            ' A null step counts as 0; step 1 rows get an ivory background, all others light cyan.
            If isnull(row.Cells("col_Step").Value, 0) = 1 Then
                row.DefaultCellStyle.BackColor = Color.Ivory
            Else
                row.DefaultCellStyle.BackColor = Color.FromArgb(232, 248, 248)
            End If
        End If
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = Grid2.Rows(e.RowIndex)

            ' Dye category 1 is drawn in blue, any other value or null in black.
            If isnull(row.Cells("col_DyeCategory").Value, 0) = 1 Then
                row.DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 255)
            Else
                row.DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 0)
            End If
        End If

    End Sub

    Private Sub Recipe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        SZGLModule.addlog(Me.Text, "关闭", "")

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping first makes the fill run only once.
        Timer1.Stop()
        startcx()
    End Sub
End Class
