' Edits the single SysConfig settings row through a table adapter and binding source, plus a
' printer name kept in My.Settings. Load fills the table, adds a blank row if none exists, and
' records the starting o1 value and landscape choice. Save checks the printer, writes the check
' box values to the row, asks for confirmation when o1 changed and recipes exist, updates the
' database, then reloads SysOptionTB from it. The report combo box shows a description and preview
' image; a real change from the dropdown also presets page size and orientation. Opening, saving
' and closing each pass an entry to addlog.
Imports System.Data.SqlClient

Public Class SysConfig

    ''' <summary>
    ''' Holds ComboBox1.SelectedIndex as text, set on Enter and after each dropdown change, so
    ''' DropDownClosed can tell whether the selection really changed.
    ''' </summary>
    Dim oldval As String '用于下拉菜单
    ''' <summary>
    ''' The o1 value as loaded; Button2 compares the current row value against it to decide whether
    ''' existing recipes need a confirmation.
    ''' </summary>
    Dim OldOption_o1 As Boolean

    ''' <summary>
    ''' Fires on any selection change, including programmatic ones, so it only updates label, image
    ''' and panel and never touches page size or orientation.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Panel1 is shown for Report01 to Report03 and Report07 and hidden for Report04 to
        ' Report06.
        Select Case ComboBox1.SelectedItem
            Case "Report01.rdlc"
                lab_report.Text = "使用80列二等份打印纸，分2列，针式打印机"
                PictureBox1.Image = My.Resources.report01
                Me.Panel1.Visible = True
            Case "Report02.rdlc"
                lab_report.Text = "使用80列二等份打印纸，针式打印机"
                PictureBox1.Image = My.Resources.report02
                Me.Panel1.Visible = True
            Case "Report03.rdlc"
                lab_report.Text = "80列一等分，使用针式打印机"
                PictureBox1.Image = My.Resources.report03
                Me.Panel1.Visible = True
            Case "Report04.rdlc"
                lab_report.Text = "A4纸，可使用激光、针式、喷墨打印机"
                PictureBox1.Image = My.Resources.report04
                Me.Panel1.Visible = False
            Case "Report05.rdlc"
                lab_report.Text = "A5纸，可使用激光、针式、喷墨打印机"
                PictureBox1.Image = My.Resources.report05
                Me.Panel1.Visible = False
            Case "Report06.rdlc"
                lab_report.Text = "A5纸，可使用激光、针式、喷墨打印机,详细内容"
                PictureBox1.Image = My.Resources.report06
                Me.Panel1.Visible = False
            Case "Report07.rdlc"
                lab_report.Text = "80列二等份，分2列，针式打印机,详细内容"
                PictureBox1.Image = My.Resources.report07
                Me.Panel1.Visible = True
            ' Any other item leaves label, image and panel as they were.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Only the printer name is kept from the dialog; other settings chosen there are dropped.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim PrintDialog1 As New PrintDialog
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            txt_printerName.Text = PrintDialog1.PrinterSettings.PrinterName
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub SysConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string must be set before Fill, which opens the connection.
        Me.SysConfigTableAdapter.Connection.ConnectionString = getcnnstr()
        Me.SysConfigTableAdapter.Fill(Me.DyeDb.SysConfig)
        ' With no stored row, a new one is added so Current is never Nothing for the field lookups
        ' below and the later Update inserts it.
        If Me.SysConfigBindingSource.Count = 0 Then
            Me.SysConfigBindingSource.AddNew()
        End If
        OldOption_o1 = isnull(Me.SysConfigBindingSource.Current("o1"), False)
        ' The printer name comes from user settings, not from the database row.
        txt_printerName.Text = My.Settings.PrintName
        ' Landscape selects RadioButton1; anything else, with isnull given False as fallback,
        ' selects RadioButton2.
        If isnull(Me.SysConfigBindingSource.Current("Landscape"), False) Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If

        addlog(Me.Text, "打开", "")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim logText As String
        ' An empty printer name stops the save before anything is written.
        If isnull(txt_printerName.Text, "") = "" Then
            MsgBox("请选择打印机", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If
        ' Under Mono a quick second click ticks a box without giving it the focus, so its binding
        ' is never validated: each box's value goes to the row here, as Windows does on a click.
        For Each box As CheckBox In {CheckBox1, check1, check2, check3, check4, check5}
            box.DataBindings(0).WriteValue()
        Next
        ' The recipe check runs only when o1 differs from its loaded value; answering No exits
        ' before the database update, though the check box values are already in the row in
        ' memory.
        If OldOption_o1 <> isnull(Me.SysConfigBindingSource.Current("o1"), False) Then
            Using sqlcnn As New SqlConnection(cnnstr)
                Using sqlcmd As New SqlCommand("select count(*) from Recipe", sqlcnn)
                    sqlcnn.Open()
                    If sqlcmd.ExecuteScalar > 0 Then
                        If MsgBox("系统内已输入配方，更改助剂的计算方法，会影响现有配方内的助剂" & vbCr & vbCr & "稍后请自行检查配方内的助剂。" & vbCr & vbCr & "确实要更改吗？", vbQuestion + vbYesNo, "请确认") = vbYes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End Using
            End Using
        End If
        My.Settings.PrintName = txt_printerName.Text
        If RadioButton1.Checked = True Then
            Me.SysConfigBindingSource.Current("Landscape") = True
        Else
            Me.SysConfigBindingSource.Current("Landscape") = False
        End If
        ' EndEdit commits pending bound edits, including the Landscape value set just above, so
        ' Update sees them.
        Me.SysConfigBindingSource.EndEdit()
        Me.SysConfigTableAdapter.Update(Me.DyeDb.SysConfig)
        ' SysOptionTB is cleared and refilled from sysconfig so it matches what was just saved.
        Using sqlconn1 As New SqlConnection(getcnnstr)
            Using sqlcmd As New SqlCommand("select * from sysconfig", sqlconn1)
                sqlconn1.Open()
                Dim dr As SqlDataReader = sqlcmd.ExecuteReader
                SysOptionTB.Clear()
                SysOptionTB.Load(dr)
            End Using
        End Using

        '记入日志
        logText = ""
        ' Example: check1 and check3 ticked, printer P1, Report04.rdlc selected gives
        ' "1,3,P1,Report04.rdlc"; with check1 clear and check2 ticked the text starts with ",2".
        ' CheckBox1 is not logged.
        If check1.Checked = True Then
            logText = logText & "1"
        End If
        If check2.Checked = True Then
            logText = logText & ",2"
        End If
        If check3.Checked = True Then
            logText = logText & ",3"
        End If
        If check4.Checked = True Then
            logText = logText & ",4"
        End If
        If check5.Checked = True Then
            logText = logText & ",5"
        End If
        logText = logText & "," & txt_printerName.Text
        logText = logText + ("," + ComboBox1.SelectedItem)
        addlog(Me.Text, "保存", logText)
        ' Closing raises Closed, which logs the close entry.
        Me.Close()
    End Sub

    Private Sub SysConfig_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        addlog(Me.Text, "关闭", "")
    End Sub

    Private Sub ComboBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Enter
        ' Stores the index on entry so a dropdown that reselects the same item is ignored.
        oldval = ComboBox1.SelectedIndex
    End Sub

    Private Sub ComboBox1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDownClosed
        ' Example: entered at index 3, user picks index 3 again, nothing changes; picks index 0,
        ' oldval becomes "0" and the Report01 presets below overwrite the size fields.
        If oldval = ComboBox1.SelectedIndex Then
            Exit Sub
        Else
            oldval = ComboBox1.SelectedIndex
        End If
        Select Case ComboBox1.SelectedItem
            Case "Report01.rdlc"
                lab_report.Text = "使用80列二等份打印纸，分2列，针式打印机"
                PictureBox1.Image = My.Resources.report01
                ' Report01 to Report03 and Report07 get a fixed custom size in cm and portrait
                ' orientation. Report04 to Report06 hide the size panel.
                Me.txt_PageWidth.Text = 21.5
                Me.txt_PageHeight.Text = 13.94
                Me.SysConfigBindingSource.Current("PageName") = "Custom"
                ' Save writes Landscape from RadioButton1, so checking RadioButton2 stores
                ' portrait.
                Me.RadioButton2.Checked = True
                Me.Panel1.Visible = True
            Case "Report02.rdlc"
                lab_report.Text = "使用80列二等份打印纸，针式打印机"
                PictureBox1.Image = My.Resources.report02
                Me.txt_PageWidth.Text = 21.5
                Me.txt_PageHeight.Text = 13.94
                Me.SysConfigBindingSource.Current("PageName") = "Custom"
                Me.RadioButton2.Checked = True
                Me.Panel1.Visible = True
            Case "Report03.rdlc"
                lab_report.Text = "80列一等分，使用针式打印机"
                PictureBox1.Image = My.Resources.report03
                Me.txt_PageWidth.Text = 21.5
                ' Report03 uses a full sheet, twice the 13.94 height of the half-sheet reports.
                Me.txt_PageHeight.Text = 27.88
                Me.SysConfigBindingSource.Current("PageName") = "Custom"
                Me.RadioButton2.Checked = True
                Me.Panel1.Visible = True
            Case "Report04.rdlc"
                lab_report.Text = "A4纸，可使用激光、针式、喷墨打印机"
                PictureBox1.Image = My.Resources.report04
                ' Report04 to Report06 leave page size, PageName and orientation unchanged.
                Me.Panel1.Visible = False
            Case "Report05.rdlc"
                lab_report.Text = "A5纸，可使用激光、针式、喷墨打印机"
                PictureBox1.Image = My.Resources.report05
                Me.Panel1.Visible = False
            Case "Report06.rdlc"
                lab_report.Text = "A5纸，可使用激光、针式、喷墨打印机,详细内容"
                PictureBox1.Image = My.Resources.report06
                Me.Panel1.Visible = False
            Case "Report07.rdlc"
                lab_report.Text = "80列二等份，分2列，针式打印机,详细内容"
                PictureBox1.Image = My.Resources.report07
                Me.txt_PageWidth.Text = 21.5
                Me.txt_PageHeight.Text = 13.94
                Me.SysConfigBindingSource.Current("PageName") = "Custom"
                Me.RadioButton2.Checked = True
                Me.Panel1.Visible = True
            ' Unknown items apply no presets, though oldval has already been updated.
            Case Else
        End Select
    End Sub

End Class
