Imports System.Data.SqlClient

''' <summary>
''' The sign-in dialog: the user's name and password are checked against the users table.
''' </summary>
Public Class Login

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        If CheckLogin(txt_UserName.Text.Trim, txt_Password.Text) Then
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox("用户名或密码错误", vbExclamation, "提示")
            txt_Password.SelectAll()
            txt_Password.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On a right pair, sets the connection string, the user's rights row in DBset's "users",
    ''' LoginUserName and the system options, and logs the sign-in.
    ''' </summary>
    Function CheckLogin(ByVal UserName As String, ByVal Password As String) As Boolean
        Dim users As New DataTable("users")
        Using cnn As New SqlConnection(getcnnstr()),
            da As New SqlDataAdapter("select * from users where UserName = @UserName and Password = @Password", cnn)
            da.SelectCommand.Parameters.AddWithValue("@UserName", UserName)
            da.SelectCommand.Parameters.AddWithValue("@Password", Password)
            da.Fill(users)
            If users.Rows.Count = 0 Then Return False
            If DBset.Tables.Contains("users") Then DBset.Tables.Remove("users")
            DBset.Tables.Add(users)
            LoginUserName = users.Rows(0)("UserName")
            Using cmd As New SqlCommand("select * from SysConfig", cnn)
                cnn.Open()
                SysOptionTB.Clear()
                SysOptionTB.Load(cmd.ExecuteReader())
            End Using
        End Using
        addlog(Me.Text, "登录", "")
        Return True
    End Function
End Class
