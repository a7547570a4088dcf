' Drives the custom text box and grid through their protected key handlers, reached by reflection.
' It checks that the number boxes drop characters outside their input rules. It also checks that
' Enter moves focus to the next control, and moves the grid to the next cell that is not
' read-only.
Imports System.Reflection

''' <summary>The TClass controls: the input rules of P_ValueType and the Enter moves.</summary>
Public Class ControlsTests

    ''' <summary>Types each character as a key press; a character the box refuses is dropped.</summary>
    Private Shared Sub TypeInto(ByVal box As TClass.text, ByVal s As String)
        ' OnKeyPress is protected, so reflection calls it as a real key press would; the box marks
        ' a refused character by setting Handled.
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c As Char In s
            Dim e As New KeyPressEventArgs(c)
            onKeyPress.Invoke(box, {e})
            ' Calling the handler does not change the text, so an accepted character is inserted
            ' at the caret through SelectedText.
            If Not e.Handled Then box.SelectedText = c
        Next
    End Sub

    <Fact>
    Public Sub WeightTakesNumbersWithAtMostItsDecimalsAndPiecesWholeNumbers()
        UI.Run(Sub()
                   Dim f As New Process_Add
                   f.txt_weight.p_decimal = 2
                   ' With two decimals, each character is checked in turn: the minus, 1 and 2
                   ' stay; a is dropped; the first point stays; 3 stays; the second point is
                   ' dropped; 4 stays; 5 and 6 would make a third decimal and are dropped, leaving
                   ' -12.34.
                   TypeInto(f.txt_weight, "-12a.3.456")
                   Assert.Equal("-12.34", f.txt_weight.Text)
                   ' The pieces box refuses the minus, the point and the letter, leaving 125.
                   TypeInto(f.txt_pieces, "1-2.5x")
                   Assert.Equal("125", f.txt_pieces.Text)
                   ' The remarks box takes every character as typed.
                   TypeInto(f.txt_remarks, "a.b-1")
                   Assert.Equal("a.b-1", f.txt_remarks.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextControlAndTheNextEditableColumn()
        UI.Run(Sub()
                   Dim f As New Login
                   f.Show()
                   f.txt_UserName.Focus()
                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txt_UserName, {New KeyEventArgs(Keys.Enter)})
                   Assert.Same(f.txt_Password, f.ActiveControl)

                   ' Column 1 is read-only, so Enter from column 0 skips it to column 2. Enter
                   ' from the last column wraps to column 0 of the next row, which exists because
                   ' two rows are added.
                   Dim g As New TClass.grid With {.PassEnterToNextCol = True, .NextColNotReadonly = True}
                   f.Controls.Add(g)
                   g.Columns.Add("a", "a")
                   g.Columns.Add("b", "b")
                   g.Columns.Add("c", "c")
                   g.Columns(1).ReadOnly = True
                   g.Rows.Add(2)
                   g.CurrentCell = g(0, 0)
                   ' ProcessDataGridViewKey is the grid's protected key dispatcher, so Enter is
                   ' handled as the grid itself would handle it.
                   Dim processKey As MethodInfo = GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.NonPublic Or BindingFlags.Instance)
                   processKey.Invoke(g, {New KeyEventArgs(Keys.Enter)})
                   Assert.Equal(2, g.CurrentCell.ColumnIndex)
                   processKey.Invoke(g, {New KeyEventArgs(Keys.Enter)})
                   Assert.Equal(New Point(0, 1), g.CurrentCellAddress)
               End Sub)
    End Sub
End Class
