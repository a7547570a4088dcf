''' <summary>The corrective sheet: made from a process sheet, saved, printed and edited.</summary>
Public Class CorrectiveTests

    ''' <summary>A new corrective sheet from the process sheet, its lines copied, picked through the search dialog.</summary>
    Private Shared Function NewFromSheet(ByVal sheetNo As String) As Corrective_add
        Dim f As New Corrective_add
        f.Show()
        f.btn_SearchColorNo.Focus()
        UI.Answer(Of Corrective_add_search)(Sub(s)
                                                s.Text1.Text = sheetNo
                                                s.CheckBox1.Checked = True
                                                s.btn_OK.PerformClick()
                                            End Sub)
        f.btn_SearchColorNo.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub CorrectiveFromSheetSavesItsOwnNumberPrintsAndReopens()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("CR")
                   Dim sheetNo As String = UI.Unique("GYC")
                   Dim sheet As Integer = UI.Scalar("insert into Process (FormNo, FormCategory, ProcDate, ColorNo, CusID, MatID, Weight, Temp0, Time0, Temp1, Time1) values (@p0, 1, GETDATE(), @p1, 1, 1, 20, '80', '20', '60', '40'); select IDENT_CURRENT('Process')", sheetNo, colorNo)
                   UI.Scalar("insert into ProcessDetail (ProcID, Step, RowNo, PrtNo, DyeID, DyeCode, DyeName, DyeCategory, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 1, 1, 1, 'R01', '活性红', 0, 2, 100, 400)", sheet)
                   UI.Scalar("insert into ProcessDetail (ProcID, Step, RowNo, PrtNo, DyeID, DyeCode, DyeName, DyeCategory, BasicQyt, Proportion, ActualQyt) values (@p0, 0, 1, 3, 6, 'A02', '元明粉', 1, null, null, 5)", sheet)
                   Dim f As Corrective_add = NewFromSheet(sheetNo)
                   Assert.Equal(colorNo, f.txt_ColorNo.Text)
                   Assert.Equal(1, f.DyeDb.ProcStep12.Rows.Count)
                   Assert.Equal(1, f.DyeDb.ProcStep0.Rows.Count)
                   ' 2 × 100 × 20 × 10 / 100, then a quantity of its own in direct mode.
                   Assert.Equal(400D, CDec(f.DyeDb.ProcStep12.Rows(0)("ActualQyt")))
                   f.CheckBox2.Checked = True
                   f.CheckBox2.DataBindings(0).WriteValue()
                   UI.TypeInCell(f.Grid1, 0, 6, "30")
                   f.CheckBox1.Checked = True
                   Dim printed As Integer = -1
                   UI.Answer(Of Prt_Proc)(Sub(p)
                                              printed = p.procid
                                              p.Close()
                                          End Sub)
                   UI.SaveSheetAgainAfterAFailure(f.btn_Save, f.DyeDb.ProcStep0.Rows(0), colorNo)
                   Assert.Equal(DialogResult.OK, f.DialogResult)

                   Dim id As Integer = UI.Scalar("select max(ProcID) from Process where FormCategory = 2")
                   Assert.Equal(id, printed)
                   Assert.StartsWith("JX", CStr(UI.Scalar("select FormNo from Process where ProcID = @p0", id)))
                   Assert.Equal(sheetNo, UI.Scalar("select ProcFormNo from Process where ProcID = @p0", id))
                   Assert.Equal(True, UI.Scalar("select isNotProportion from Process where ProcID = @p0", id))
                   Assert.Equal(30D, CDec(UI.Scalar("select ActualQyt from ProcessDetail where ProcID = @p0 and PrtNo = 0.5 and Step = 1", id)))
                   Assert.Equal(0D, CDec(UI.Scalar("select PrtNo from ProcessDetail where ProcID = @p0 and Step = 0", id)))

                   Dim again As New Corrective_add With {.ProcID = id}
                   again.Show()
                   Assert.Equal("修改加修单", again.Text)
                   Assert.False(again.txt_ColorNo.Enabled)
                   ' A double-clicked row header opens nothing.
                   UI.DoubleClickRowHeader(again, "Grid1", "Grid2")
                   Assert.Equal("第一步", again.DyeDb.ProcStep12.Rows(0)("StepName"))
                   UI.Type(again.txt_weight, "")
                   again.btn_Save.PerformClick()
                   Assert.Equal("没有输入重量", UI.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub EntryLineLeftWithAnEmptyOrCancelledQuantityAddsNoLine()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim sheetNo As String = UI.Unique("GYQ")
                   Dim sheet As Integer = UI.Scalar("insert into Process (FormNo, FormCategory, ProcDate, ColorNo, CusID, MatID, Weight) values (@p0, 1, GETDATE(), 'QL', 1, 1, 20); select IDENT_CURRENT('Process')", sheetNo)
                   UI.Scalar("insert into ProcessDetail (ProcID, Step, RowNo, PrtNo, DyeID, DyeCode, DyeName, DyeCategory, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 1, 1, 1, 'R01', '活性红', 0, 2, 100, 400)", sheet)
                   Dim f As Corrective_add = NewFromSheet(sheetNo)
                   Dim beginQuantity = Sub(typed As String)
                                           f.Button2.PerformClick()
                                           Application.DoEvents()
                                           f.Grid1.CurrentCell = f.Grid1(4, f.Grid1.RowCount - 1)
                                           f.Grid1.BeginEdit(True)
                                           f.Grid1.EditingControl.Text = typed
                                       End Sub
                   Dim processKey As Reflection.MethodInfo = GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   ' A base quantity typed on the entry line before a code, then Tab: the line keeps it and the other
                   ' line's quantity stays; the line is then deleted.
                   beginQuantity("5")
                   processKey.Invoke(f.Grid1, {New KeyEventArgs(Keys.Tab)})
                   Application.DoEvents()
                   Assert.Equal({400D, 5D}, {CDec(f.DyeDb.ProcStep12.Rows(0)("ActualQyt")), CDec(f.DyeDb.ProcStep12.Rows(1)("BasicQyt"))})
                   f.Button4.PerformClick()
                   ' An edit begun in the entry line's base quantity and cancelled with Esc: the grid takes the keys
                   ' again; then the machine no box.
                   beginQuantity("5")
                   processKey.Invoke(f.Grid1, {New KeyEventArgs(Keys.Escape)})
                   Application.DoEvents()
                   Assert.True(f.Grid1.Focused)
                   f.txt_MachineNo.Focus()
                   Application.DoEvents()
                   Assert.Equal({1, 1}, {f.ProcStep12BindingSource.Count, f.DyeDb.ProcStep12.Rows.Count})
                   Assert.True(f.Grid1.Rows(f.Grid1.RowCount - 1).IsNewRow)
                   ' An edit begun in the entry line's code, then the focus taken by the form itself, as a click
                   ' on a greyed box or the background takes it under Mono: no line is added and the quantities stay.
                   f.Button2.PerformClick()
                   f.Grid1.BeginEdit(True)
                   GetType(Control).GetMethod("Select", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(Boolean), GetType(Boolean)}, Nothing).Invoke(f, {True, True})
                   Application.DoEvents()
                   Assert.Equal({1, 1}, {f.ProcStep12BindingSource.Count, f.DyeDb.ProcStep12.Rows.Count})
                   Assert.Equal(400D, CDec(f.DyeDb.ProcStep12.Rows(0)("ActualQyt")))
                   ' An auxiliary's code with Enter, then a dye's, each as the message loop hands the key to the editing box:
                   ' each makes a line of its own, and the auxiliary's quantity (100 × 20 × 10) stays.
                   f.Button2.PerformClick()
                   For Each code As String In {"a04", "r01"}
                       f.Grid1.BeginEdit(True)
                       f.Grid1.EditingControl.Text = code
                       f.Grid1.EditingControl.PreProcessMessage(Message.Create(f.Grid1.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
                       Application.DoEvents()
                   Next
                   Assert.Equal({"R01", "A04", "R01"}, f.DyeDb.ProcStep12.Rows.Cast(Of DataRow).Select(Function(r) r("DyeCode")))
                   Assert.Equal(20000D, CDec(f.DyeDb.ProcStep12.Rows(1)("ActualQyt")))
                   ' An edit left empty for 提交: the line is gone before the sheet is saved.
                   beginQuantity("")
                   f.btn_Save.Focus()
                   f.btn_Save.PerformClick()
                   Assert.Equal(3L, UI.Scalar("select count(*) from ProcessDetail d join Process p on p.ProcID = d.ProcID where p.ProcFormNo = @p0", sheetNo))
               End Sub)
    End Sub
End Class
