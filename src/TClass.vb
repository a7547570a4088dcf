Imports System.Text.RegularExpressions

''' <summary>
''' The controls that the form designers create: an input box, a data grid and two rule lines.
''' </summary>
Namespace Global.TClass

    ''' <summary>
    ''' A text box whose input can be held to whole numbers ("I") or numbers with at most p_decimal
    ''' decimals ("N"); "" takes any text.
    ''' </summary>
    Public Class text
        Inherits TextBox

        Private _enabledForeColor As Color = SystemColors.WindowText
        Public Property DisabledForeColor As Color = Color.Gray
        Public Property P_ValueType As String = ""
        Public Property p_decimal As Integer = 3
        Public Property p_RemoveZeros As Boolean
        Public Property p_AutoTab As Boolean
        Public Property p_oldtext As String = ""
        ' A value typed into the box that has not reached the bound row yet.
        Private typed As Boolean

        ' Installed once, with the first box, for every form: see FormClick.
        Shared Sub New()
            Application.AddMessageFilter(New FormClick)
        End Sub

        ''' <summary>
        ''' Whether the text would still be a valid value of P_ValueType once typing is done.
        ''' </summary>
        Public Function IsValidInput(ByVal s As String) As Boolean
            Select Case UCase(P_ValueType & "")
                Case "I"
                    Return Regex.IsMatch(s, "^-?\d*$")
                Case "N"
                    Return Regex.IsMatch(s, "^-?\d*(\.\d{0," & p_decimal & "})?$")
                Case Else
                    Return True
            End Select
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                Dim s As String = Text.Substring(0, SelectionStart) & e.KeyChar & Text.Substring(SelectionStart + SelectionLength)
                If Not IsValidInput(s) Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If p_AutoTab AndAlso e.KeyCode = Keys.Enter AndAlso Not Multiline Then
                e.SuppressKeyPress = True
                Parent.SelectNextControl(Me, True, True, True, True)
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            p_oldtext = Text
            MyBase.OnEnter(e)
        End Sub

        ''' <summary>
        ''' A button's shortcut (Alt and its letter) acts as a click of the button, which on Windows first
        ''' validates the box with the focus, or, when the box causes no validation, leaves it and validates the
        ''' boxes left for it before: the typed values are in their rows, and a colour no typed has loaded its
        ''' recipe, before the click acts. Mono clicks at once.
        ''' </summary>
        Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
            If CausesValidation Then
                Dim validating As New System.ComponentModel.CancelEventArgs
                OnValidating(validating)
                If validating.Cancel Then Return True
                OnValidated(EventArgs.Empty)
            Else
                PushChangedValue()
                ' Mono holds the validation of the boxes left for this one back until a control that causes it is entered.
                Dim form As Form = FindForm()
                If form IsNot Nothing AndAlso GetType(ContainerControl).GetMethod("PerformValidation", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.Invoke(form, {form, False, New ArrayList, Nothing}) IsNot Nothing Then Return True
            End If
            Return MyBase.ProcessDialogChar(charCode)
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Dim d As Decimal
            If p_RemoveZeros AndAlso Not Focused AndAlso Regex.IsMatch(Text, "\.\d*0$") AndAlso Decimal.TryParse(Text, d) Then
                Dim s As String = Text.TrimEnd("0"c).TrimEnd("."c)
                If s <> Text Then
                    Text = s
                    Return
                End If
            End If
            MyBase.OnTextChanged(e)
            If Focused Then typed = True Else PushChangedValue()
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            MyBase.OnValidated(e)
            PushChangedValue()
        End Sub

        ''' <summary>
        ''' Mono never validates a box that causes no validation: its value reaches the row when it
        ''' is left, as on Windows when focus moves on.
        ''' </summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            If Not CausesValidation Then PushChangedValue()
        End Sub

        ''' <summary>
        ''' A value set by code reaches the bound row, as the row's EndEdit does on Windows.
        ''' </summary>
        Private Sub PushChangedValue()
            typed = False
            For Each b As Binding In DataBindings
                If Not b.IsBinding OrElse b.PropertyName <> "Text" OrElse b.BindingManagerBase.Position < 0 Then Continue For
                Dim field As System.ComponentModel.PropertyDescriptor = b.BindingManagerBase.GetItemProperties().Find(b.BindingMemberInfo.BindingField, True)
                If field Is Nothing Then Continue For
                Dim value As Object = field.GetValue(b.BindingManagerBase.Current)
                Dim d As Decimal
                If IsDBNull(value) OrElse value Is Nothing Then
                    If Text = "" Then Continue For
                ElseIf IsNumeric(value) AndAlso Decimal.TryParse(Text, d) Then
                    If CDec(value) = d Then Continue For
                ElseIf value.ToString = Text Then
                    Continue For
                End If
                b.WriteValue()
            Next
        End Sub

        ''' <summary>
        ''' The bindings as on Windows: a value written into the bound row shows at once (Mono shows
        ''' it only when the row is added or the position moves), and an empty box is no value.
        ''' </summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            For Each b As Binding In DataBindings
                Dim bs As BindingSource = TryCast(b.DataSource, BindingSource)
                If bs IsNot Nothing Then AddHandler bs.ListChanged, AddressOf BoundListChanged
                AddHandler b.Parse, AddressOf ParseEmpty
            Next
        End Sub

        Private Sub ParseEmpty(ByVal sender As Object, ByVal e As ConvertEventArgs)
            If TypeOf e.Value Is String AndAlso CStr(e.Value) = "" AndAlso e.DesiredType IsNot GetType(String) Then e.Value = DBNull.Value
        End Sub

        Private Sub BoundListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            ' The box with the focus shows the row's new value too, as on Windows, unless a value is being typed into it.
            If e.ListChangedType <> System.ComponentModel.ListChangedType.ItemChanged OrElse (Focused AndAlso typed) OrElse IsDisposed Then Exit Sub
            ' A row in edit tells of its change when the edit ends, as on Windows.
            Dim row As DataRowView = TryCast(DirectCast(sender, BindingSource).Current, DataRowView)
            If row IsNot Nothing AndAlso row.IsEdit Then Exit Sub
            ' A typed value is not read over but goes to the row, as Windows validates the box once
            ' focus reaches a control that causes validation.
            If typed Then
                PushChangedValue()
                Exit Sub
            End If
            For Each b As Binding In DataBindings
                If b.IsBinding Then b.ReadValue()
            Next
            ' What the box now shows is the row's, not typed.
            typed = False
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            If Enabled Then
                ForeColor = _enabledForeColor
            Else
                _enabledForeColor = ForeColor
                ForeColor = DisabledForeColor
            End If
            MyBase.OnEnabledChanged(e)
        End Sub
    End Class

    ''' <summary>
    ''' A data grid that can move Enter to the next column, number its rows and show numbers
    ''' without trailing zeros.
    ''' </summary>
    Public Class grid
        Inherits DataGridView

        Private _allowUserToAddRows As Boolean = True
        ' The row added from the entry line, while its entry line is not shown again yet, and the
        ' column it was begun in.
        Private addedRow As Integer = -1
        Private addedColumn As Integer
        Private managerWatched As CurrencyManager
        Private validatedCell As DataGridViewCellEventArgs
        ' When the grid was last clicked: a click in the editing box soon after completes a double-click.
        Private lastMouseDown As Date
        ' Moves of the current cell and validations of its value under way, and the queued work
        ' that waits for them to end.
        Private busy As Integer
        ' The row that the current cell moves to, while it moves.
        Private movingTo As Integer
        Private ReadOnly afterBusy As New List(Of MethodInvoker)

        ''' <summary>
        ''' The entry line at the end of the grid. Mono adds a bound grid's row twice when the entry
        ''' line is entered, and also when the grid is only filled, so a bound grid adds that row
        ''' itself when the user starts on the entry line (AddEntryRow), and shows the entry line
        ''' again once the row has a value or is left. Once set, the grid's rows are the list's, a row
        ''' just committed no longer shown twice (CheckRows), for the caller that reads them next.
        ''' </summary>
        Public Shadows Property AllowUserToAddRows As Boolean
            Get
                Return _allowUserToAddRows
            End Get
            Set(ByVal value As Boolean)
                _allowUserToAddRows = value
                EndAddedRow()
                If managerWatched IsNot Nothing Then CheckRows()
            End Set
        End Property

        Private ReadOnly Property Manager As CurrencyManager
            Get
                If DataSource Is Nothing OrElse BindingContext Is Nothing Then Return Nothing
                Return BindingContext(DataSource, DataMember)
            End Get
        End Property

        Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
            If Manager Is Nothing Then MyBase.OnUserAddedRow(e)
        End Sub

        ''' <summary>
        ''' On the entry line of a bound grid, adds the row to the list and makes it current.
        ''' </summary>
        Private Function AddEntryRow() As Boolean
            If Manager Is Nothing OrElse CurrentCell Is Nothing OrElse Not Rows(CurrentCellAddress.Y).IsNewRow Then Return False
            addedColumn = CurrentCellAddress.X
            MyBase.AllowUserToAddRows = False
            Manager.AddNew()
            addedRow = Manager.Position
            If CurrentCellAddress <> New Point(addedColumn, addedRow) Then CurrentCell = Me(addedColumn, addedRow)
            Return True
        End Function

        Private Function IsBlank(ByVal row As Integer) As Boolean
            Return TryCast(Manager.List(row), DataRowView).Row.ItemArray.All(Function(v) IsDBNull(v))
        End Function

        ''' <summary>
        ''' The added row is done with: dropped while it is still new and blank, else kept, and the
        ''' entry line shown again when wanted.
        ''' </summary>
        Private Sub EndAddedRow()
            ' A row dropped while its line is current and no move of the current cell is under way leaves the
            ' current cell on the entry line, as on Windows, not on the line above where Mono puts it.
            Dim entryColumn As Integer = -1
            If addedRow >= 0 AndAlso addedRow < Manager.Count Then
                Dim row As DataRowView = TryCast(Manager.List(addedRow), DataRowView)
                If row IsNot Nothing AndAlso row.IsNew Then
                    If IsDropped() Then
                        If busy = 0 AndAlso CurrentCellAddress.Y = addedRow Then entryColumn = CurrentCellAddress.X
                        row.CancelEdit()
                    Else
                        row.EndEdit()
                    End If
                End If
            End If
            addedRow = -1
            MyBase.AllowUserToAddRows = _allowUserToAddRows
            If entryColumn >= 0 AndAlso NewRowIndex >= 0 Then CurrentCell = Me(entryColumn, NewRowIndex)
        End Sub

        ''' <summary>
        ''' The added row is dropped when it is still blank; a row whose first value was put back
        ''' (its picker cancelled) is blank too.
        ''' </summary>
        Private Function IsDropped() As Boolean
            Return IsBlank(addedRow) OrElse Convert.ToString(Me(addedColumn, addedRow).Value) = ""
        End Function

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            If AddEntryRow() Then
                ' The edit goes on in the added row's cell.
                e.Cancel = True
                BeginEdit(True)
                Exit Sub
            End If
            MyBase.OnCellBeginEdit(e)
        End Sub

        ''' <summary>
        ''' A double-click raises CellDoubleClick with no cell edit left open. Mono starts an edit on
        ''' a click of the current cell, so the second click of a double-click starts one too or,
        ''' on the current cell, lands in the editing box.
        ''' </summary>
        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            If IsCurrentCellInEditMode Then CancelEdit()
            If AddEntryRow() Then e = New DataGridViewCellEventArgs(e.ColumnIndex, addedRow)
            MyBase.OnCellDoubleClick(e)
            ' The added row is done with once the handler is, as on Windows: dropped when left blank (its picker
            ' cancelled), else kept with the entry line shown again below it.
            If addedRow >= 0 AndAlso addedRow < Manager.Count Then EndAddedRow()
        End Sub

        ''' <summary>
        ''' Mono moves the list's position with the current cell, onto the last row for the entry
        ''' line, and the current cell follows a position that changes; so the position is on the
        ''' last row before the entry line is entered, also while a row just committed is still shown
        ''' twice and the entry line is one row further down.
        ''' </summary>
        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            If Manager IsNot Nothing AndAlso Manager.Count > 0 AndAlso rowIndex >= Manager.Count AndAlso rowIndex = NewRowIndex Then Manager.Position = Manager.Count - 1
            Dim outerMove As Integer = movingTo
            movingTo = rowIndex
            busy += 1
            Try
                If columnIndex <> CurrentCellAddress.X OrElse rowIndex <> CurrentCellAddress.Y Then EndEmptyEdit()
                Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            Finally
                movingTo = outerMove
                EndBusy()
            End Try
        End Function

        ''' <summary>
        ''' Runs the work once the queued messages are handled, as BeginInvoke does, but not while the
        ''' current cell moves or its value is validated: Mono goes on with the cells it had when it
        ''' began, and a dialog that a handler opens meanwhile runs the queue in its own message loop.
        ''' </summary>
        Private Sub Later(ByVal work As MethodInvoker)
            BeginInvoke(New MethodInvoker(Sub() If busy > 0 Then afterBusy.Add(work) Else work()))
        End Sub

        Private Sub EndBusy()
            busy -= 1
            If busy > 0 Then Exit Sub
            Dim work As MethodInvoker() = afterBusy.ToArray()
            afterBusy.Clear()
            Array.ForEach(work, AddressOf Later)
        End Sub

        ''' <summary>
        ''' Mono's editing box is smaller than its cell: a press on the edited cell beside the box is a press
        ''' in the box, as on Windows, where the box fills the cell; a second one is the grid's double-click.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim hit As HitTestInfo = HitTest(e.X, e.Y)
            If IsCurrentCellInEditMode AndAlso New Point(hit.ColumnIndex, hit.RowIndex) = CurrentCellAddress Then
                If e.Clicks = 1 Then EditingControlMouseDown(EditingControl, e)
                Exit Sub
            End If
            lastMouseDown = Now
            EndEmptyEdit()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            RemoveHandler e.Control.MouseDown, AddressOf EditingControlMouseDown
            AddHandler e.Control.MouseDown, AddressOf EditingControlMouseDown
        End Sub

        Private Sub EditingControlMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If (Now - lastMouseDown).TotalMilliseconds > SystemInformation.DoubleClickTime Then Exit Sub
            BeginInvoke(New MethodInvoker(Sub() OnCellDoubleClick(New DataGridViewCellEventArgs(CurrentCellAddress.X, CurrentCellAddress.Y))))
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            If Manager IsNot Nothing AndAlso Manager IsNot managerWatched Then
                managerWatched = Manager
                AddHandler managerWatched.ListChanged, AddressOf ManagerListChanged
            End If
        End Sub

        Private Sub ManagerListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            If Not IsHandleCreated Then Exit Sub
            If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded Then Later(AddressOf CheckRows)
            ' Mono's position stays when its row moves in a sorted list; it follows the row, as on Windows.
            If e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved Then
                If e.OldIndex = managerWatched.Position Then
                    managerWatched.Position = e.NewIndex
                ElseIf e.NewIndex = managerWatched.Position Then
                    managerWatched.Position = e.OldIndex
                End If
            End If
            If e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged AndAlso addedRow >= 0 AndAlso e.NewIndex = addedRow Then
                Later(AddressOf EndAddedRow)
            End If
        End Sub

        ''' <summary>
        ''' A committed new row is announced as added once more, and Mono then shows it twice: the rows
        ''' are laid out again from the list.
        ''' </summary>
        Private Sub CheckRows()
            If IsDisposed OrElse RowCount - If(MyBase.AllowUserToAddRows, 1, 0) = managerWatched.Count Then Exit Sub
            ' The current cell stays where it was, on the entry line if it was there; Mono puts it back on the first column.
            Dim cell As Point = CurrentCellAddress
            Dim onEntryLine As Boolean = cell.Y >= 0 AndAlso cell.Y = NewRowIndex
            managerWatched.Refresh()
            If onEntryLine Then cell.Y = NewRowIndex
            If cell.Y >= 0 AndAlso cell.Y < RowCount AndAlso CurrentCellAddress <> cell Then CurrentCell = Me(cell.X, cell.Y)
        End Sub

        Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
            ' Mono raises this while the edited value is not yet in the cell; it is raised once the
            ' value is there, as on Windows.
            If IsCurrentCellInEditMode Then
                validatedCell = e
            Else
                MyBase.OnCellValidated(e)
            End If
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            If validatedCell IsNot Nothing Then
                Dim validated As DataGridViewCellEventArgs = validatedCell
                validatedCell = Nothing
                busy += 1
                Try
                    MyBase.OnCellValidated(validated)
                Finally
                    EndBusy()
                End Try
            End If
            ' Within a move of the current cell, the row is done with once the move is; a row to be
            ' dropped once Mono's EndEdit, which goes on with its cell, is done.
            If addedRow >= 0 AndAlso e.RowIndex = addedRow Then
                If busy > 0 OrElse IsDropped() Then Later(AddressOf EndAddedRow) Else EndAddedRow()
            End If
        End Sub

        ''' <summary>
        ''' A row to be dropped is dropped as the current cell leaves it for another line, before
        ''' the list's position follows and commits it.
        ''' </summary>
        Protected Overrides Sub OnRowLeave(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnRowLeave(e)
            If addedRow >= 0 AndAlso e.RowIndex = addedRow AndAlso movingTo <> addedRow AndAlso addedRow < Manager.Count AndAlso IsDropped() Then EndAddedRow()
        End Sub

        Protected Overrides Sub OnRowEnter(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnRowEnter(e)
            If addedRow >= 0 AndAlso e.RowIndex <> addedRow Then Later(AddressOf EndAddedRow)
        End Sub

        ''' <summary>
        ''' Mono moves the current cell off a row that the list has removed to the row below while the grid
        ''' still shows it, and puts the list's position on that row's index, one row too far down in the list;
        ''' once the grid's rows are the list's again the position is the current row's, as on Windows.
        ''' </summary>
        Protected Overrides Sub OnRowsRemoved(ByVal e As DataGridViewRowsRemovedEventArgs)
            MyBase.OnRowsRemoved(e)
            If Manager Is Nothing OrElse CurrentRow Is Nothing OrElse CurrentRow.Index >= Manager.Count OrElse RowCount - If(MyBase.AllowUserToAddRows, 1, 0) <> Manager.Count Then Exit Sub
            Manager.Position = CurrentRow.Index
            ' Mono's current cell address stays on the row's old index until the cell is set again.
            If CurrentCellAddress.Y <> CurrentRow.Index Then CurrentCell = CurrentCell
        End Sub

        ''' <summary>
        ''' Mono cannot read an empty edit as a number: its EndEdit then fails, keeps the row and the focus
        ''' in the editing box. An edit left empty over no value changes nothing, as on Windows, so it is
        ''' cancelled and ended as EndEdit ends an edit.
        ''' </summary>
        Private Function EndEmptyEdit(Optional ByVal keepFocus As Boolean = True) As Boolean
            If Not IsCurrentCellInEditMode OrElse Convert.ToString(CurrentCell.EditedFormattedValue) <> "" OrElse Not IsDBNull(CurrentCell.Value) Then Return False
            CancelCellEdit(keepFocus)
            Return True
        End Function

        ''' <summary>
        ''' Cancels the edit, tells of its end and, unless the grid is being left, takes the focus back from the
        ''' editing box, as Windows does and Mono's CancelEdit does not.
        ''' </summary>
        Private Sub CancelCellEdit(Optional ByVal keepFocus As Boolean = True)
            CancelEdit()
            OnCellEndEdit(New DataGridViewCellEventArgs(CurrentCellAddress.X, CurrentCellAddress.Y))
            If keepFocus Then Focus()
        End Sub

        ''' <summary>
        ''' The current row is kept when the grid is left, as on Windows; a row left blank is dropped before
        ''' the click that left it acts. Mono takes the editing box away with the edit while the box still has
        ''' the focus and is still its container's active control: the focus would then go nowhere, and the
        ''' container would select another control in the middle of this change of focus. So the container is
        ''' done with the box and the focus is on the grid first, as the change of focus goes on to make them,
        ''' and the edit ends without taking the focus back.
        ''' </summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If EditingControl IsNot Nothing AndAlso EditingControl.Focused Then
                Dim container As ContainerControl = TryCast(GetContainerControl(), ContainerControl)
                If container IsNot Nothing AndAlso container.ActiveControl Is EditingControl Then
                    GetType(ContainerControl).GetField("active_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.SetValue(container, Nothing)
                End If
                GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")?.GetMethod("SetFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)?.Invoke(Nothing, {Handle})
            End If
            If EndEmptyEdit(False) Then EndAddedRow()
            EndEdit(DataGridViewDataErrorContexts.LeaveControl)
            If addedRow >= 0 AndAlso addedRow < Manager.Count AndAlso Not IsBlank(addedRow) Then EndAddedRow()
            MyBase.OnLeave(e)
        End Sub

        Public Property PassEnterToNextCol As Boolean
        Public Property NextColNotReadonly As Boolean
        Public Property p_displayrownum As Boolean
        Public Property p_rowcount As Integer
        Public Property P_columncount As Integer
        Public Property p_RemoveZeros As Boolean

        ''' <summary>
        ''' Moves to the next visible column, read-only ones skipped when NextColNotReadonly is set,
        ''' and on to the next row after the last.
        ''' </summary>
        Public Sub MoveToNextCol()
            If CurrentCell Is Nothing Then Exit Sub
            Dim r As Integer = CurrentCell.RowIndex
            Dim c As Integer = CurrentCell.ColumnIndex
            Do
                c += 1
                If c >= ColumnCount Then
                    c = 0
                    r += 1
                    If r >= RowCount Then Exit Sub
                End If
                If Columns(c).Visible AndAlso Not (NextColNotReadonly AndAlso (Columns(c).ReadOnly OrElse Rows(r).ReadOnly)) Then Exit Do
            Loop
            CurrentCell = Me(c, r)
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If PassEnterToNextCol AndAlso keyData = Keys.Enter Then
                EndEdit()
                MoveToNextCol()
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If e.KeyData = Keys.Escape AndAlso IsCurrentCellInEditMode Then
                CancelCellEdit()
                Return True
            End If
            If e.KeyCode = Keys.Enter Then EndEmptyEdit()
            If PassEnterToNextCol AndAlso e.KeyData = Keys.Enter Then
                MoveToNextCol()
                Return True
            End If
            ' Enter on the added row goes down to the entry line once it is shown again below, as on Windows;
            ' Mono, with the entry line hidden, finds no line below and stays.
            If e.KeyData = Keys.Enter AndAlso addedRow >= 0 AndAlso CurrentCellAddress.Y = addedRow AndAlso MyBase.ProcessDataGridViewKey(e) Then
                If addedRow < 0 AndAlso NewRowIndex >= 0 Then CurrentCell = Me(CurrentCellAddress.X, NewRowIndex)
                Return True
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ''' <summary>
        ''' A button's shortcut (Alt and its letter) acts as a click of the button, which on Windows first
        ''' validates the grid: an edit is ended and its value committed before the click acts, and where it
        ''' can't be committed the shortcut does nothing. Mono clicks at once.
        ''' </summary>
        Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
            If EndEmptyEdit() Then EndAddedRow()
            If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return True
            Return MyBase.ProcessDialogChar(charCode)
        End Function

        ''' <summary>
        ''' As on Windows, the current cell is entered when the grid gets the focus, so that its handlers
        ''' see the value the user starts from. Mono enters a cell only when the current cell moves, and
        ''' passes the focus to the next control for a moment when an edit ends: the cell is entered if
        ''' the grid still has the focus once the queued messages are handled.
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            Later(Sub() If ContainsFocus AndAlso CurrentCell IsNot Nothing Then OnCellEnter(New DataGridViewCellEventArgs(CurrentCellAddress.X, CurrentCellAddress.Y)))
        End Sub

        Protected Overrides Sub OnCellEnter(ByVal e As DataGridViewCellEventArgs)
            ' Mono enters a cell while the form is still being built; as on Windows, no cell is
            ' entered before the grid is on screen.
            If IsHandleCreated Then MyBase.OnCellEnter(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            If p_RemoveZeros AndAlso (TypeOf e.Value Is Decimal OrElse TypeOf e.Value Is Double) Then
                e.Value = CDec(e.Value).ToString("0.############")
                e.FormattingApplied = True
            End If
            MyBase.OnCellFormatting(e)
        End Sub

        Protected Overrides Sub OnRowPostPaint(ByVal e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            If p_displayrownum AndAlso RowHeadersVisible Then
                TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, Font,
                    New Rectangle(e.RowBounds.Left, e.RowBounds.Top, RowHeadersWidth - 4, e.RowBounds.Height),
                    RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A click on a form's background, or on a greyed box, which Mono hands to the form beneath it, leaves the
    ''' focus and an open edit where they were, as on Windows; Mono's form selects its first control. A click on a
    ''' form without the focus goes on, as it activates the form.
    ''' </summary>
    Friend Class FormClick
        Implements IMessageFilter

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Return m.Msg = &H201 AndAlso TypeOf Control.FromHandle(m.HWnd) Is Form AndAlso Control.FromHandle(m.HWnd).ContainsFocus
        End Function
    End Class

    ''' <summary>A horizontal rule line.</summary>
    Public Class lineX
        Inherits Control
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height \ 2, Width, Height \ 2)
        End Sub
    End Class

    ''' <summary>A vertical rule line.</summary>
    Public Class lineY
        Inherits Control
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, Width \ 2, 0, Width \ 2, Height)
        End Sub
    End Class

End Namespace
