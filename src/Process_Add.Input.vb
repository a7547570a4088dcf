' Handles input events on the process form: picking a dyestuff for a preparation-step row, looking
' up a recipe by color number, and recalculating quantities when the weight changes. The grid
' handler and the color-number handler share OldValue, which the color-number handler compares
' against to skip unchanged input. Both color-number paths reload data bound to ProcID.
Imports System.Data.SqlClient

Partial Public Class Process_Add
    Inherits System.Windows.Forms.Form

    Private Sub Grid2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellDoubleClick
        Dim s As String = ""
        Dim f As New Auxiliary
        ' The new-row placeholder with column 0 selected opens the picker with an empty filter;
        ' otherwise only the col_code2 column proceeds, seeded with its current value.
        If (Grid2.AllowUserToAddRows AndAlso Grid2.SelectedCells.Count > 0 AndAlso (Grid2.RowCount - 1) = Grid2.SelectedCells(0).RowIndex) And Grid2.SelectedCells(0).ColumnIndex = 0 Then
        Else
            If e.ColumnIndex >= 0 AndAlso Grid2.Columns(e.ColumnIndex).Name = "col_code2" Then
                s = isnull(Grid2.CurrentCell.Value, "")
            Else
                Exit Sub
            End If
        End If

        f.Text1.Text = s

        ' A cancelled picker leaves the current row untouched.
        If f.ShowDialog <> DialogResult.OK Then
            f.Dispose()
            Exit Sub
        End If
        With ProcStep0BindingSource
            .Current("dyeid") = f.DyestuffBindingSource.Current("dyeid")
            .Current("dyecode") = f.DyestuffBindingSource.Current("dyecode")
            .Current("dyemodel") = f.DyestuffBindingSource.Current("dyemodel")
            .Current("dyename") = f.DyestuffBindingSource.Current("dyename")
            .Current("DyeUnits") = f.DyestuffBindingSource.Current("DyeUnits")
            .Current("DyeCategory") = f.DyestuffBindingSource.Current("DyeCategory")
            .Current("step") = 0     '存放在准备区的序列i
            ' RowNo is filled only when empty, from the zero-based position, so position 2 gets
            ' RowNo 3.
            If IsDBNull(.Current("RowNo")) Then
                .Current("RowNo") = .Position + 1
            End If

            ' The chosen dye code becomes OldValue, the comparison value used by the color-number
            ' handler.
            OldValue = .Current("dyecode")
            .EndEdit()
        End With
        f.Dispose()
        Grid2.EndEdit()
        Grid2.Refresh()
    End Sub

    Private Sub txt_ColorNo_Validated(sender As Object, e As System.EventArgs) Handles txt_ColorNo.Validated
        ' Input equal to OldValue needs no lookup or reload.
        If isnull(txt_ColorNo.Text, "") = OldValue Then Return
        ' Clearing the color number reloads all four tables for ProcID, and a ProcID of 0 starts a
        ' fresh Process row.
        If isnull(txt_ColorNo.Text, "") = "" Then
            Me.ProcessTableAdapter.FillByProcID(Me.DyeDb.Process, ProcID)
            Me.ProcStep0TableAdapter.FillByProcID(Me.DyeDb.ProcStep0, ProcID)
            Me.ProcStep12TableAdapter.FillByProcID(Me.DyeDb.ProcStep12, ProcID)
            Me.ProcStep3TableAdapter.FillByProcID(Me.DyeDb.ProcStep3, ProcID)
            If ProcID = 0 Then
                ProcessBindingSource.AddNew()
            End If
            Return
        End If
        Dim rid As Integer = 0
        Using cnn As New SqlConnection(cnnstr),
            cmd As New SqlCommand("select recid from recipe where ColorNo=@ColorNo", cnn)
            cmd.Parameters.AddWithValue("@ColorNo", txt_ColorNo.Text)
            Dim dr As SqlDataReader
            Try
                cnn.Open()
                dr = cmd.ExecuteReader
                ' An unknown color number restores OldValue and keeps focus here.
                If Not dr.HasRows Then
                    MsgBox("没有这个色号:" & txt_ColorNo.Text, vbExclamation, "提示")
                    txt_ColorNo.Text = OldValue
                    txt_ColorNo.Focus()
                    Exit Sub
                End If
                dr.Read()
                ' When several recipes match, only the first row's recid is used.
                rid = dr("Recid")
            Catch ex As Exception
                MsgBox("查询失败" + vbCr + ex.Message)
                Exit Sub
            End Try
        End Using

        ' The recipe is loaded before quantities are recalculated; the lot number is enabled only
        ' for a new process.
        loadRecipe(rid)
        If ProcID = 0 Then
            txt_DyeLotNo.Enabled = True
        End If
        SetEditModal()
        CalculateQty()

        txt_weight.Focus()
    End Sub

    ''' <summary>
    ''' Every weight edit recalculates quantities.
    ''' </summary>
    Private Sub txt_weight_TextChanged(sender As Object, e As System.EventArgs) Handles txt_weight.TextChanged
        CalculateQty()
    End Sub
End Class
