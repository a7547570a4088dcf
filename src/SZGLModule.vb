Imports System.Data.SqlClient

''' <summary>
''' What every form shares: the connection string, the signed-in user and his rights, the system
''' options, the operation log and the wait window.
''' </summary>
Public Module SZGLModule
    Public cnnstr As String = ""
    Public LoginUserName As String = ""
    ''' <summary>Table "users" holds the signed-in user's row.</summary>
    Public DBset As New DataSet
    ''' <summary>The SysConfig row.</summary>
    Public SysOptionTB As New DataTable("SysConfig")
    Public waitfrm_exit As Boolean

    Public Function getcnnstr() As String
        cnnstr = My.Settings.cnnstring
        Return cnnstr
    End Function

    ''' <summary>
    ''' The default for Nothing, DBNull or an empty string, else the value.
    ''' </summary>
    Public Function isnull(ByVal value As Object, ByVal defaultvalue As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso value = "") Then Return defaultvalue
        Return value
    End Function

    ''' <summary>Rounds half away from zero.</summary>
    Public Function round(ByVal value As Object, ByVal places As Integer) As Decimal
        Return Math.Round(CDec(value), places, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>Writes one row of the operation log.</summary>
    Public Sub addlog(ByVal form As String, ByVal action As String, ByVal content As String)
        Using cnn As New SqlConnection(getcnnstr()),
            cmd As New SqlCommand("insert into OperationLog (UserName, LogTime, FormName, Action, Content) values (@UserName, GETDATE(), @FormName, @Action, @Content)", cnn)
            cmd.Parameters.AddWithValue("@UserName", LoginUserName)
            cmd.Parameters.AddWithValue("@FormName", form)
            cmd.Parameters.AddWithValue("@Action", action)
            cmd.Parameters.AddWithValue("@Content", isnull(content, ""))
            cnn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Shows a small wait window with the message on the calling thread until waitfrm_exit is
    ''' True. With flag set the window stays on top of the others.
    ''' </summary>
    Public Sub showprogressbar(ByVal message As String, ByVal flag As Boolean)
        Dim f As New Form With {.FormBorderStyle = FormBorderStyle.FixedSingle, .ControlBox = False, .ShowInTaskbar = False,
            .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(320, 90), .TopMost = flag, .Text = "请稍候"}
        f.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Top, .Height = 30, .TextAlign = ContentAlignment.MiddleCenter})
        f.Controls.Add(New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Dock = DockStyle.Bottom, .Height = 20})
        f.Show()
        Do Until waitfrm_exit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        f.Close()
        f.Dispose()
    End Sub
End Module
