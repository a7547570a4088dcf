' Edits one dye recipe: a header row plus two ordered lists of dye lines, one per dyeing step,
' each shown in its own grid (Grid1 for step 1, Grid2 for step 2). Load fills the three tables for
' RecID, or adds a blank header when RecID is 0. While editing, a typed dye code is resolved
' through loadDeyCode or a picker dialog, and the actual quantity is recomputed as base quantity ×
' proportion / 100. Each step's RowNo is kept as the sequence that moving and removing lines
' depend on. Save runs CheckData, stamps step numbers and the recipe id on every line, and writes
' header and lines in one SQL transaction. OldValue is shared by both grids: CellEnter stores the
' entered cell's text, and CellValidated compares against it to decide whether a code changed and
' restores it when lookup fails.
Imports System.Data.SqlClient

''' <summary>
''' The form ends with DialogResult OK only after btn_Save has committed. Closing any other way
''' leaves the result unset.
''' </summary>
Public Class Recipe_Add
    ''' <summary>
    ''' RecID is stored before InitializeComponent, and Load reads it afterwards. A value of 0 puts
    ''' the form into new-recipe mode; any other value loads that recipe.
    ''' </summary>
    Public Sub New(ByVal Para_Recid As Integer)
        RecID = isnull(Para_Recid, 0)
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Holds the text of the cell last entered in either grid. After a successful code lookup it
    ''' takes the new code, and after a double-click pick it takes the chosen code, so the next
    ''' CellValidated sees no change.
    ''' </summary>
    Public Property OldValue As String
    ''' <summary>
    ''' 0 means a new recipe. Save never changes it: the id of a newly inserted recipe lives only in
    ''' a local and in the step rows, and the form then closes.
    ''' </summary>
    Public Property RecID As Integer

    Private Sub Recipe_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        addlog(Me.Text, "打开", "")

        ' All three adapters get their connection string before any Fill below runs. btn_Save
        ' later replaces these connections with one shared connection.
        Me.RecStep1TableAdapter.Connection.ConnectionString = getcnnstr()
        Me.RecStep2TableAdapter.Connection.ConnectionString = cnnstr
        Me.RecipeTableAdapter.Connection.ConnectionString = cnnstr
        Me.RecStep1TableAdapter.Fill(Me.DyeDb.RecStep1, RecID)
        Me.RecStep2TableAdapter.Fill(Me.DyeDb.RecStep2, RecID)
        ' Sorting both views by RowNo makes grid order follow RowNo. A RowNo change made by
        ' UpAndDown therefore reorders the grid at once, and Position + 1 matches RowNo when
        ' numbering is dense.
        Me.RecStep1BindingSource.Sort = "RowNo"
        Me.RecStep2BindingSource.Sort = "RowNo"

        Me.RecipeTableAdapter.Fill(Me.DyeDb.Recipe, RecID)

        ' For a new recipe, AddNew gives the header controls a blank row to bind to. For an edit,
        ' the grids start without the new-row placeholder until Button6 or Button3 turns it on.
        If RecID = 0 Then
            Me.RecipeBindingSource.AddNew()
            Me.Text = "新增配方"
        Else
            Me.Text = "修改配方"
            Me.Grid1.AllowUserToAddRows = False
            Me.Grid2.AllowUserToAddRows = False
        End If
        Label9.Text = Me.Text
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resolves typed text to one Dyestuff row and copies its fields into the current line of step
    ''' 1 (StepX = 1) or step 2 (any other StepX). It returns -1 when the text is empty, the picker
    ''' is cancelled, or the chosen id no longer exists, and 1 after the fields are written. On -1
    ''' nothing is written, so callers can simply restore OldValue.
    ''' </summary>
    Function loadDeyCode(ByVal Deycode As String, ByVal StepX As Integer)
        Dim reader As SqlDataReader
        If isnull(Deycode, "") = "" Then Return -1
        Dim rowCnt As Integer
        Dim DyeID As Integer = 0

        ' First pass: count the matches. DyeID ends as the id of the last row read, and it is used
        ' only when exactly one row matched.
        Using cnn As New SqlConnection(getcnnstr()), _
            cmd1 As New SqlCommand("select * from Dyestuff where dyecode+dyename+isnull(dyemodel,'') like @cxstr ", cnn)
            ' The text is wrapped in % so it matches anywhere in code + name + model. In the SQL,
            ' isnull(dyemodel,'') stops a null model from turning the whole concatenation null,
            ' which would match nothing.
            cmd1.Parameters.AddWithValue("@cxstr", "%" & Deycode & "%")
            cnn.Open()
            reader = cmd1.ExecuteReader
            rowCnt = 0
            While reader.Read
                rowCnt = rowCnt + 1
                DyeID = CInt(reader.Item("dyeID"))
            End While
            ' Exactly one match is taken directly. Zero or several matches open DyeStuff2
            ' prefilled with the typed text. Example: text matching two rows shows the picker;
            ' text matching one row skips it.
            If rowCnt = 1 Then
            Else
                Dim f As New DyeStuff2
                f.Text1.Text = Deycode
                f.ShowDialog()
                If f.DialogResult = DialogResult.OK Then
                    ' OK takes the id from the picker's current row. Cancel yields -1, so the
                    ' caller puts the old code back.
                    DyeID = f.DyestuffBindingSource.Current("DyeID")
                Else
                    DyeID = -1
                End If
                f.Dispose()
            End If
        End Using

        If DyeID = -1 Then Return DyeID
        ' Second pass reads the full row for the chosen id. If the row is gone, the function
        ' returns -1 without touching the line.
        Using cnn As New SqlConnection(getcnnstr()), _
            cmd1 As New SqlCommand("select * from Dyestuff where Dyeid=@Dyeid", cnn)
            cmd1.Parameters.AddWithValue("@Dyeid", DyeID)
            cnn.Open()
            reader = cmd1.ExecuteReader
            If reader.HasRows Then
                reader.Read()
                If StepX = 1 Then
                    Me.RecStep1BindingSource.Current("DyeID") = reader("DyeID")
                    Me.RecStep1BindingSource.Current("DyeCode") = reader("DyeCode")
                    Me.RecStep1BindingSource.Current("DyeModel") = reader("DyeModel")
                    Me.RecStep1BindingSource.Current("DyeName") = reader("DyeName")
                    Me.RecStep1BindingSource.Current("DyeUnits") = reader("DyeUnits")
                    Me.RecStep1BindingSource.Current("DyeCategory") = reader("DyeCategory")
                    ' A line without a number gets its 1-based grid position. Example: the fourth
                    ' visible line, at Position 3, gets RowNo 4.
                    If IsDBNull(Me.RecStep1BindingSource.Current("RowNo")) Then Me.RecStep1BindingSource.Current("RowNo") = Me.RecStep1BindingSource.Position + 1
                    ' For category 1 dyes, base and actual quantities are cleared. CellEnter later
                    ' locks the base column for these rows unless o1 is set.
                    If reader.Item("DyeCategory") = 1 Then
                        Me.RecStep1BindingSource.Current("BasicQyt") = DBNull.Value
                        Me.RecStep1BindingSource.Current("ActualQyt") = DBNull.Value
                    End If

                Else
                    Me.RecStep2BindingSource.Current("DyeID") = reader("DyeID")
                    Me.RecStep2BindingSource.Current("DyeCode") = reader("DyeCode")
                    Me.RecStep2BindingSource.Current("DyeModel") = reader("DyeModel")
                    Me.RecStep2BindingSource.Current("DyeName") = reader("DyeName")
                    Me.RecStep2BindingSource.Current("DyeUnits") = reader("DyeUnits")
                    Me.RecStep2BindingSource.Current("DyeCategory") = reader("DyeCategory")
                    If IsDBNull(Me.RecStep2BindingSource.Current("RowNo")) Then Me.RecStep2BindingSource.Current("RowNo") = Me.RecStep2BindingSource.Position + 1
                    If reader.Item("DyeCategory") = 1 Then
                        Me.RecStep2BindingSource.Current("BasicQyt") = DBNull.Value
                        Me.RecStep2BindingSource.Current("ActualQyt") = DBNull.Value
                    End If
                End If
            Else
                Return -1
            End If

        End Using
        ' Both grids are refreshed so the copied dye fields show without waiting for a repaint.
        Grid1.Refresh()
        Grid2.Refresh()
        Return 1
    End Function
    ''' <summary>
    ''' Handles two cases in order: a changed dye code triggers a lookup, and an edited base
    ''' quantity or proportion recomputes the actual quantity.
    ''' </summary>
    Private Sub Grid1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellValidated
        If Grid1.RowCount <= 0 Then Exit Sub

        If Grid1.CurrentCell.OwningColumn.Name = "col_code1" Then
            ' Leaving the code cell unchanged does nothing, so merely tabbing through it never
            ' reopens the picker.
            If isnull(Grid1.CurrentCell.Value, "") = isnull(OldValue, "") Then Exit Sub
            ' A blank or zero proportion on a non-"*" line defaults to 100 before the lookup. A
            ' "*" line keeps its proportion.
            If isnull(Grid1.CurrentRow.Cells("col_Prop1").Value, "0") = "0" And isnull(Grid1.CurrentRow.Cells("col_code1").Value, "") <> "*" Then Grid1.CurrentRow.Cells("col_Prop1").Value = "100"
            ' On failure the cell gets back the text it had at CellEnter. The row's dye fields are
            ' untouched, because loadDeyCode writes nothing when it returns -1.
            If loadDeyCode(isnull(Grid1.CurrentCell.Value, ""), 1) = -1 Then
                Grid1.CurrentCell.Value = OldValue
                Exit Sub
            Else
                ' OldValue takes the accepted code, so validating the same cell again without an
                ' edit skips the lookup.
                OldValue = Grid1.CurrentCell.Value
            End If
        End If
        If Grid1.CurrentCell.OwningColumn.Name = "col_BasicQyt1" Or Grid1.CurrentCell.OwningColumn.Name = "col_Prop1" Then
            ' If both values are blank or zero, the existing actual quantity is left alone.
            If isnull(Grid1.CurrentRow.Cells("col_Prop1").Value, "0") = "0" And isnull(Grid1.CurrentRow.Cells("col_BasicQyt1").Value, "0") = "0" Then Exit Sub
            If isnull(Grid1.CurrentRow.Cells("col_Prop1").Value, "0") = "0" And isnull(Grid1.CurrentRow.Cells("col_code1").Value, "") <> "*" Then Grid1.CurrentRow.Cells("col_Prop1").Value = "100"
            Dim basicqyt1 As Object = isnull(Grid1.CurrentRow.Cells("col_BasicQyt1").Value, "0")
            Dim Prop1 As Object = isnull(Grid1.CurrentRow.Cells("col_Prop1").Value, "0")
            Dim tmpdecimal As Decimal
            ' The parse result itself is discarded; TryParse only gates the calculation. If either
            ' value is not numeric, a warning is shown and the actual quantity is blanked.
            If Decimal.TryParse(basicqyt1, tmpdecimal) = False Then
                MsgBox("基本用量输入有误，必须输入数字", MsgBoxStyle.Exclamation, "提示")
                Grid1.CurrentRow.Cells("col_ActualQyt1").Value = ""
                Exit Sub
            End If
            If Decimal.TryParse(Prop1, tmpdecimal) = False Then
                MsgBox("比例输入有误，必须输入数字", MsgBoxStyle.Exclamation, "提示")
                Grid1.CurrentRow.Cells("col_ActualQyt1").Value = ""
                Exit Sub
            End If

            ' Example: base quantity 2.5 and proportion 80 give 2.5 × 80 / 100 = 2.0.
            Grid1.CurrentRow.Cells("col_ActualQyt1").Value = Convert.ToDecimal(basicqyt1) * Convert.ToDecimal(Prop1) / 100
        End If
    End Sub

    ''' <summary>
    ''' Besides recording OldValue, this sets the ReadOnly flags of the base quantity and proportion
    ''' columns from the row being entered.
    ''' </summary>
    Private Sub Grid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEnter
        OldValue = Convert.ToString(Grid1.CurrentCell.Value)
        ' ReadOnly applies to the whole base quantity and proportion columns, so it is set again
        ' each time a cell is entered.
        If isnull(Grid1.CurrentRow.Cells("col_code1").Value, "") = "*" Then
            ' A "*" line never accepts base quantity or proportion.
            col_BasicQyt1.ReadOnly = True
            col_Prop1.ReadOnly = True
        Else
            ' Only entering one of the two quantity columns re-evaluates the flags: a line with no
            ' dye code locks both, a line with a code unlocks both. Entering any other column
            ' leaves the flags as last set.
            If Grid1.CurrentCell.ColumnIndex = col_BasicQyt1.Index Or Grid1.CurrentCell.ColumnIndex = col_Prop1.Index Then
                If isnull(Grid1.CurrentRow.Cells("col_code1").Value, "") = "" Then
                    col_BasicQyt1.ReadOnly = True
                    col_Prop1.ReadOnly = True
                Else
                    col_BasicQyt1.ReadOnly = False
                    col_Prop1.ReadOnly = False
                End If
            End If

            ' Category 1 lines lock the base quantity when o1 in the first SysOptionTB row is
            ' false or null, so that table must hold at least one row. Grid1_CellDoubleClick shows
            ' its message only in this locked case.
            If Grid1.CurrentCell.ColumnIndex = col_BasicQyt1.Index _
            And isnull(Grid1.CurrentRow.Cells("col_DyeCategory1").Value, 0) = 1 _
            AndAlso isnull(SysOptionTB.Rows(0)("o1"), False) = False Then
                col_BasicQyt1.ReadOnly = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Buttons 1 and 2 move the current step 1 line up and down.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        UpAndDown(1, 1)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        UpAndDown(1, 2)
    End Sub

    ''' <summary>
    ''' Buttons 13 and 12 move the current step 2 line up and down.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        UpAndDown(2, 1)
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        UpAndDown(2, 2)
    End Sub
    ''' <summary>
    ''' Swaps the RowNo of the current line with that of its neighbour (UPOrDown 1 = up, otherwise
    ''' down). The RowNo sort then reorders the grid. Both Select calls run before any change.
    ''' Example: moving RowNo 3 up, the row at 2 becomes 3 and the row at 3 becomes 2, and the row
    ''' just raised to 3 is not in the second array, so it is not moved back.
    ''' </summary>
    Sub UpAndDown(ByVal StepX As Int16, ByVal UPOrDown As Int16)
        Dim tmpRowNo As Integer
        If StepX = 1 Then
            If UPOrDown = 1 Then
                ' Nothing moves from the top position or when the grid has at most one row.
                ' RowCount includes the new-row placeholder when adding is allowed.
                If Grid1.RowCount <= 1 Or RecStep1BindingSource.Position = 0 Then
                    Exit Sub
                End If
                tmpRowNo = RecStep1BindingSource.Current("RowNo")
                Dim dtxarr() As DataRow = DyeDb.RecStep1.Select("RowNo=" & (tmpRowNo - 1).ToString)
                Dim dtxarr2() As DataRow = DyeDb.RecStep1.Select("RowNo=" & tmpRowNo.ToString)

                For Each daX As DataRow In dtxarr
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") += 1
                    End If
                Next
                For Each daX As DataRow In dtxarr2
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") -= 1
                    End If
                Next

            Else
                ' Nothing moves from the last bound position.
                If Grid1.RowCount <= 1 Or RecStep1BindingSource.Position = RecStep1BindingSource.Count - 1 Then
                    Exit Sub
                End If
                tmpRowNo = RecStep1BindingSource.Current("RowNo")
                Dim dtxarr() As DataRow = DyeDb.RecStep1.Select("RowNo=" & (tmpRowNo + 1).ToString)
                Dim dtxarr2() As DataRow = DyeDb.RecStep1.Select("RowNo=" & tmpRowNo.ToString)
                For Each daX As DataRow In dtxarr
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") -= 1
                    End If
                Next
                For Each daX As DataRow In dtxarr2
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") += 1
                    End If
                Next
            End If
        End If
        ' Same swap for step 2, against RecStep2 and Grid2.
        If StepX = 2 Then
            If UPOrDown = 1 Then
                If Grid2.RowCount <= 1 Or RecStep2BindingSource.Position = 0 Then
                    Exit Sub
                End If
                tmpRowNo = RecStep2BindingSource.Current("RowNo")
                Dim dtxarr() As DataRow = DyeDb.RecStep2.Select("RowNo=" & (tmpRowNo - 1).ToString)
                Dim dtxarr2() As DataRow = DyeDb.RecStep2.Select("RowNo=" & tmpRowNo.ToString)

                For Each daX As DataRow In dtxarr
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") += 1
                    End If
                Next
                For Each daX As DataRow In dtxarr2
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") -= 1
                    End If
                Next

            Else
                If Grid2.RowCount <= 1 Or RecStep2BindingSource.Position = RecStep2BindingSource.Count - 1 Then
                    Exit Sub
                End If
                tmpRowNo = RecStep2BindingSource.Current("RowNo")
                Dim dtxarr() As DataRow = DyeDb.RecStep2.Select("RowNo=" & (tmpRowNo + 1).ToString)
                Dim dtxarr2() As DataRow = DyeDb.RecStep2.Select("RowNo=" & tmpRowNo.ToString)
                For Each daX As DataRow In dtxarr
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") -= 1
                    End If
                Next
                For Each daX As DataRow In dtxarr2
                    If Not daX.RowState = DataRowState.Deleted Then
                        daX("RowNo") += 1
                    End If
                Next

            End If
        End If
    End Sub


    ''' <summary>
    ''' Removes the current step 1 line. If adding is allowed and the selected cell is on the
    ''' placeholder row, the click only turns adding off, which drops the placeholder instead of a
    ''' real line.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If Grid1.RowCount = 0 Then Exit Sub
        If Grid1.AllowUserToAddRows = True AndAlso Grid1.SelectedCells.Count > 0 AndAlso Grid1.RowCount - 1 = Grid1.SelectedCells(0).RowIndex Then
            Grid1.AllowUserToAddRows = False
        Else
            If Me.RecStep1BindingSource.Position = -1 Then
                MsgBox("请先在表格内选定一行", MsgBoxStyle.Exclamation, "提示")
            Else
                Me.RecStep1BindingSource.RemoveCurrent()
                ' The remaining lines are renumbered 1..n in the order shown, so UpAndDown always
                ' finds a neighbour at RowNo ± 1.
                Dim i As Integer = 1
                For Each da As DataRow In Me.DyeDb.RecStep1.Select("", "RowNo")
                    If Not da.RowState = DataRowState.Deleted Then
                        da("RowNO") = i
                        i += 1
                    End If
                Next
                ' Commits the renumbered values in the bound rows.
                Me.RecStep1BindingSource.EndEdit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as Button9, for step 2 lines in Grid2.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If Grid2.RowCount = 0 Then Exit Sub
        If Grid2.AllowUserToAddRows = True AndAlso Grid2.SelectedCells.Count > 0 AndAlso Grid2.RowCount - 1 = Grid2.SelectedCells(0).RowIndex Then
            Grid2.AllowUserToAddRows = False
        Else
            If Me.RecStep2BindingSource.Position = -1 Then
                MsgBox("请先在表格内选定一行", MsgBoxStyle.Exclamation, "提示")
            Else
                Me.RecStep2BindingSource.RemoveCurrent()
                Dim i As Integer = 1
                For Each da As DataRow In Me.DyeDb.RecStep2.Select("", "RowNo")
                    If Not da.RowState = DataRowState.Deleted Then
                        da("RowNO") = i
                        i += 1
                    End If
                Next
                Me.RecStep2BindingSource.EndEdit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Grid1_CellEnter for step 2. OldValue is shared, so it always reflects whichever grid
    ''' was entered last.
    ''' </summary>
    Private Sub Grid2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid2.CellEnter
        OldValue = Convert.ToString(Grid2.CurrentCell.Value)
        If isnull(Grid2.CurrentRow.Cells("col_code2").Value, "") = "*" Then
            col_BasicQyt2.ReadOnly = True
            col_Prop2.ReadOnly = True
        Else
            If Grid2.CurrentCell.ColumnIndex = col_BasicQyt2.Index Or Grid2.CurrentCell.ColumnIndex = col_Prop2.Index Then
                If isnull(Grid2.CurrentRow.Cells("col_code2").Value, "") = "" Then
                    col_BasicQyt2.ReadOnly = True
                    col_Prop2.ReadOnly = True
                Else
                    col_BasicQyt2.ReadOnly = False
                    col_Prop2.ReadOnly = False
                End If
            End If
            If Grid2.CurrentCell.ColumnIndex = col_BasicQyt2.Index _
            And isnull(Grid2.CurrentRow.Cells("col_DyeCategory2").Value, 0) = 1 _
            AndAlso isnull(SysOptionTB.Rows(0)("o1"), False) = False Then
                col_BasicQyt2.ReadOnly = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirrors Grid1_CellValidated for step 2: lookup on a changed code, then recomputation of
    ''' actual quantity as base × proportion / 100.
    ''' </summary>
    Private Sub Grid2_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid2.CellValidated
        If Grid2.RowCount <= 0 Then Exit Sub

        If Grid2.CurrentCell.OwningColumn.Name = "col_code2" Then
            If isnull(Grid2.CurrentCell.Value, "") = isnull(OldValue, "") Then Exit Sub
            If isnull(Grid2.CurrentRow.Cells("col_Prop2").Value, "0") = "0" And isnull(Grid2.CurrentRow.Cells("col_code2").Value, "") <> "*" Then Grid2.CurrentRow.Cells("col_Prop2").Value = "100"
            If loadDeyCode(Grid2.CurrentCell.Value, 2) = -1 Then
                Grid2.CurrentCell.Value = OldValue
                Exit Sub
            Else
                OldValue = Grid2.CurrentCell.Value
            End If
        End If
        If Grid2.CurrentCell.OwningColumn.Name = "col_BasicQyt2" Or Grid2.CurrentCell.OwningColumn.Name = "col_Prop2" Then
            If isnull(Grid2.CurrentRow.Cells("col_Prop2").Value, "0") = "0" And isnull(Grid2.CurrentRow.Cells("col_BasicQyt2").Value, "0") = "0" Then Exit Sub
            If isnull(Grid2.CurrentRow.Cells("col_Prop2").Value, "0") = "0" And isnull(Grid2.CurrentRow.Cells("col_code2").Value, "") <> "*" Then Grid2.CurrentRow.Cells("col_Prop2").Value = "100"

            Dim basicqyt2 As Object = isnull(Grid2.CurrentRow.Cells("col_BasicQyt2").Value, "0")
            Dim Prop2 As Object = isnull(Grid2.CurrentRow.Cells("col_Prop2").Value, "0")
            Dim tmpdecimal As Decimal

            If Decimal.TryParse(basicqyt2, tmpdecimal) = False Then
                MsgBox("基本用量输入有误，必须输入数字", MsgBoxStyle.Exclamation, "提示")
                Grid2.CurrentRow.Cells("col_ActualQyt2").Value = ""
                Exit Sub
            End If
            If Decimal.TryParse(Prop2, tmpdecimal) = False Then
                MsgBox("比例输入有误，必须输入数字", MsgBoxStyle.Exclamation, "提示")
                Grid2.CurrentRow.Cells("col_ActualQyt2").Value = ""
                Exit Sub
            End If

            Grid2.CurrentRow.Cells("col_ActualQyt2").Value = Convert.ToDecimal(basicqyt2) * Convert.ToDecimal(Prop2) / 100
        End If

    End Sub

    ''' <summary>
    ''' Customer picker. On OK, the code, name and id are copied into the header, and EndEdit
    ''' commits them so CheckData sees cusID.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New Cus
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            Me.RecipeBindingSource.Current("cuscode") = f.CustomerBindingSource.Current("cuscode")
            Me.RecipeBindingSource.Current("cusname") = f.CustomerBindingSource.Current("cusname")
            Me.RecipeBindingSource.Current("cusID") = f.CustomerBindingSource.Current("cusID")
            Me.RecipeBindingSource.EndEdit()
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Material picker. A null material name is stored as an empty string; the code and id are
    ''' copied as they are.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim f As New Material
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            Me.RecipeBindingSource.Current("matcode") = f.MaterialBindingSource.Current("matcode")
            Me.RecipeBindingSource.Current("matname") = isnull(f.MaterialBindingSource.Current("matname"), "")
            Me.RecipeBindingSource.Current("MatID") = f.MaterialBindingSource.Current("MatID")
            Me.RecipeBindingSource.EndEdit()
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Product colour picker. The colour text goes to prodcolor, and the picker's ID column goes to
    ''' prodcolorID.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim f As New ProdColor
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            Me.RecipeBindingSource.Current("prodcolor") = f.ProdColorBindingSource.Current("prodcolor")
            Me.RecipeBindingSource.Current("prodcolorID") = f.ProdColorBindingSource.Current("ID")
            Me.RecipeBindingSource.EndEdit()
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, all three tables are reloaded from the database, discarding unsaved
    ''' edits, and the RowNo sort is reapplied. A new recipe gets a fresh blank header. The title
    ''' and the grids' add-row settings are left as they are.
    ''' </summary>
    Private Sub btn_refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_refresh.Click
        If MsgBox("是否取消所有操作？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "请确认") <> MsgBoxResult.Yes Then Exit Sub
        Me.RecStep1TableAdapter.Fill(Me.DyeDb.RecStep1, RecID)
        Me.RecStep2TableAdapter.Fill(Me.DyeDb.RecStep2, RecID)
        Me.RecStep1BindingSource.Sort = "RowNo"
        Me.RecStep2BindingSource.Sort = "RowNo"

        Me.RecipeTableAdapter.Fill(Me.DyeDb.Recipe, RecID)

        If RecID = 0 Then
            Me.RecipeBindingSource.AddNew()
        End If

    End Sub

    ''' <summary>
    ''' Turning off row adding first removes the placeholder rows, so CheckData's row loops see only
    ''' real lines.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Grid1.AllowUserToAddRows = False
        Grid2.AllowUserToAddRows = False
        If CheckData() = -1 Then Exit Sub
        ' createuser is set only when inserting; modifyuser is set on every save.
        If RecID = 0 Then Me.RecipeBindingSource.Current("createuser") = LoginUserName
        Me.RecipeBindingSource.Current("modifyuser") = LoginUserName

        ' Deleted rows are skipped because their fields cannot be written. The same check guards
        ' every loop over these tables.
        For Each da As DataRow In Me.DyeDb.RecStep1.Rows
            If Not da.RowState = DataRowState.Deleted Then
                da("step") = 1
            End If
        Next
        For Each da As DataRow In Me.DyeDb.RecStep2.Rows
            If Not da.RowState = DataRowState.Deleted Then
                da("step") = 2
            End If
        Next

        ' Pending edits in the current rows are committed so the adapters' Update sees them.
        Me.RecipeBindingSource.EndEdit()
        Me.RecStep1BindingSource.EndEdit()
        Me.RecStep2BindingSource.EndEdit()


        ' If the connection cannot open, the save stops with a message before anything is written.
        Dim cnn As New SqlConnection(cnnstr)
        Try
            cnn.Open()
        Catch ex As Exception
            MsgBox("连接数据库失败！" & vbCr & ex.Message)
            Exit Sub
        End Try

        Dim tran As SqlTransaction
        tran = cnn.BeginTransaction
        With Me.RecipeTableAdapter
            ' All three adapters share one connection and one transaction, so a failure in any
            ' Update is rolled back together with the others by the Catch below. The rows, an
            ' inserted one too, are accepted only after the commit, so a save tried again after a
            ' rollback writes them all.
            .Connection = cnn
            .Adapter.AcceptChangesDuringUpdate = False
            ' The inserted header row is not refreshed from the insert command's output, which is
            ' why the new id is fetched separately below.
            .Adapter.InsertCommand.UpdatedRowSource = UpdateRowSource.None
            Me.RecStep1TableAdapter.Connection = cnn
            Me.RecStep2TableAdapter.Connection = cnn
            Me.RecipeTableAdapter.Transaction = tran
            Me.RecStep1TableAdapter.Transaction = tran
            Me.RecStep2TableAdapter.Transaction = tran
            Try

                ' The header is written first because every step line must carry its id.
                Me.RecipeTableAdapter.Update(Me.DyeDb.Recipe)
                Dim savedRecID As Integer = 0
                Dim cmd As SqlCommand


                If RecID = 0 Then
                    ' A new recipe has no RecID until the Recipe update above has inserted it, so
                    ' the identity this session gave out is read here, on the same connection and
                    ' transaction, before any step row is stamped with it.
                    cmd = New SqlCommand("select @@IDENTITY", cnn, tran)
                    savedRecID = cmd.ExecuteScalar()
                Else
                    savedRecID = RecID
                End If

                ' Every live line, existing ones too, is stamped with the recipe id. For an edit
                ' this is RecID itself.
                For Each da As DataRow In Me.DyeDb.RecStep1.Rows
                    If Not da.RowState = DataRowState.Deleted Then
                        da("RecID") = savedRecID
                    End If
                Next
                For Each da As DataRow In Me.DyeDb.RecStep2.Rows
                    If Not da.RowState = DataRowState.Deleted Then
                        da("RecID") = savedRecID
                    End If
                Next
                Me.RecStep1BindingSource.EndEdit()
                Me.RecStep2BindingSource.EndEdit()

                ' Inserts, updates and deletes of both steps run inside the same transaction as
                ' the header.
                Me.RecStep1TableAdapter.Update(Me.DyeDb.RecStep1)
                Me.RecStep2TableAdapter.Update(Me.DyeDb.RecStep2)
                tran.Commit()
                Me.DyeDb.AcceptChanges()


                MsgBox("配方已成功保存", MsgBoxStyle.Information, "已保存")
                ' The log entry records the saved recipe's colour number.
                addlog(Me.Text, "保存", Me.RecipeBindingSource.Current("ColorNo"))

                ' OK tells the caller the recipe was committed.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ' After rollback the form stays open with all edits in place, so the user can
                ' correct them and save again.
                tran.Rollback()
                MsgBox("配方保存失败" & vbCr & ex.Message, MsgBoxStyle.Information, "保存失败")
                Exit Sub
            Finally
                ' Finally closes the connection on success, on failure, and after the Exit Sub in
                ' Catch.
                cnn.Close()
            End Try
        End With

    End Sub
    ''' <summary>
    ''' Returns -1 at the first failed rule, after showing its message, and 0 when all pass. Order:
    ''' customer, material, colour number, product colour, step 1 content with temperature and time,
    ''' step 2 temperature and time, then each line of both grids.
    ''' </summary>
    Function CheckData()

        If isnull(Me.RecipeBindingSource.Current("cusid"), 0) = 0 Then
            MsgBox("没有输入客户！", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If
        If isnull(Me.RecipeBindingSource.Current("matid"), 0) = 0 Then
            MsgBox("没有输入原材料！", MsgBoxStyle.Exclamation, "提示")
            Return -1

        End If
        If isnull(RecipeBindingSource.Current("ColorNo"), "") = "" Then
            MsgBox("没有输入色号！", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If
        ' Product colour is required only when MustProdColor in the first SysOptionTB row is true.
        ' Both operands of And are always evaluated.
        If isnull(RecipeBindingSource.Current("ProdColor"), "") = "" And _
            SysOptionTB.Rows(0)("MustProdColor") Then
            MsgBox("没有输入颜色！", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If

        If RecStep1BindingSource.Count = 0 Then
            MsgBox("第一步 染色配方 没有内容", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If
        If isnull(Me.RecipeBindingSource.Current("temp1"), "") = "" Then
            MsgBox("第一步 温度没有输入", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If
        If isnull(Me.RecipeBindingSource.Current("time1"), "") = "" Then
            MsgBox("第一步 时间没有输入", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If

        ' Step 2 temperature and time must be filled when step 2 has lines.
        If RecStep2BindingSource.Count > 0 Then
            If isnull(Me.RecipeBindingSource.Current("temp2"), "") = "" Then
                MsgBox("第二步 温度没有输入", MsgBoxStyle.Exclamation, "提示")
                Return -1
            End If
            If isnull(Me.RecipeBindingSource.Current("time2"), "") = "" Then
                MsgBox("第二步 时间没有输入", MsgBoxStyle.Exclamation, "提示")
                Return -1
            End If

        End If

        ' When step 2 has no lines, both fields must be empty.
        If RecStep2BindingSource.Count = 0 And _
            (isnull(Me.RecipeBindingSource.Current("temp2"), "") <> "" Or _
             isnull(Me.RecipeBindingSource.Current("time2"), "") <> "") Then
            MsgBox("第二步没有内容，请不要输入第二步的温度和时间", MsgBoxStyle.Exclamation, "提示")
            Return -1
        End If
        ' Ending the grid edits first lets the row loops read values still being typed.
        Grid1.EndEdit()
        Grid2.EndEdit()
        For Each r As DataGridViewRow In Grid1.Rows
            If isnull(r.Cells("col_code1").Value, "") = "" And Not r.IsNewRow Then
                MsgBox("第一步 染色配方内，第" & r.Cells("col_rowno1").Value.ToString & "行没有输入染料", MsgBoxStyle.Exclamation, "提示")
                Return -1
            End If
            ' With o1 false or null, a zero actual quantity is rejected only on non-"*",
            ' non-placeholder lines of DyeCategory 0. Example: a category 1 line, whose quantities
            ' loadDeyCode cleared, passes. With o1 true, any non-"*" line with zero actual
            ' quantity fails.
            If isnull(SysOptionTB.Rows(0)("o1"), False) = False Then
                If isnull(r.Cells("col_code1").Value, "") <> "*" _
                    And isnull(r.Cells("col_ActualQyt1").Value, 0) = 0 _
                    And Not r.IsNewRow _
                    And r.Cells("col_DyeCategory1").Value = 0 Then
                    MsgBox("第一步 染色配方内，第" & r.Cells("col_rowno1").Value.ToString & "行实际用量为0", MsgBoxStyle.Exclamation, "提示")
                    Return -1
                End If
            Else
                If isnull(r.Cells("col_code1").Value, "") <> "*" And isnull(r.Cells("col_ActualQyt1").Value, 0) = 0 Then
                    MsgBox("第一步 染色配方内，第" & r.Cells("col_rowno1").Value.ToString & "行实际用量为0", MsgBoxStyle.Exclamation, "提示")
                    Return -1
                End If

            End If
        Next
        ' Same line checks for step 2.
        For Each r As DataGridViewRow In Grid2.Rows
            If isnull(r.Cells("col_code2").Value, "") = "" And Not r.IsNewRow Then
                MsgBox("第二步 染色配方内，第" & r.Cells("col_rowno2").Value.ToString & "行没有输入染料", MsgBoxStyle.Exclamation, "提示")
                Return -1
            End If
            If isnull(SysOptionTB.Rows(0)("o1"), False) = False Then
                If isnull(r.Cells("col_code2").Value, "") <> "*" _
                    And isnull(r.Cells("col_ActualQyt2").Value, 0) = 0 And Not r.IsNewRow _
                    And r.Cells("col_DyeCategory2").Value = 0 Then
                    MsgBox("第二步 染色配方内，第" & r.Cells("col_rowno2").Value.ToString & "行实际用量为0", MsgBoxStyle.Exclamation, "提示")
                    Return -1
                End If
            Else
                If isnull(r.Cells("col_code2").Value, "") <> "*" And isnull(r.Cells("col_ActualQyt2").Value, 0) = 0 Then
                    MsgBox("第二步 染色配方内，第" & r.Cells("col_rowno2").Value.ToString & "行实际用量为0", MsgBoxStyle.Exclamation, "提示")
                    Return -1
                End If

            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Turns adding on for step 1 and moves to the first cell of the last row, the placeholder, so
    ''' typing starts a new line.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Grid1.AllowUserToAddRows = True
        If Grid1.RowCount > 0 Then
            Grid1.CurrentCell = Grid1(0, Grid1.RowCount - 1)
        End If
        Grid1.Focus()
    End Sub

    ''' <summary>
    ''' Same as Button6, for step 2.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Grid2.AllowUserToAddRows = True
        If Grid2.RowCount > 0 Then
            Grid2.CurrentCell = Grid2(0, Grid2.RowCount - 1)
        End If
        Grid2.Focus()
    End Sub

    Private Sub Recipe_Add_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        addlog(Me.Text, "关闭", "")
    End Sub

    ''' <summary>
    ''' The box's text is forced to upper case once it has validated.
    ''' </summary>
    Private Sub Text2_Validated(sender As Object, e As EventArgs) Handles Text2.Validated
        Me.Text2.Text = Me.Text2.Text.ToUpper
    End Sub
    ''' <summary>
    ''' Opens the dye picker for step 1. On the placeholder row's first cell the search starts
    ''' empty, and on the code column it starts with the cell's text. On the base quantity column, a
    ''' locked category 1 line only gets a message; otherwise the picker opens with an empty search.
    ''' Double-clicks on any other column are ignored.
    ''' </summary>
    Private Sub Grid1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellDoubleClick

        Dim cx As String = ""
        Dim f As New dyeing.DyeStuff2

        If Grid1.AllowUserToAddRows = True AndAlso Grid1.SelectedCells.Count > 0 AndAlso Grid1.RowCount - 1 = Grid1.SelectedCells(0).RowIndex And Grid1.SelectedCells(0).ColumnIndex = 0 Then
        ElseIf e.ColumnIndex >= 0 AndAlso Grid1.Columns(e.ColumnIndex).Name = "col_code1" Then
            cx = Grid1.CurrentCell.Value

        ElseIf e.ColumnIndex >= 0 AndAlso Grid1.Columns(e.ColumnIndex).Name = "col_BasicQyt1" Then

            If Grid1(e.ColumnIndex, e.RowIndex).ReadOnly = True _
            And isnull(Grid1.Rows(e.RowIndex).Cells("col_DyeCategory1").Value, 0) = 1 Then
                MsgBox("系统设置了助剂只按配方计算，不用输入基本用量。" & vbCr & vbCr & _
                       "如果您需要将助剂设置和染料一样，按基本用量和百份比计算，" & vbCr & vbCr & _
                       "请打开系统左上角的菜单：系统设置-系统选项 勾选以下选项:"" 配方内的助剂和染料一样， 按基本用量、比较计算""", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        f.Text1.Text = cx
        ' The chosen dye overwrites the current step 1 line, just as loadDeyCode does, but the
        ' base quantity is kept.
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            With Me.RecStep1BindingSource
                .Current("dyeid") = f.DyestuffBindingSource.Current("dyeid")
                .Current("dyecode") = f.DyestuffBindingSource.Current("dyecode")
                .Current("dyemodel") = f.DyestuffBindingSource.Current("dyemodel")
                .Current("dyename") = f.DyestuffBindingSource.Current("dyename")
                .Current("DyeUnits") = f.DyestuffBindingSource.Current("DyeUnits")
                .Current("DyeCategory") = f.DyestuffBindingSource.Current("DyeCategory")
                ' A "*" line keeps its proportion. Any other dye defaults to 100%, and its actual
                ' quantity follows as base quantity × proportion / 100.
                If isnull(f.DyestuffBindingSource.Current("dyecode"), "") <> "*" Then
                    .Current("Proportion") = 100
                    If Not IsDBNull(.Current("BasicQyt")) Then .Current("ActualQyt") = .Current("BasicQyt") * .Current("Proportion") / 100
                End If
                ' An unnumbered line gets its 1-based position, as in loadDeyCode.
                If IsDBNull(.Current("RowNo")) Then .Current("RowNo") = .Position + 1

                ' OldValue takes the chosen code so the CellValidated that follows sees no change
                ' and does not run a second lookup.
                OldValue = .Current("dyecode")
                .EndEdit()
            End With

            Grid1.EndEdit()
            Grid1.Refresh()
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Step 2 picker. It opens only from the placeholder row's first cell or the code column; the
    ''' base quantity column gets no message here.
    ''' </summary>
    Private Sub Grid2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellDoubleClick

        Dim cx As String = ""
        Dim f As New dyeing.DyeStuff2

        If Grid2.AllowUserToAddRows = True AndAlso Grid2.SelectedCells.Count > 0 AndAlso Grid2.RowCount - 1 = Grid2.SelectedCells(0).RowIndex And Grid2.SelectedCells(0).ColumnIndex = 0 Then
        ElseIf e.ColumnIndex >= 0 AndAlso Grid2.Columns(e.ColumnIndex).Name = "col_code2" Then
            cx = isnull(Grid2.CurrentCell.Value, "")
        Else
            Exit Sub
        End If

        f.Text1.Text = cx
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            With Me.RecStep2BindingSource
                .Current("dyeid") = f.DyestuffBindingSource.Current("dyeid")
                .Current("dyecode") = f.DyestuffBindingSource.Current("dyecode")
                .Current("dyemodel") = f.DyestuffBindingSource.Current("dyemodel")
                .Current("dyename") = f.DyestuffBindingSource.Current("dyename")
                .Current("DyeUnits") = f.DyestuffBindingSource.Current("DyeUnits")
                .Current("DyeCategory") = f.DyestuffBindingSource.Current("DyeCategory")
                If isnull(f.DyestuffBindingSource.Current("dyecode"), "") <> "*" Then
                    .Current("Proportion") = 100
                    If Not IsDBNull(.Current("BasicQyt")) Then .Current("ActualQyt") = .Current("BasicQyt") * .Current("Proportion") / 100
                End If
                If IsDBNull(.Current("RowNo")) Then .Current("RowNo") = .Position + 1
                OldValue = .Current("dyecode")

                .EndEdit()
            End With

            Grid2.EndEdit()
            Grid2.Refresh()
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Category 1 lines are drawn in blue and all others in black. The colour is set on the row's
    ''' default style, which later paints of that row use.
    ''' </summary>
    Private Sub Grid1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid1.RowPostPaint
        If e.RowIndex < 0 Then Exit Sub
        With Grid1.Rows(e.RowIndex)
            If isnull(.Cells("col_DyeCategory1").Value, 0) = 1 Then
                .DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 255)
            Else
                .DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 0)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same colouring for step 2 lines.
    ''' </summary>
    Private Sub Grid2_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid2.RowPostPaint
        If e.RowIndex < 0 Then Exit Sub
        With Grid2.Rows(e.RowIndex)
            If isnull(.Cells("col_DyeCategory2").Value, 0) = 1 Then
                .DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 255)
            Else
                .DefaultCellStyle.ForeColor = Color.FromArgb(0, 0, 0)
            End If
        End With

    End Sub
End Class
