''' <summary>Recipes: the list, a new recipe with its pickers and rules, modify, delete and print.</summary>
Public Class RecipeTests

    ''' <summary>Opens the recipe list and waits for it to load behind the wait window.</summary>
    Private Shared Function OpenList() As Recipe
        Dim f As New Recipe
        f.Show()
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until f.DyeDb.RecList.Rows.Count > 0 OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return f
    End Function

    ''' <summary>Presses the list's 打印 and returns the print window it opened (closed again).</summary>
    Private Shared Function PrintWindow(ByVal f As Recipe) As Prt_Rec
        Dim printed As Prt_Rec = Nothing
        UI.Answer(Of Prt_Rec)(Sub(p)
                                  printed = p
                                  p.Close()
                              End Sub)
        f.btn_prt.PerformClick()
        Return printed
    End Function

    <Fact>
    Public Sub ListFiltersShowsLinesAndFollowsTheRight()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("RL")
                   Dim recid As Integer = UI.AddRecipe(colorNo)
                   ' Adds a second step-one line at RowNo 2, so the detail view shows three rows
                   ' together with the recipe's own lines, as the StepName check below expects.
                   UI.Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 2, 2, 1, 100, 1)", recid)
                   Dim f As Recipe = OpenList()
                   ' Setting Text1 filters the list at once, with no button press; the unique
                   ' colour number narrows it to exactly this recipe.
                   f.Text1.Text = colorNo
                   Assert.Equal(1, f.RecListBindingSource.Count)
                   ' Only the first line of each step carries its step name: step one's second
                   ' line (RowNo 2) shows an empty string, so the names read 第一步, blank, 第二步.
                   Assert.Equal({"第一步", "", "第二步"}, f.DyeDb.RecDetail.Rows.Cast(Of DataRow).Select(Function(r) r("StepName").ToString))
                   f.Text1.Text = "华美纺织"
                   ' Only a lower bound is checked here, since other recipes in the database may
                   ' match this term as well.
                   Assert.True(f.RecListBindingSource.Count >= 1)
                   f.Text1.Text = "no such recipe"
                   ' A term that matches nothing empties the detail table too, not only the list
                   ' grid.
                   Assert.Equal(0, f.DyeDb.RecDetail.Rows.Count)
                   ' An empty result leaves adding a recipe enabled.
                   Assert.True(f.btn_add.Enabled)

                   ' The b11 flag of the first users row is cleared, and then a fresh form g is
                   ' opened, because the check is made on a list shown after the change.
                   DBset.Tables("users").Rows(0)("b11") = False
                   Dim g As New Recipe
                   g.Show()
                   ' Or joins the three Enabled values, so the assertion fails if any one of add,
                   ' modify or delete stays enabled.
                   Assert.False(g.btn_add.Enabled Or g.btn_modify.Enabled Or g.btn_del.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub FilterThatLeavesOutTheSelectedRecipeMovesToOneShown()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim first As String = UI.Unique("FA")
                   ' Two recipes are added so that the filter below can leave one of them out.
                   UI.AddRecipe(first)
                   UI.AddRecipe(UI.Unique("FB"))
                   Dim f As Recipe = OpenList()
                   ' The position is moved to the last row before filtering; after the filter only
                   ' first remains, and the binding source must move its current row onto it.
                   f.RecListBindingSource.Position = f.RecListBindingSource.Count - 1
                   f.Text1.Text = first
                   Assert.Equal(1, f.Grid1.RowCount)
                   Assert.Equal(first, f.RecListBindingSource.Current("ColorNo"))
                   ' Text2 follows the binding source's new current row and shows the colour
                   ' number of the remaining recipe.
                   Assert.Equal(first, f.Text2.Text)
                   ' The print window's recid must equal the current row's Recid, so printing
                   ' after a filter acts on the recipe shown, not on the one selected before.
                   Assert.Equal(f.RecListBindingSource.Current("Recid"), PrintWindow(f).recid)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewRecipeIsSavedWithItsLinesAndSelectedInTheList()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("new")
                   ' The OperationLog count is taken before the save, so the final check counts
                   ' only the rows this test adds: three under 新增配方 for one saved recipe.
                   Dim logs As Long = UI.Scalar("select count(*) from OperationLog where FormName = '新增配方'")
                   Dim list As Recipe = OpenList()
                   ' The whole entry runs inside the callback for the Recipe_Add window that
                   ' btn_add opens further down, so the save happens before that click returns.
                   UI.Answer(Of Recipe_Add)(
                       Sub(f)
                           ' Focus is put in Text2 before typing and moved to Button4 afterwards,
                           ' so the colour number box is left the way a user would leave it.
                           f.Text2.Focus()
                           UI.Type(f.Text2, colorNo)
                           f.Button4.Focus()
                           ' Each picker takes the row it offers with btn_OK, and its answer is
                           ' set up before the button that opens it.
                           UI.Answer(Of Cus)(Sub(c) c.btn_OK.PerformClick())
                           f.Button4.PerformClick()
                           UI.Answer(Of Material)(Sub(c) c.btn_OK.PerformClick())
                           f.Button8.PerformClick()
                           UI.Answer(Of ProdColor)(Sub(c) c.btn_OK.PerformClick())
                           f.Button11.PerformClick()
                           UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "R01")
                           ' A basic quantity of 2.5 with a proportion of 80 gives an actual
                           ' quantity of 2.5 × 80 / 100 = 2, which is what the step-one ActualQyt
                           ' check below expects.
                           UI.TypeInCell(f.Grid1, 0, 4, "2.5")
                           UI.TypeInCell(f.Grid1, 0, 5, "80")
                           ' A02 becomes the only step-two line, so the recipe is saved with two
                           ' detail rows.
                           UI.TypeInCell(f.Grid2, f.Grid2.RowCount - 1, 0, "A02")
                           UI.Type(f.text_temp1, "60")
                           UI.Type(f.txt_time1, "40")
                           UI.Type(f.txt_temp2, "80")
                           UI.Type(f.txt_time2, "20")
                           f.btn_Save.PerformClick()
                       End Sub)
                   ' An OTHER recipe is inserted around this save, and the list's current row is
                   ' still expected to be the new colour number afterwards.
                   UI.AnotherUserInsertsAfter("Recipe", colorNo.ToUpper, "insert into Recipe (ColorNo, CusID, MatID) values ('OTHER', 1, 1)")
                   list.btn_add.PerformClick()
                   Assert.Contains("配方已成功保存", UI.Messages)
                   ' Colour numbers are stored in upper case, so every lookup of the saved recipe
                   ' in this test uses colorNo.ToUpper.
                   Dim recid As Integer = UI.Scalar("select Recid from Recipe where ColorNo = @p0", colorNo.ToUpper)
                   Assert.Equal(2L, UI.Scalar("select count(*) from RecipeDetail where RecID = @p0", recid))
                   Assert.Equal(2D, CDec(UI.Scalar("select ActualQyt from RecipeDetail where RecID = @p0 and Step = 1", recid)))
                   ' CreateUser is expected to be admin, the account this test signs in with.
                   Assert.Equal("admin", UI.Scalar("select CreateUser from Recipe where Recid = @p0", recid))
                   Assert.Equal(colorNo.ToUpper, list.RecListBindingSource.Current("ColorNo"))
                   Assert.Equal(logs + 3, UI.Scalar("select count(*) from OperationLog where FormName = '新增配方'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PickersFillTheRecipeAndItsLines()
        UI.Run(Sub()
                   UI.SignIn()
                   ' An id of 0 opens the form for a new recipe; the modify test below passes an
                   ' existing Recid instead.
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   UI.Answer(Of Cus)(Sub(c)
                                         ' The customer picker is filtered by typing into its
                                         ' Text1 before OK, and the match fills the id, code and
                                         ' name of the recipe's current row.
                                         c.Text1.Text = "永丰"
                                         c.btn_OK.PerformClick()
                                     End Sub)
                   f.Button4.PerformClick()
                   Assert.Equal({2, "C002", "永丰制衣"}, {f.RecipeBindingSource.Current("cusID"), f.RecipeBindingSource.Current("cuscode"), f.RecipeBindingSource.Current("cusname")})

                   ' "R0" matches two dyes: DyeStuff2 opens with it, and the picked dye fills the line.
                   UI.Answer(Of DyeStuff2)(Sub(d)
                                               Assert.Equal("R0", d.Text1.Text)
                                               Assert.Equal(2, d.DyestuffBindingSource.Count)
                                               ' Find gives the index of R02 among the two matches,
                                               ' so OK takes R02 and not just the first row
                                               ' offered.
                                               d.DyestuffBindingSource.Position = d.DyestuffBindingSource.Find("DyeCode", "R02")
                                               d.btn_OK.PerformClick()
                                           End Sub)
                   ' Typing the partial code opens DyeStuff2 with the typed text already in its
                   ' search box.
                   UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "R0")
                   Dim line As DataRow = f.DyeDb.RecStep1.Rows(0)
                   Assert.Equal({"R02", "活性艳红", "B-2BF"}, {line("DyeCode"), line("DyeName"), line("DyeModel")})

                   ' Cancel leaves the line's old code.
                   UI.Answer(Of DyeStuff2)(Sub(d) d.btn_Cancel.PerformClick())
                   ' A0 opens the picker again; cancelling it must put R02 back in both the data
                   ' row and the grid cell, instead of leaving the typed text.
                   UI.TypeInCell(f.Grid1, 0, 0, "A0")
                   Assert.Equal("R02", f.DyeDb.RecStep1.Rows(0)("DyeCode"))
                   Assert.Equal("R02", f.Grid1(0, 0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExactAuxiliaryCodeLeavesBasicAndActualQuantityEmpty()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   ' The exact code fills the line even though no picker answer is set up.
                   UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "A03")
                   Dim line As DataRow = f.DyeDb.RecStep1.Rows(0)
                   Assert.Equal({"A03", "匀染剂", "1"}, {line("DyeCode"), line("DyeName"), line("DyeCategory").ToString})
                   ' A category 1 line keeps BasicQyt and ActualQyt as DBNull rather than 0.
                   Assert.True(IsDBNull(line("BasicQyt")) AndAlso IsDBNull(line("ActualQyt")))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveIsRefusedByEachCheckInTurn()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   ' Each call clears the messages and expects exactly one, so a save that raises
                   ' two messages or none fails the test.
                   Dim save = Function() As String
                                  UI.Messages.Clear()
                                  f.btn_Save.PerformClick()
                                  Return UI.Messages.Single()
                              End Function
                   ' The checks come in a fixed order: customer, material, colour number, step
                   ' one's lines, step one's temperature, stray step-two settings, and then a zero
                   ' actual quantity; each one is met in turn to reach the next.
                   Assert.Equal("没有输入客户！", save())
                   UI.Answer(Of Cus)(Sub(c) c.btn_OK.PerformClick())
                   f.Button4.PerformClick()
                   Assert.Equal("没有输入原材料！", save())
                   UI.Answer(Of Material)(Sub(c) c.btn_OK.PerformClick())
                   f.Button8.PerformClick()
                   Assert.Equal("没有输入色号！", save())
                   UI.Type(f.Text2, UI.Unique("CK"))
                   Assert.Equal("第一步 染色配方 没有内容", save())
                   ' The entry line is switched back on before typing into it at RowCount - 1.
                   f.Grid1.AllowUserToAddRows = True
                   UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "R01")
                   Assert.Equal("第一步 温度没有输入", save())
                   UI.Type(f.text_temp1, "60")
                   UI.Type(f.txt_time1, "40")
                   UI.Type(f.txt_temp2, "80")
                   ' Step two has no lines, so a step-two temperature on its own is refused;
                   ' clearing it lets the next check run.
                   Assert.Equal("第二步没有内容，请不要输入第二步的温度和时间", save())
                   UI.Type(f.txt_temp2, "")
                   ' R01 was typed with no quantities, so its actual quantity is 0, and the
                   ' message counts lines from 1.
                   Assert.Equal("第一步 染色配方内，第1行实际用量为0", save())
                   ' Seven refused saves leave no Recipe row for this colour number.
                   Assert.Equal(0L, UI.Scalar("select count(*) from Recipe where ColorNo = @p0", f.Text2.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub ModifiedRecipeIsSavedAndCancelReloadsIt()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim recid As Integer = UI.AddRecipe(UI.Unique("MD"))
                   ' A "*" text line in step 2 needs no quantity.
                   UI.Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID) select @p0, 2, 2, DyeID from Dyestuff where DyeCode = '*'", recid)
                   ' Passing an existing Recid opens the form on that recipe, titled 修改配方.
                   Dim f As New Recipe_Add(recid)
                   f.Show()
                   Assert.Equal("修改配方", f.Text)
                   ' A temperature change is typed, and then refreshing with Yes answered throws
                   ' it away and reloads the stored 60.
                   UI.Type(f.text_temp1, "99")
                   UI.AnswerMessage(DialogResult.Yes)
                   f.btn_refresh.PerformClick()
                   Assert.Equal("60", f.text_temp1.Text)
                   ' Since actual = basic × proportion / 100, the expected saved value of 1 at
                   ' proportion 50 matches a basic quantity of 2 on this line.
                   UI.TypeInCell(f.Grid1, 0, 5, "50")
                   UI.Type(f.txt_temp2, "70")
                   UI.Type(f.txt_time2, "30")
                   f.btn_Save.PerformClick()
                   ' A successful modify sets DialogResult to OK.
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   Assert.Equal(1D, CDec(UI.Scalar("select ActualQyt from RecipeDetail where RecID = @p0 and Step = 1", recid)))
                   Assert.Equal("admin", UI.Scalar("select ModifyUser from Recipe where Recid = @p0", recid))
               End Sub)
    End Sub

    <Fact>
    Public Sub LinesKeepTheOrderShownAndAPickedDyestuffTakesTheProportionsQuantity()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim recid As Integer = UI.AddRecipe(UI.Unique("RO"))
                   ' Three more step-one lines are added at RowNo 2 to 4; the first, at basic 0.8
                   ' and proportion 90, has an actual quantity of 0.8 × 90 / 100 = 0.72.
                   UI.Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 2, 2, 0.8, 90, 0.72), (@p0, 1, 3, 4, 1, 100, 1), (@p0, 1, 4, 3, 1, 100, 1)", recid)
                   Dim f As New Recipe_Add(recid)
                   f.Show()
                   ' A double-clicked row header opens nothing.
                   UI.DoubleClickRowHeader(f, "Grid1", "Grid2")
                   ' Lines are moved and deleted through RecStep1BindingSource.Position, the same
                   ' current row that the buttons act on.
                   f.RecStep1BindingSource.Position = 2
                   f.Button1.PerformClick()
                   f.Button1.PerformClick()
                   f.RecStep1BindingSource.Position = 3
                   ' Position 3 is the last of the four lines; Button9 removes it, leaving three
                   ' step-one lines for the final check.
                   f.Button9.PerformClick()
                   ' R02's index is looked up after the moves, because its position has changed.
                   Dim row As Integer = f.RecStep1BindingSource.Find("DyeCode", "R02")
                   f.Grid1.CurrentCell = f.Grid1(0, row)
                   UI.Answer(Of DyeStuff2)(Sub(d)
                                               d.Text1.Text = "Y01"
                                               d.btn_OK.PerformClick()
                                           End Sub)
                   ' OnCellDoubleClick is protected, so it is called through reflection to raise
                   ' the grid's double-click on R02's code cell without a real mouse.
                   GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid1, {New DataGridViewCellEventArgs(0, row)})
                   UI.Type(f.txt_temp2, "70")
                   UI.Type(f.txt_time2, "30")
                   f.btn_Save.PerformClick()
                   ' string_agg ordered by RowNo lists the step-one lines as saved, so RowNo must
                   ' follow the grid order; rounding to three places and casting to float8 prints
                   ' 0.8 with no trailing zeros, and the R02 line that had 0.72 comes back as Y01
                   ' with 0.8.
                   Assert.Equal("B01 1|R01 2|Y01 0.8", UI.Scalar("select string_agg(d.DyeCode || ' ' || round(r.ActualQyt, 3)::float8, '|' order by r.RowNo) from RecipeDetail r join Dyestuff d on d.DyeID = r.DyeID where r.RecID = @p0 and r.Step = 1", recid))
               End Sub)
    End Sub

    <Fact>
    Public Sub CodeStillTypedOnAnEntryLineIsSavedWithTheRecipe()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim recid As Integer = UI.AddRecipe(UI.Unique("TS"))
                   Dim f As New Recipe_Add(recid)
                   f.Show()
                   UI.Type(f.txt_temp2, "70")
                   UI.Type(f.txt_time2, "30")
                   ' 新增行, a code typed into the entry line's editing box, then a click on 提交.
                   f.Button6.PerformClick()
                   ' BeginEdit(True) selects the cell's text, and setting EditingControl.Text
                   ' leaves the code uncommitted in the editing box.
                   f.Grid1.BeginEdit(True)
                   f.Grid1.EditingControl.Text = "a03"
                   ' The save is clicked at a point on the button instead of through PerformClick,
                   ' and the lowercase a03 still pending in the grid must be saved as A03 after
                   ' R01.
                   UI.Click(f.btn_Save, New Point(5, 5))
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   Assert.Equal("R01|A03", UI.Scalar("select string_agg(d.DyeCode, '|' order by r.RowNo) from RecipeDetail r join Dyestuff d on d.DyeID = r.DyeID where r.RecID = @p0 and r.Step = 1", recid))
               End Sub)
    End Sub

    <Fact>
    Public Sub RecipeInUseIsKeptAndAnotherIsDeletedWithItsLines()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim used As String = UI.Unique("DU")
                   Dim usedId As Integer = UI.AddRecipe(used)
                   ' A Process row pointing at the recipe marks it as in use and blocks its
                   ' deletion.
                   UI.Scalar("insert into Process (FormNo, FormCategory, RecID, ColorNo) values ('x', 1, @p0, 'x')", usedId)
                   Dim free As String = UI.Unique("DF")
                   Dim freeId As Integer = UI.AddRecipe(free)
                   Dim f As Recipe = OpenList()
                   f.Text1.Text = used
                   f.btn_del.PerformClick()
                   ' The refusal message joins the colour number and the reason with vbCr.
                   Assert.Equal("色号：" & used & vbCr & "已在工艺单或加修单中使用，不能删除配方", UI.Messages.Single())
                   Assert.Equal(1L, UI.Scalar("select count(*) from Recipe where Recid = @p0", usedId))

                   f.Text1.Text = free
                   ' Yes answers the delete confirmation; the recipe's RecipeDetail rows must be
                   ' removed along with it.
                   UI.AnswerMessage(DialogResult.Yes)
                   f.btn_del.PerformClick()
                   Assert.Equal("配方已成功删除", UI.Messages.Last())
                   Assert.Equal(0L, UI.Scalar("select count(*) from Recipe where Recid = @p0", freeId))
                   Assert.Equal(0L, UI.Scalar("select count(*) from RecipeDetail where RecID = @p0", freeId))
               End Sub)
    End Sub

    <Fact>
    Public Sub FailingSaveLeavesNoHalfWrittenRecipe()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("RB")
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   UI.Type(f.Text2, colorNo)
                   UI.Answer(Of Cus)(Sub(c) c.btn_OK.PerformClick())
                   f.Button4.PerformClick()
                   UI.Answer(Of Material)(Sub(c) c.btn_OK.PerformClick())
                   f.Button8.PerformClick()
                   UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "A01")
                   UI.Type(f.text_temp1, "60")
                   UI.Type(f.txt_time1, "40")
                   ' The line's dyestuff is gone by the time of the save: its insert fails after the recipe's.
                   f.DyeDb.RecStep1.Rows(0)("DyeID") = 99999
                   f.btn_Save.PerformClick()
                   Assert.StartsWith("配方保存失败", UI.Messages.Last())
                   ' No Recipe row remains, so the recipe's insert and its lines' inserts succeed
                   ' or fail together.
                   Assert.Equal(0L, UI.Scalar("select count(*) from Recipe where ColorNo = @p0", colorNo))
                   ' Saved again with the line mended, the recipe is written with its line.
                   f.DyeDb.RecStep1.Rows(0)("DyeID") = 5
                   f.btn_Save.PerformClick()
                   Assert.Equal("配方已成功保存", UI.Messages.Last())
                   ' Only the single step-one line is written; step two has no lines and no
                   ' temperature here.
                   Assert.Equal(1L, UI.Scalar("select count(*) from RecipeDetail d join Recipe r on r.Recid = d.RecID where r.ColorNo = @p0", colorNo))
               End Sub)
    End Sub

    <Fact>
    Public Sub RecipePrintShowsItsHeaderAndLines()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("PR")
                   Dim f As Recipe = OpenList()
                   ' The recipe is added after the list has loaded, so btn_Refresh must reload
                   ' before the filter can find it.
                   UI.AddRecipe(colorNo)
                   f.btn_Refresh.PerformClick()
                   f.Text1.Text = colorNo
                   Dim printed As Prt_Rec = PrintWindow(f)
                   ' Header and Lines are non-public instance fields declared on PrtForm and read
                   ' from the Prt_Rec through reflection; each entry is a string array.
                   Dim fields As List(Of String()) = GetType(PrtForm).GetField("Header", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(printed)
                   Dim lines As List(Of String()) = GetType(PrtForm).GetField("Lines", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(printed)
                   ' Each header entry pairs a label at index 0 with its value at index 1.
                   Assert.Contains(fields, Function(h) h(0) = "色号" AndAlso h(1) = colorNo)
                   ' Each printed line starts with its step name and dye code, so the first line
                   ' is step one's R01 and the second is step two's A01.
                   Assert.Equal({"第一步", "R01"}, lines(0).Take(2))
                   Assert.Equal({"第二步", "A01"}, lines(1).Take(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickedCodeCellTakesTheDyestuffPickedForIt()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim recid As Integer = UI.AddRecipe(UI.Unique("DC"))
                   Dim f As New Recipe_Add(recid)
                   f.Show()
                   ' A double-click on the current code cell: Mono starts an edit on the first click,
                   ' and the second lands in the editing box.
                   f.Grid1.CurrentCell = f.Grid1(0, 0)
                   ' The press is aimed 5 pixels inside the cell's displayed rectangle, so it hits
                   ' the code cell and not its border.
                   Dim cell As Rectangle = f.Grid1.GetCellDisplayRectangle(0, 0, False)
                   Dim press As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)
                   Dim onMouseDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   ' OnMouseDown is protected; calling it directly gives the first half of the
                   ' double-click without a real mouse.
                   onMouseDown.Invoke(f.Grid1, {press})
                   Assert.True(f.Grid1.IsCurrentCellInEditMode)
                   UI.Answer(Of DyeStuff2)(Sub(d)
                                               d.Text1.Text = "R02"
                                               d.btn_OK.PerformClick()
                                           End Sub)
                   ' The second press goes to the editing control and opens the picker answered
                   ' above with R02; after the message pump the edit has ended.
                   onMouseDown.Invoke(f.Grid1.EditingControl, {press})
                   Application.DoEvents()
                   Assert.False(f.Grid1.IsCurrentCellInEditMode)
                   UI.Type(f.txt_temp2, "70")
                   UI.Type(f.txt_time2, "30")
                   f.btn_Save.PerformClick()
                   Assert.Equal("R02", UI.Scalar("select d.DyeCode from RecipeDetail r join Dyestuff d on d.DyeID = r.DyeID where r.RecID = @p0 and r.Step = 1", recid))
               End Sub)
    End Sub

    <Fact>
    Public Sub EntryLineLeftWithAnEmptyEditAddsNoLine()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   ' Under Mono a click of the current cell begins an edit; the focus then goes to the colour no box.
                   f.Grid1.Focus()
                   ' RowCount - 1 is the entry line; starting an edit there and moving to Text2
                   ' must not turn the empty edit into a line.
                   f.Grid1.CurrentCell = f.Grid1(0, f.Grid1.RowCount - 1)
                   f.Grid1.BeginEdit(True)
                   f.Text2.Focus()
                   Application.DoEvents()
                   Assert.True(f.Visible)
                   ' After the empty edit is left, there are no bound lines and only one grid row,
                   ' the entry line.
                   Assert.Equal({0, 1}, {f.RecStep1BindingSource.Count, f.Grid1.RowCount})
                   UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "R01")
                   Assert.Equal("R01", f.DyeDb.RecStep1.Rows(0)("DyeCode"))

                   ' With lines filled, the entry cell is made current and left, clicked again (an edit
                   ' begins), then a filled line's cell is clicked.
                   UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "Y01")
                   ' press sends a left mouse-down 5 pixels inside a Grid1 cell, the way a click
                   ' arrives under Mono.
                   Dim press = Sub(column As Integer, row As Integer)
                                   Dim cell As Rectangle = f.Grid1.GetCellDisplayRectangle(column, row, False)
                                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid1, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)})
                               End Sub
                   ' Row 2 is the entry line after R01 and Y01; the focus leaves Grid1 and comes
                   ' back, so the next press is a new click on the current cell.
                   f.Grid1.CurrentCell = f.Grid1(0, 2)
                   f.Text2.Focus()
                   f.Grid1.Focus()
                   press(0, 2)
                   Assert.True(f.Grid1.IsCurrentCellInEditMode)
                   press(1, 0)
                   Application.DoEvents()
                   Assert.True(f.Visible)
                   Assert.Equal({2, 3}, {f.RecStep1BindingSource.Count, f.Grid1.RowCount})
                   Assert.True(f.Grid1.Rows(2).IsNewRow)
                   Assert.Equal(New Point(1, 0), f.Grid1.CurrentCellAddress)

                   ' A code taken with Tab: the current cell is that line's next cell, not its code again.
                   Dim key As Reflection.MethodInfo = GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   Dim typeInEntryLine = Sub(g As DataGridView, code As String, pressed As Keys)
                                             g.CurrentCell = g(0, g.RowCount - 1)
                                             g.BeginEdit(True)
                                             g.EditingControl.Text = code
                                             key.Invoke(g, {New KeyEventArgs(pressed)})
                                             Application.DoEvents()
                                         End Sub
                   ' Tab over b01 makes row 2 the B01 line and moves the current cell to column 1
                   ' of that same row.
                   typeInEntryLine(f.Grid1, "b01", Keys.Tab)
                   Assert.Equal("B01", f.DyeDb.RecStep1.Rows(2)("DyeCode"))
                   Assert.Equal(New Point(1, 2), f.Grid1.CurrentCellAddress)
                   ' Escape over a code typed in the entry line: the current cell stays on the entry line.
                   typeInEntryLine(f.Grid1, "r0", Keys.Escape)
                   Assert.Equal(3, f.RecStep1BindingSource.Count)
                   Assert.True(f.Grid1.Rows(f.Grid1.CurrentCellAddress.Y).IsNewRow)
                   ' An edit in step 1, then a click on a cell of step 2 (the focus, then the mouse-down, as under
                   ' Mono): the keys go to step 2.
                   typeInEntryLine(f.Grid2, "a01", Keys.Tab)
                   f.Grid1.CurrentCell = f.Grid1(4, 0)
                   f.Grid1.BeginEdit(True)
                   f.Grid1.EditingControl.Text = "5"
                   ' An uncommitted 5 is left in step one's basic quantity while Grid2 is selected
                   ' and then pressed; the value must reach BasicQyt, and the focus and current
                   ' cell must end in Grid2 at column 5, row 0.
                   GetType(Control).GetMethod("Select", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(Boolean), GetType(Boolean)}, Nothing).Invoke(f.Grid2, {True, True})
                   Dim target As Rectangle = f.Grid2.GetCellDisplayRectangle(5, 0, False)
                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid2, {New MouseEventArgs(MouseButtons.Left, 1, target.X + 5, target.Y + 5, 0)})
                   Application.DoEvents()
                   Assert.Equal(5D, CDec(f.DyeDb.RecStep1.Rows(0)("BasicQyt")))
                   Assert.True(f.Grid2.Focused)
                   Assert.Equal(New Point(5, 0), f.Grid2.CurrentCellAddress)
                   ' A click on the greyed customer box, which Mono hands to the form: the focus stays in step 2.
                   UI.Click(f, f.txt_cuscode.Location + New Size(5, 5))
                   Assert.True(f.Grid2.Focused)
                   ' Codes taken with Enter: each makes a line of its own, and the current cell goes down to the entry line.
                   typeInEntryLine(f.Grid2, "r01", Keys.Enter)
                   f.Grid2.BeginEdit(True)
                   f.Grid2.EditingControl.Text = "y01"
                   key.Invoke(f.Grid2, {New KeyEventArgs(Keys.Enter)})
                   Application.DoEvents()
                   Assert.Equal({"A01", "R01", "Y01"}, f.DyeDb.RecStep2.Rows.Cast(Of DataRow).Select(Function(r) r("DyeCode")))
                   Assert.True(f.Grid2.Rows(f.Grid2.CurrentCellAddress.Y).IsNewRow)
                   ' 新增行, a click in the middle of the entry line's code cell, another later near its top edge, beside
                   ' Mono's editing box, then the focus to a box: the program runs on and no blank line is left.
                   f.Button6.PerformClick()
                   Dim entry As Rectangle = f.Grid1.GetCellDisplayRectangle(0, f.Grid1.RowCount - 1, False)
                   UI.Click(f.Grid1, New Point(entry.X + 20, entry.Y + entry.Height \ 2))
                   Threading.Thread.Sleep(SystemInformation.DoubleClickTime + 100)
                   UI.Click(f.Grid1, New Point(entry.X + 20, entry.Y + 1))
                   f.text_temp1.Focus()
                   Application.DoEvents()
                   ' After the focus goes to text_temp1 there are still three lines and four grid
                   ' rows, the extra row being only the entry line.
                   Assert.Equal({3, 4}, {f.RecStep1BindingSource.Count, f.Grid1.RowCount})
                   ' A double-click on the entry line's base quantity, with no code yet: the picker is cancelled, no line.
                   Dim doubleClick = Sub(column As Integer)
                                         f.Grid1.CurrentCell = f.Grid1(column, f.Grid1.RowCount - 1)
                                         GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid1, {New DataGridViewCellEventArgs(column, f.Grid1.RowCount - 1)})
                                         Application.DoEvents()
                                     End Sub
                   ' Column 4 is the basic quantity; with no code on the entry line, the
                   ' double-click adds nothing.
                   doubleClick(4)
                   Assert.Equal({3, 4}, {f.RecStep1BindingSource.Count, f.Grid1.RowCount})
                   ' A double-click on the entry line's code with a dyestuff picked: its line, and the entry line again below.
                   UI.Answer(Of DyeStuff2)(Sub(d) d.btn_OK.PerformClick())
                   doubleClick(0)
                   Assert.Equal({4, 5}, {f.RecStep1BindingSource.Count, f.Grid1.RowCount})
                   Assert.True(f.Grid1.Rows(4).IsNewRow)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelledPickerOnATabbedEntryLineKeepsTheFormAndItsLines()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim colorNo As String = UI.Unique("TP")
                   Dim list As Recipe = OpenList()
                   ' The form is filled inside the Recipe_Add callback, so the final save runs
                   ' before btn_add below returns.
                   UI.Answer(Of Recipe_Add)(
                       Sub(f)
                           UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "R01")
                           UI.TypeInCell(f.Grid1, 0, 4, "2")
                           ' "A0" matches several auxiliaries: the grid's Tab leaves the cell and the picker is cancelled.
                           Dim cancelTyped As Action =
                               Sub()
                                   f.Grid1.BeginEdit(True)
                                   f.Grid1.EditingControl.Text = "A0"
                                   UI.Answer(Of DyeStuff2)(Sub(d) d.btn_Cancel.PerformClick())
                                   ' Tab is sent through the protected ProcessDialogKey, so the
                                   ' cell is left by the grid's own key handling while A0 is still
                                   ' in the editing box.
                                   GetType(Control).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Grid1, {Keys.Tab})
                                   Application.DoEvents()
                               End Sub
                           f.Grid1.CurrentCell = f.Grid1(0, f.Grid1.RowCount - 1)
                           cancelTyped()
                           Assert.True(f.Visible)
                           Assert.Equal("R01", f.Grid1(0, 0).Value)
                           Assert.Equal(1, f.RecStep1BindingSource.Count)
                           ' A cell of step 2 is entered, then step 1 gets the focus back on line 1: its own code is put back.
                           f.Grid1.CurrentCell = f.Grid1(0, 0)
                           f.Grid2.Focus()
                           f.Grid2.CurrentCell = f.Grid2(1, 0)
                           f.Grid1.Focus()
                           Application.DoEvents()
                           cancelTyped()
                           Assert.Equal("R01", f.Grid1(0, 0).Value)
                           UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, "A01")
                           UI.Type(f.Text2, colorNo)
                           UI.Answer(Of Cus)(Sub(c) c.btn_OK.PerformClick())
                           f.Button4.PerformClick()
                           UI.Answer(Of Material)(Sub(c) c.btn_OK.PerformClick())
                           f.Button8.PerformClick()
                           UI.Type(f.text_temp1, "60")
                           UI.Type(f.txt_time1, "40")
                           f.btn_Save.PerformClick()
                       End Sub)
                   list.btn_add.PerformClick()
                   Assert.Contains("配方已成功保存", UI.Messages)
                   ' R01 and A01 are saved at RowNo 1 and 2, so the cancelled pickers leave no gap
                   ' in the numbering.
                   Assert.Equal("R01 1|A01 2", UI.Scalar("select string_agg(d.DyeCode || ' ' || r.RowNo, '|' order by r.RowNo) from RecipeDetail r join Recipe c on c.Recid = r.RecID join Dyestuff d on d.DyeID = r.DyeID where c.ColorNo = @p0", colorNo.ToUpper))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteLineTwiceDeletesTheLineShownCurrentEachTime()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim f As New Recipe_Add(0)
                   f.Show()
                   ' Four lines, R01, Y01, B01 and A01, are typed into the entry line one after
                   ' another.
                   For Each code As String In {"R01", "Y01", "B01", "A01"}
                       UI.TypeInCell(f.Grid1, f.Grid1.RowCount - 1, 0, code)
                   Next
                   ' A click on the second line's name, then 删除一行 twice: each deletes the line shown current.
                   Dim cell As Rectangle = f.Grid1.GetCellDisplayRectangle(1, 1, False)
                   ' The click lands on row 1, Y01, and makes it current; the first Button9
                   ' deletes Y01, B01 moves up to row 1, and the second press deletes it.
                   UI.Click(f.Grid1, cell.Location + New Size(5, 5))
                   f.Button9.PerformClick()
                   f.Button9.PerformClick()
                   ' The rows are sorted by RowNo, so R01 and A01 are the ones left, in that
                   ' order.
                   Assert.Equal({"R01", "A01"}, f.DyeDb.RecStep1.Select("", "RowNo").Select(Function(r) r("DyeCode")))
               End Sub)
    End Sub
End Class
