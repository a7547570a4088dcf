''' <summary>The process sheet: made from a recipe, saved, reopened, refused.</summary>
Public Class ProcessTests

    ''' <summary>A new sheet of the recipe's colour no, picked through the search dialog.</summary>
    Private Shared Function NewSheet(ByVal colorNo As String) As Process_Add
        Dim f As New Process_Add
        f.Show()
        ' The answer is set up before the click that opens the search dialog: it types the colour
        ' no into the dialog and confirms, so the sheet is filled from that recipe.
        UI.Answer(Of Process_add_Search)(Sub(s)
                                             s.Text1.Text = colorNo
                                             s.btn_OK.PerformClick()
                                         End Sub)
        f.btn_SearchColorNo.Focus()
        f.btn_SearchColorNo.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub SheetFromRecipeSavesHeaderAndAllLinesAndReopensTheSame()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("PS")
                   ' AddRecipe returns the new recipe's RecID. The recipe gives a sheet of two
                   ' step lines: a dye line and an auxiliary line, as the counts below show.
                   Dim recid As Integer = UI.AddRecipe(colorNo)
                   Dim f As Process_Add = NewSheet(colorNo)
                   Assert.Equal(2, f.DyeDb.RecDetail.Rows.Count)
                   Assert.Equal(2, f.DyeDb.ProcStep12.Rows.Count)
                   UI.Type(f.txt_weight, "50")
                   ' 2 × 100 × 50 × 10 / 100 for the dye; 3 × 50 × 10 for the auxiliary.
                   Assert.Equal({1000D, 1500D}, f.DyeDb.ProcStep12.Select("", "Step").Select(Function(r) CDec(r("ActualQyt"))).ToArray())
                   ' The dye's proportion emptied (Ctrl+0 on Windows) gives no quantity once its cell is left.
                   f.Grid1.CurrentCell = f.Grid1(6, 0)
                   ' The proportion is emptied straight in the table. OnCellValidated is then
                   ' invoked for column 6 of row 0 to run the form's recalculation, as leaving the
                   ' cell would. An empty proportion must give 0.
                   f.DyeDb.ProcStep12.Rows(0)("Proportion") = DBNull.Value
                   GetType(DataGridView).GetMethod("OnCellValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid1, {New DataGridViewCellEventArgs(6, 0)})
                   Assert.Equal(0D, CDec(f.DyeDb.ProcStep12.Rows(0)("ActualQyt")))
                   ' The proportion is put back to 100 so the dye line keeps a quantity for the
                   ' save below.
                   f.DyeDb.ProcStep12.Rows(0)("Proportion") = 100
                   ' A step-0 line printed last and a step-3 line after step 2, each picked.
                   f.Step0Radio2.Checked = True
                   f.Step3Radio2.Checked = True
                   ' The entry line is Grid2's last row. After A02 is typed into its code column,
                   ' that row is current, so its quantity goes into column 4 of
                   ' CurrentCellAddress.Y.
                   UI.TypeInCell(f.Grid2, f.Grid2.RowCount - 1, 0, "A02")
                   UI.TypeInCell(f.Grid2, f.Grid2.CurrentCellAddress.Y, 4, "5")
                   UI.Type(f.Text2, "80")
                   UI.Type(f.Text1, "20")
                   ' Button4 adds a step-3 line to Grid3.
                   f.Button4.PerformClick()
                   ' The step-3 line gets the code A03 through its binding source. After the cell
                   ' move, the code is cleared. loadDeyCode is then called by reflection with the
                   ' code and step 3, and it must return 1.
                   f.ProcStep3BindingSource.AddNew()
                   f.ProcStep3BindingSource.Current("DyeCode") = "A03"
                   f.Grid3.CurrentCell = f.Grid3(0, 0)
                   f.ProcStep3BindingSource.Current("DyeCode") = ""
                   Dim loadDeyCode = f.GetType().GetMethod("loadDeyCode")
                   Assert.Equal(1, loadDeyCode.Invoke(f, {"A03", 3}))
                   f.ProcStep3BindingSource.Current("ActualQyt") = 7
                   ' The current step-3 row and the colour no are handed to the helper, which
                   ' makes a first save fail and then saves again. The form must end with OK.
                   UI.SaveSheetAgainAfterAFailure(f.btn_Save, f.ProcStep3BindingSource.Current, colorNo)
                   Assert.Equal(DialogResult.OK, f.DialogResult)

                   ' The colour no is unique for this test, so the query finds exactly this sheet.
                   Dim procid As Integer = UI.Scalar("select ProcID from Process where ColorNo = @p0", colorNo)
                   Assert.StartsWith("GY", CStr(UI.Scalar("select FormNo from Process where ProcID = @p0", procid)))
                   Assert.Equal(recid, UI.Scalar("select RecID from Process where ProcID = @p0", procid))
                   ' Four lines are saved: the two recipe lines, A02 at step 0 and A03 at step 3.
                   Assert.Equal(4L, UI.Scalar("select count(*) from ProcessDetail where ProcID = @p0", procid))

                   ' Setting ProcID before Show opens the saved sheet rather than a new one. Each
                   ' line comes back in the table of its own step.
                   Dim again As New Process_Add With {.ProcID = procid}
                   again.Show()
                   Assert.Equal(colorNo, again.txt_ColorNo.Text)
                   Assert.Equal(2, again.DyeDb.ProcStep12.Rows.Count)
                   Assert.Equal("A02", again.DyeDb.ProcStep0.Rows(0)("DyeCode"))
                   Assert.Equal("A03", again.DyeDb.ProcStep3.Rows(0)("DyeCode"))
                   ' The two printing choices picked before the save come back with the sheet.
                   Assert.True(again.Step0Radio2.Checked)
                   Assert.True(again.Step3Radio2.Checked)
                   ' A double-clicked row header opens nothing.
                   UI.DoubleClickRowHeader(again, "Grid2", "Grid3")
               End Sub)
    End Sub

    <Fact>
    Public Sub SheetWithoutWeightIsRefusedAndNothingSaved()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("PW")
                   UI.AddRecipe(colorNo)
                   ' The count is kept as the Object that Scalar returns, so it compares with the
                   ' later count of the same type.
                   Dim before As Object = UI.Scalar("select count(*) from Process")
                   Dim f As Process_Add = NewSheet(colorNo)
                   ' There is no weight, so saving stops with one message, and the Process count
                   ' is unchanged.
                   f.btn_Save.PerformClick()
                   Assert.Equal({"没有输入重量"}, UI.Messages)
                   Assert.Equal(before, UI.Scalar("select count(*) from Process"))
               End Sub)
    End Sub
    <Fact>
    Public Sub LinesAreAddedAndDeletedAndTheProductIsPickedWhenRequired()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim empty As New Process_Add
                   empty.Show()
                   ' Adding a line before any colour no is picked is refused. Single also proves
                   ' that this is the only message so far.
                   empty.Button4.PerformClick()
                   Assert.Equal("请先选择色号", UI.Messages.Single())

                   Dim colorNo As String = UI.Unique("PL")
                   UI.AddRecipe(colorNo)
                   Dim f As Process_Add = NewSheet(colorNo)
                   UI.Type(f.txt_weight, "10")
                   For Each code As String In {"A03", "A04"}
                       ' For each code: Button4 adds a step-3 line, the Auxiliary picker is
                       ' answered with the code, and a double-click on column 0 of the current row
                       ' opens that picker. The quantity 3 then goes into column 4.
                       f.Button4.PerformClick()
                       UI.Answer(Of Auxiliary)(Sub(a)
                                                   a.Text1.Text = code
                                                   a.btn_OK.PerformClick()
                                               End Sub)
                       GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid3, {New DataGridViewCellEventArgs(0, f.Grid3.CurrentCellAddress.Y)})
                       UI.TypeInCell(f.Grid3, f.Grid3.CurrentCellAddress.Y, 4, "3")
                   Next
                   ' Both lines are at step 3, ordered by RowNo in the order they were added.
                   Assert.Equal({"A03", "A04"}, f.DyeDb.ProcStep3.Select("", "RowNo").Select(Function(r) r("DyeCode")))
                   Assert.Equal(3, CInt(f.DyeDb.ProcStep3.Rows(0)("Step")))
                   f.Grid3.CurrentCell = f.Grid3(0, 0)
                   ' Button2 deletes the current line, A03. The remaining A04 is renumbered to
                   ' RowNo 1.
                   f.Button2.PerformClick()
                   Assert.Equal({"A04:1"}, f.DyeDb.ProcStep3.Select().Select(Function(r) r("DyeCode") & ":" & r("RowNo")))
                   f.Grid3.CurrentCell = f.Grid3(0, f.Grid3.RowCount - 1)
                   ' Button2 is pressed again on Grid3's last row. Afterwards the grid no longer
                   ' offers an entry line, and one line remains in the table.
                   f.Button2.PerformClick()
                   Assert.False(f.Grid3.AllowUserToAddRows)
                   Assert.Equal(1, f.DyeDb.ProcStep3.Select().Length)

                   ' With MustProdName set in the stored options, a sheet without a product name
                   ' is refused.
                   SysOptionTB.Rows(0)("MustProdName") = True
                   f.btn_Save.PerformClick()
                   Assert.Equal("没有输入成品名称", UI.Messages.Last())
                   ' The product picker is answered with "衬衫". The box then shows the name of the
                   ' product that was found, "衬衫面料".
                   UI.Answer(Of Product)(Sub(p)
                                             p.Text1.Text = "衬衫"
                                             p.btn_OK.PerformClick()
                                         End Sub)
                   f.btn_ProdName.PerformClick()
                   Assert.Equal("衬衫面料", f.txt_ProdName.Text)
                   ' A04's quantity typed with its edit still open, then 提交's Alt+T handed to the editing box as the
                   ' message loop hands it: the typed quantity is saved.
                   f.Grid3.CurrentCell = f.Grid3(4, 0)
                   f.Grid3.BeginEdit(True)
                   f.Grid3.EditingControl.Text = "4.5"
                   ' &H106 is WM_SYSCHAR, the message Windows sends for a character typed with Alt
                   ' held. Handing it to PreProcessMessage runs the save shortcut from inside the
                   ' cell editor.
                   Dim altT As Message = Message.Create(f.Grid3.EditingControl.Handle, &H106, New IntPtr(AscW("t"c)), IntPtr.Zero)
                   f.Grid3.EditingControl.PreProcessMessage(altT)
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   ' The picked product is saved as ProdID 2, and the quantity still being edited
                   ' is saved as 4.5.
                   Assert.Equal(2, UI.Scalar("select ProdID from Process where ColorNo = @p0", colorNo))
                   Assert.Equal(4.5D, CDec(UI.Scalar("select d.ActualQyt from ProcessDetail d join Process p on p.ProcID = d.ProcID where p.ColorNo = @p0 and d.Step = 3", colorNo)))
               End Sub)
    End Sub

    <Fact>
    Public Sub BoxesThatCauseNoValidationKeepWhatIsTypedIntoThem()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("PB")
                   UI.AddRecipe(colorNo)
                   Dim f As Process_Add = NewSheet(colorNo)
                   UI.Type(f.txt_weight, "10")
                   ' Each box is given focus and its text is set without leaving it. The focus
                   ' then goes to the grid, so none of these boxes is left by Tab.
                   Dim typed As New Dictionary(Of TextBox, String) From {{f.txt_pieces, "4"}, {f.txt_MachineNo, "M7"}, {f.txt_DyeLotNo, "LOT1"}, {f.txt_remarks, "轻柔"}}
                   For Each box As TextBox In typed.Keys
                       box.Focus()
                       box.Text = typed(box)
                   Next
                   f.Grid1.Focus()
                   f.btn_Save.PerformClick()
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   Dim procid As Integer = UI.Scalar("select max(ProcID) from Process")
                   ' concat_ws joins the four columns with '|'. A value that was lost would change
                   ' this string.
                   Assert.Equal("4|M7|LOT1|轻柔", UI.Scalar("select concat_ws('|', Pieces, MachineNo, DyeLotNo, Remarks) from Process where ProcID = @p0", procid))
                   Dim again As New Process_Add With {.ProcID = procid}
                   again.Show()
                   ' The reopened sheet shows the same four texts in the same order.
                   Assert.Equal(typed.Values, {again.txt_pieces.Text, again.txt_MachineNo.Text, again.txt_DyeLotNo.Text, again.txt_remarks.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub WeightTypedBeforeBoxesThatCauseNoValidationIsKeptAndTheSaveShortcutTakesTheLastBox()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("PT")
                   UI.AddRecipe(colorNo)
                   Dim f As Process_Add = NewSheet(colorNo)
                   ' The weight is typed, and the focus then moves only into boxes that cause no
                   ' validation. The weight must survive and be used.
                   f.txt_weight.Focus()
                   f.txt_weight.Text = "40"
                   f.txt_pieces.Focus()
                   f.txt_pieces.Text = "5"
                   f.txt_MachineNo.Focus()
                   f.txt_MachineNo.Text = "M3"
                   Assert.Equal("40", f.txt_weight.Text)
                   ' 提交's Alt+T with the focus still in the machine no, as the message loop hands it to the box.
                   Dim altT As Message = Message.Create(f.txt_MachineNo.Handle, &H106, New IntPtr(AscW("t"c)), IntPtr.Zero)
                   ' The save shortcut arrives while the focus is still in the machine no. That
                   ' box's text must be saved along with the earlier ones.
                   f.txt_MachineNo.PreProcessMessage(altT)
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   Dim procid As Integer = UI.Scalar("select max(ProcID) from Process")
                   Assert.Equal(40D, CDec(UI.Scalar("select Weight from Process where ProcID = @p0", procid)))
                   Assert.Equal("5|M3", UI.Scalar("select concat_ws('|', Pieces, MachineNo) from Process where ProcID = @p0", procid))
                   ' The dye line with weight 40: 2 × 100 × 40 × 10 / 100 = 800.
                   Assert.Equal(800D, CDec(UI.Scalar("select ActualQyt from ProcessDetail where ProcID = @p0 and Step = 1", procid)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ColourNoTypedAgainAfterTheWeightGivesItsRecipesQuantitiesAndSavesAllItsLines()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim first As String = UI.Unique("CA")
                   UI.AddRecipe(first)
                   Dim second As String = UI.Unique("CB")
                   Dim recid As Integer = UI.AddRecipe(second)
                   ' This adds a second dye line to the second recipe only: step 1, row 2, base 1,
                   ' proportion 100. The two recipes then differ by one line.
                   UI.Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 2, 2, 1, 100, 1)", recid)
                   Dim f As New Process_Add
                   f.Show()
                   ' typeAndTab focuses a box, sets its text and moves to the next tab stop,
                   ' wrapping at the end, as Tab would.
                   Dim typeAndTab = Sub(box As TextBox, value As String)
                                        box.Focus()
                                        box.Text = value
                                        f.SelectNextControl(box, True, True, True, True)
                                    End Sub
                   typeAndTab(f.txt_ColorNo, first)
                   typeAndTab(f.txt_weight, "10")
                   typeAndTab(f.txt_ColorNo, second)
                   Assert.Equal("10", f.txt_weight.Text)
                   ' With weight 10: 2 × 100 × 10 × 10 / 100 = 200, then 1 × 100 × 10 × 10 / 100 =
                   ' 100 for the added line, then 3 × 10 × 10 = 300 for the auxiliary. These are
                   ' the second recipe's three lines.
                   Assert.Equal({200D, 100D, 300D}, f.DyeDb.ProcStep12.Select("", "Step, RowNo").Select(Function(r) CDec(r("ActualQyt"))).ToArray())
                   f.btn_Save.PerformClick()
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   Dim procid As Integer = UI.Scalar("select ProcID from Process where ColorNo = @p0", second)
                   Assert.Equal(recid, UI.Scalar("select RecID from Process where ProcID = @p0", procid))
                   ' All three lines of the second recipe are saved, not the two from the first.
                   Assert.Equal(3L, UI.Scalar("select count(*) from ProcessDetail where ProcID = @p0", procid))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveShortcutInABoxThatCausesNoValidationFirstLoadsTheColourNoTypedBeforeIt()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim first As String = UI.Unique("VA")
                   UI.AddRecipe(first)
                   Dim second As String = UI.Unique("VB")
                   Dim recid As Integer = UI.AddRecipe(second)
                   UI.Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 2, 2, 1, 100, 1)", recid)
                   ' Giving the second recipe remarks of its own shows in the saved Remarks which
                   ' recipe was loaded.
                   UI.Scalar("update Recipe set RecRemarks = '第二个' where Recid = @p0", recid)
                   ' The same steps run once for the machine no box and once for the remarks box.
                   For Each box As Func(Of Process_Add, TextBox) In New Func(Of Process_Add, TextBox)() {Function(s) s.txt_MachineNo, Function(s) s.txt_remarks}
                       Dim f As Process_Add = NewSheet(first)
                       UI.Type(f.txt_weight, "10")
                       ' The other colour no typed, a click in the box, then 提交's Alt+T handed to that box.
                       f.txt_ColorNo.Focus()
                       ' The new colour no is typed but not left by Tab. The click then moves the
                       ' focus into the box that causes no validation.
                       f.txt_ColorNo.Text = second
                       Dim clicked As TextBox = box(f)
                       UI.Click(clicked, New Point(5, 5))
                       Dim altT As Message = Message.Create(clicked.Handle, &H106, New IntPtr(AscW("t"c)), IntPtr.Zero)
                       clicked.PreProcessMessage(altT)
                       Assert.Equal(DialogResult.OK, f.DialogResult)
                       Dim procid As Integer = UI.Scalar("select max(ProcID) from Process where ColorNo = @p0", second)
                       ' The saved sheet carries the second recipe's RecID and remarks, joined by
                       ' '|'.
                       Assert.Equal(recid & "|第二个", UI.Scalar("select concat_ws('|', RecID, Remarks) from Process where ProcID = @p0", procid))
                       Assert.Equal(3L, UI.Scalar("select count(*) from ProcessDetail where ProcID = @p0", procid))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub NewLineOnASavedSheetIsANewLineAndACancelledPickerAddsNone()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("PE")
                   ' A saved sheet is inserted directly, with the new recipe's RecID.
                   UI.Scalar("insert into Process (FormNo, FormCategory, ProcDate, RecID, ColorNo, Weight) values ('GYE', 1, getdate(), @p0, @p1, 10)", UI.AddRecipe(colorNo), colorNo)
                   Dim procid As Integer = UI.Scalar("select max(ProcID) from Process")
                   For Each code As String In {"A03", "A04"}
                       ' Two step-3 lines are copied from Dyestuff with RowNo 1 for A03 and 2 for
                       ' A04, each with a quantity of 5.
                       UI.Scalar("insert into ProcessDetail (ProcID, Step, RowNo, PrtNo, DyeID, DyeCode, DyeName, DyeCategory, ActualQyt) select @p0, 3, @p1, 1.1, DyeID, DyeCode, DyeName, DyeCategory, 5 from Dyestuff where DyeCode = @p2", procid, If(code = "A03", 1, 2), code)
                   Next
                   Dim f As New Process_Add With {.ProcID = procid}
                   f.Show()
                   f.Button4.PerformClick()
                   ' The line added on the reopened sheet takes RowNo 3, after the two saved
                   ' lines.
                   UI.TypeInCell(f.Grid3, f.Grid3.CurrentCellAddress.Y, 0, "A01")
                   Assert.Equal({"A03", "A04", "A01"}, f.DyeDb.ProcStep3.Select("", "RowNo").Select(Function(r) r("DyeCode")))

                   f.Button4.PerformClick()
                   ' The picker is cancelled, so the double-click below adds no line and the count
                   ' stays 3.
                   UI.Answer(Of Auxiliary)(Sub(a) a.btn_Cancel.PerformClick())
                   GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid3, {New DataGridViewCellEventArgs(0, f.Grid3.CurrentCellAddress.Y)})
                   Application.DoEvents()
                   Assert.Equal(3, f.ProcStep3BindingSource.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub LowerCaseColourNoAndCodeFindTheirRecipeAndAuxiliaries()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("LC")
                   UI.AddRecipe(colorNo)
                   Dim f As New Process_Add
                   f.Show()
                   f.txt_ColorNo.Focus()
                   ' The colour no is typed in lower case and left by Tab.
                   f.txt_ColorNo.Text = colorNo.ToLower()
                   f.SelectNextControl(f.txt_ColorNo, True, True, True, True)
                   ' No message means that the lower-case colour no found its recipe, whose two
                   ' lines are loaded.
                   Assert.Empty(UI.Messages)
                   Assert.Equal(2, f.ProcStep12BindingSource.Count)
                   Dim found As Integer = 0
                   ' The picker's answer records how many dyestuffs it lists for the typed code
                   ' and then cancels.
                   UI.Answer(Of Auxiliary)(Sub(a)
                                               found = a.DyestuffBindingSource.Count
                                               a.btn_Cancel.PerformClick()
                                           End Sub)
                   ' Typing "a0" into Grid2's entry line opens the Auxiliary picker. Despite the
                   ' lower case, it lists four matches.
                   UI.TypeInCell(f.Grid2, f.Grid2.RowCount - 1, 0, "a0")
                   Assert.Equal(4, found)
               End Sub)
    End Sub
End Class
