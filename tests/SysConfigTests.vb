Imports System.Reflection

''' <summary>System settings: the o1 confirmation, a preset report layout, the saved and reloaded options.</summary>
Public Class SysConfigTests

    <Fact>
    Public Sub SettingsAreSavedAndTheSharedOptionsReloaded()
        UI.Run(Sub()
                   UI.SignIn()
                   ' A recipe must exist so that changing o1 raises the confirmation.
                   UI.AddRecipe(UI.Unique("SC"))
                   Try
                       Dim f As New SysConfig
                       f.Show()
                       f.txt_printerName.Text = "PDF"
                       ' Changing o1 while recipes exist asks first; No saves nothing.
                       f.CheckBox1.Checked = Not f.CheckBox1.Checked
                       ' WriteValue pushes the tick into the bound source without a focus change,
                       ' as leaving the box would.
                       f.CheckBox1.DataBindings(0).WriteValue()
                       UI.AnswerMessage(DialogResult.No)
                       f.Button2.PerformClick()
                       Assert.StartsWith("系统内已输入配方", UI.Messages.Last())
                       ' This assumes o1 was false before the test; the No answer leaves the
                       ' stored value as it was.
                       Assert.Equal(False, UI.Scalar("select o1 from SysConfig"))
                       ' o1 is set back to false so that the later save does not ask again.
                       f.CheckBox1.Checked = False
                       f.CheckBox1.DataBindings(0).WriteValue()

                       f.TabControl1.SelectedIndex = 1
                       f.ComboBox1.Focus()
                       ' Report07, on the paper of Report01, shows the size panel with its size.
                       For Each report As String In {"Report07.rdlc", "Report01.rdlc"}
                           f.ComboBox1.SelectedItem = report
                           ' This calls the protected OnDropDownClosed through reflection, as
                           ' closing the list would, since that is where the form reacts to the
                           ' report picked.
                           GetType(ComboBox).GetMethod("OnDropDownClosed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ComboBox1, {EventArgs.Empty})
                           ' Both reports must give the same width, height and panel, whichever is
                           ' picked first.
                           Assert.Equal({"21.5", "13.94", "True"}, {f.txt_PageWidth.Text, f.txt_PageHeight.Text, f.Panel1.Visible.ToString})
                       Next
                       f.ComboBox1.DataBindings(0).WriteValue()
                       f.RadioButton1.Checked = True
                       f.check1.Checked = True
                       f.check1.DataBindings(0).WriteValue()
                       ' A box ticked without ever getting the focus, as a quick second click leaves it under Mono.
                       f.check3.Checked = True
                       f.Button2.PerformClick()
                       ' The save is checked in three places: the table, the newest operation-log
                       ' entry, and the shared SysOptionTB in memory.
                       Assert.Equal(True, UI.Scalar("select AutoPrint from SysConfig"))
                       Assert.Equal("1,3,PDF,Report01.rdlc", UI.Scalar("select Content from OperationLog where FormName = '系统选项' and Action = '保存' order by LogID desc limit 1"))
                       Assert.Equal({"Custom", "True", "True", "Report01.rdlc"}, {SysOptionTB.Rows(0)("PageName"), SysOptionTB.Rows(0)("Landscape"), SysOptionTB.Rows(0)("MustProdColor"), SysOptionTB.Rows(0)("ReportName")}.Select(Function(v) v.ToString))
                       ' CDec makes the stored number comparable to the decimal 21.5, whatever
                       ' numeric type the provider returns.
                       Assert.Equal(21.5D, CDec(UI.Scalar("select PageWidth from SysConfig")))
                       Assert.Equal("PDF", Global.dyeing.My.MySettings.Default.PrintName)
                   Finally
                       ' The finally puts SysConfig back to fixed values, so later tests start
                       ' from the same options even if an assert above failed.
                       UI.Scalar("update SysConfig set MustProdColor = false, AutoPrint = false, Landscape = false, ReportName = 'Report04.rdlc', PageName = 'A4', PageWidth = 21, PageHeight = 29.7")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ThePrinterIsKeptWhenTheProgramEnds()
        UI.Run(Sub()
                   UI.SignIn()
                   ' Saving an empty name first means the final assert cannot pass on a value left
                   ' by an earlier run.
                   Global.dyeing.My.MySettings.Default.PrintName = ""
                   Global.dyeing.My.MySettings.Default.Save()
                   Dim f As New SysConfig
                   f.Show()
                   f.txt_printerName.Text = "PDF"
                   f.Button2.PerformClick()
                   ' OnShutdown is protected, so it is invoked through reflection on a new
                   ' MyApplication, as the program's end would run it.
                   GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New Global.dyeing.My.MyApplication, Nothing)
                   ' Reload discards the value held in memory and rereads the saved settings, so
                   ' the assert proves the name was written out.
                   Global.dyeing.My.MySettings.Default.Reload()
                   Assert.Equal("PDF", Global.dyeing.My.MySettings.Default.PrintName)
               End Sub)
    End Sub
End Class
