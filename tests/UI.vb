Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' Runs a test as a user would: on a thread of its own with the forms, answering each dialog as
''' it opens (message boxes are noted and closed with OK unless an answer is queued).
''' </summary>
Public Module UI
    ''' <summary>Queued answers: for a form type, for a message box ("message"), or for any other dialog ("").</summary>
    Private ReadOnly answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly seen As New HashSet(Of Form)
    ''' <summary>The text of every message box shown in this test.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>The tests' own database, behind a SQL Server stand-in of their own on port 1434.</summary>
    Public Const TestDatabase As String = "Data Source=127.0.0.1,1434;Initial Catalog=dyeing_test;User ID=sa;Password=dyeing;Pooling=false"

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Global.dyeing.My.MySettings.Default("cnnstring") = TestDatabase
        answers.Clear()
        Messages.Clear()
        Dim t As New Threading.Thread(
            Sub()
                Dim timer As New Timer With {.Interval = 40}
                AddHandler timer.Tick, AddressOf Tick
                ' An exception in a form's message handling fails the test, where the program would end.
                Dim thrown As Threading.ThreadExceptionEventHandler = Sub(s, e) failure = If(failure, e.Exception)
                AddHandler Application.ThreadException, thrown
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = If(failure, ex)
                End Try
                timer.Stop()
                RemoveHandler Application.ThreadException, thrown
                For Each f As Form In Application.OpenForms.Cast(Of Form).Concat(seen).ToList()
                    f.Dispose()
                Next
                seen.Clear()
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("the test's forms did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message & " (messages: " & String.Join(" | ", Messages) & ")", failure)
    End Sub

    ''' <summary>The next dialog that is not a message box (an input box) is handed to the answer.</summary>
    Public Sub Answer(ByVal handler As Action(Of Form))
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))("", handler))
    End Sub

    ''' <summary>The next dialog, of type T, is handed to the answer.</summary>
    Public Sub Answer(Of T As Form)(ByVal handler As Action(Of T))
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(GetType(T).Name, Sub(f) handler(DirectCast(f, T))))
    End Sub

    ''' <summary>The next message box is closed with the result (other message boxes get OK).</summary>
    Public Sub AnswerMessage(ByVal result As DialogResult)
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))("message", Sub(f) f.DialogResult = result))
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        ' A closed dialog is its opener's to dispose.
        seen.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse seen.Contains(f) Then Continue For
            seen.Add(f)
            Dim box As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim kind As String = If(box IsNot Nothing, "message", f.GetType().Name)
            If box IsNot Nothing Then Messages.Add(CStr(box.GetValue(f)))
            If answers.Count > 0 AndAlso (answers.Peek().Key = kind OrElse (answers.Peek().Key = "" AndAlso box Is Nothing)) Then
                ' Run from the dialog's own message loop, not from the timer: a dialog that the answer
                ' opens gets its timer ticks too.
                Dim handler As Action(Of Form) = answers.Dequeue().Value
                Dim dialog As Form = f
                f.BeginInvoke(New MethodInvoker(Sub() handler(dialog)))
            Else
                f.DialogResult = If(box IsNot Nothing, DialogResult.OK, DialogResult.Cancel)
            End If
        Next
    End Sub

    ''' <summary>Types the text into the dialog's text box and presses its OK button.</summary>
    Public Sub EnterText(ByVal f As Form, ByVal text As String)
        Dim all As New List(Of Control)
        Dim add As Action(Of Control) = Sub(c)
                                            all.Add(c)
                                            For Each child As Control In c.Controls
                                                add(child)
                                            Next
                                        End Sub
        add(f)
        all.OfType(Of TextBox)().First().Text = text
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "").ToUpper() = "OK").PerformClick()
    End Sub

    ''' <summary>Types the value into the box and leaves it: its bindings take the value.</summary>
    Public Sub Type(ByVal box As Control, ByVal value As String)
        box.Text = value
        For Each b As Binding In box.DataBindings
            b.WriteValue()
        Next
    End Sub

    ''' <summary>Types into the cell, then leaves it (row -1: the entry line).</summary>
    Public Sub TypeInCell(ByVal g As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal value As String)
        g.CurrentCell = g(column, row)
        g.BeginEdit(True)
        g.EditingControl.Text = value
        g.CurrentCell = g(If(column = 0, 1, 0), g.CurrentCellAddress.Y)
        Application.DoEvents()
    End Sub

    ''' <summary>A left-button click at the point of the control's window, as the message loop delivers it.</summary>
    Public Sub Click(ByVal window As Control, ByVal at As Point)
        Dim xplatUI As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msg As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post As MethodInfo = xplatUI.GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        post.Invoke(Nothing, {window.Handle, [Enum].ToObject(msg, &H201), New IntPtr(1), New IntPtr(at.Y << 16 Or at.X)})
        post.Invoke(Nothing, {window.Handle, [Enum].ToObject(msg, &H202), IntPtr.Zero, New IntPtr(at.Y << 16 Or at.X)})
        Application.DoEvents()
    End Sub

    ''' <summary>Signs in as the base user through the sign-in dialog's own check.</summary>
    Public Sub SignIn()
        Dim f As New Login
        Assert.True(f.CheckLogin("admin", "123"))
    End Sub

    ''' <summary>A value read straight from the test database.</summary>
    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using cnn As New SqlConnection(getcnnstr()), cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cnn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Another user saves at about the same time: just after each insert of the colour no into the
    ''' table, a session of its own (through dblink) runs the insert given.
    ''' </summary>
    Public Sub AnotherUserInsertsAfter(ByVal table As String, ByVal colorNo As String, ByVal insert As String)
        Scalar("create extension if not exists dblink")
        Scalar("create or replace function another_user() returns trigger language plpgsql as $f$ begin " &
               "perform dblink_exec('host=127.0.0.1 port=5433 user=postgres dbname=' || current_database(), tg_argv[0]); return null; end $f$")
        Scalar(String.Format("create or replace trigger another_user after insert on {0} for each row when (new.ColorNo = '{1}') execute function another_user('{2}')", table, colorNo, insert.Replace("'", "''")))
    End Sub

    ''' <summary>
    ''' Presses save with the line's dyestuff gone, so that the save fails after the sheet's header
    ''' is written, then again with it back while another user saves a sheet.
    ''' </summary>
    Public Sub SaveSheetAgainAfterAFailure(ByVal save As Button, ByVal line As Object, ByVal colorNo As String)
        Dim dyeId As Object = line("DyeID")
        line("DyeID") = 99999
        save.PerformClick()
        Assert.StartsWith("保存失败", Messages.Last())
        line("DyeID") = dyeId
        AnotherUserInsertsAfter("Process", colorNo, "insert into Process (FormNo, FormCategory, ColorNo) values ('OTHER', 1, 'OTHER')")
        save.PerformClick()
    End Sub

    ''' <summary>
    ''' A double-click on line 1's row header, as Windows reports it (column -1), to the form's
    ''' handlers of the grids named; Mono reports none.
    ''' </summary>
    Public Sub DoubleClickRowHeader(ByVal f As Form, ParamArray grids() As String)
        For Each g As String In grids
            f.GetType().GetMethod(g & "_CellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New DataGridViewCellEventArgs(-1, 0)})
        Next
    End Sub

    ''' <summary>A colour no of its own for this run.</summary>
    Public Function Unique(ByVal prefix As String) As String
        Return prefix & "-" & Now.Ticks Mod 10000000
    End Function

    ''' <summary>A new recipe of the colour no with one dye line in step 1; returns its id.</summary>
    Public Function AddRecipe(ByVal colorNo As String) As Integer
        Scalar("insert into Recipe (ColorNo, CusID, MatID, ProdColorID, Temp1, Time1, RecRemarks) values (@p0, 1, 1, 1, '60', '40', '测试')", colorNo)
        Dim id As Integer = Scalar("select max(Recid) from Recipe")
        Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID, BasicQyt, Proportion, ActualQyt) values (@p0, 1, 1, 1, 2, 100, 2)", id)
        Scalar("insert into RecipeDetail (RecID, Step, RowNo, DyeID, BasicQyt, Proportion, ActualQyt) values (@p0, 2, 1, 5, null, 3, null)", id)
        Return id
    End Function
End Module
