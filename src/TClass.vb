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
            If PassEnterToNextCol AndAlso e.KeyData = Keys.Enter Then
                MoveToNextCol()
                Return True
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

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
