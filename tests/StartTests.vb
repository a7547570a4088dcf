''' <summary>The start: sign-in and the main window's sheets by form number.</summary>
Public Class StartTests

    <Fact>
    Public Sub WrongPasswordIsRefusedAndTheRightOneSignsIn()
        ' UI.Run runs the body on an STA thread of its own. Its timer notes each message box's
        ' text in UI.Messages and closes the box with OK, so a wrong sign-in can be checked
        ' without anyone clicking.
        UI.Run(Sub()
                   Dim f As New Login
                   f.Show()
                   f.txt_UserName.Text = "admin"
                   f.txt_Password.Text = "wrong"
                   f.btn_OK.PerformClick()
                   ' The refused sign-in shows exactly one message box, and the form stays open
                   ' with no OK result, so the second try below goes through the same instance.
                   Assert.Equal({"用户名或密码错误"}, UI.Messages)
                   Assert.NotEqual(DialogResult.OK, f.DialogResult)
                   f.txt_Password.Text = "123"
                   f.btn_OK.PerformClick()
                   Assert.Equal(DialogResult.OK, f.DialogResult)
                   ' A successful sign-in also fills the shared LoginUserName, the users table in
                   ' DBset and a one-row SysOptionTB; the next three asserts check each of them.
                   Assert.Equal("admin", LoginUserName)
                   Assert.True(DBset.Tables("users").Rows(0)("b11"))
                   Assert.Equal(1, SysOptionTB.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub FormNumberOpensItsSheetAndAnUnknownOneIsRefused()
        UI.Run(Sub()
                   UI.SignIn()
                   ' "&" binds looser than Mod, so this is "GYS" followed by the last nine digits
                   ' of the ticks (ticks ending 123456789 give "GYS123456789"), which keeps this
                   ' run's sheet apart from earlier rows.
                   Dim formNo As String = "GYS" & Now.Ticks Mod 1000000000
                   ' UI.Scalar binds formNo to @p0 and returns the identity value that
                   ' IDENT_CURRENT gives for the row just inserted.
                   Dim id As Integer = UI.Scalar("insert into Process (FormNo, FormCategory, ProcDate, ColorNo, Weight) values (@p0, 1, GETDATE(), 'S-1', 10); select IDENT_CURRENT('Process')", formNo)
                   Dim main As New Main
                   ' This answer goes to the next dialog that is not a message box, the input box
                   ' that OpenSavedSheet shows.
                   UI.Answer(Sub(f) UI.EnterText(f, "NOSUCH"))
                   main.OpenSavedSheet(1)
                   ' The refusal is a message box, so it takes no queued answer and is closed with
                   ' OK.
                   Assert.Equal({"没有这个单号：NOSUCH"}, UI.Messages)
                   Dim opened As Integer = -1
                   ' Two answers are queued in opening order: first the input box gets the real
                   ' number, then the Process_Add sheet it opens records its ProcID and closes.
                   UI.Answer(Sub(f) UI.EnterText(f, formNo))
                   UI.Answer(Of Process_Add)(Sub(f)
                                                 opened = f.ProcID
                                                 f.Close()
                                             End Sub)
                   main.OpenSavedSheet(1)
                   Assert.Equal(id, opened)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosedDialogsAreDisposedAndLeaveNothingForTheFinalizer()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim dialogs As List(Of Form) = OpenAndCloseDialogs()
                   Assert.All(dialogs, Sub(f) Assert.True(f.IsDisposed, f.Name & " is left undisposed"))
                   ' Only references are dropped here. Two rounds of collection let the finalizers
                   ' of anything left undisposed run inside this test.
                   dialogs.Clear()
                   For i As Integer = 1 To 2
                       GC.Collect()
                       GC.WaitForPendingFinalizers()
                   Next
                   ' A fresh recipe list must still open and show after the collection.
                   Dim list As New Recipe
                   list.Show()
                   Assert.True(list.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' As the main window opens them: the recipe list, from it a new recipe with a check message
    ''' and a picker; all closed. Returns them.
    ''' </summary>
    Private Shared Function OpenAndCloseDialogs() As List(Of Form)
        Dim dialogs As New List(Of Form)
        Dim main As New Main
        main.Show()
        ' Each answer is queued inside the handler of the dialog that opens the next one, so the
        ' queue always matches the order in which the dialogs appear.
        UI.Answer(Of Recipe)(Sub(list)
                                 dialogs.Add(list)
                                 UI.Answer(Of Recipe_Add)(Sub(f)
                                                              dialogs.Add(f)
                                                              UI.Answer(Of Cus)(Sub(c)
                                                                                    dialogs.Add(c)
                                                                                    c.btn_OK.PerformClick()
                                                                                End Sub)
                                                              ' The check message that the save raises is a
                                                              ' message box, so it is closed with OK and takes no
                                                              ' answer.
                                                              f.Button4.PerformClick()
                                                              f.btn_Save.PerformClick()
                                                              f.Close()
                                                          End Sub)
                                 list.btn_add.PerformClick()
                                 list.Close()
                             End Sub)
        main.mnu_Recipe.PerformClick()
        main.Close()
        ' The main window is added only after Close, so the disposal check covers it as well.
        dialogs.Add(main)
        Return dialogs
    End Function
End Class
