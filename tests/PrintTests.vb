' Prints a sheet inserted straight into the database and reads the resulting PDF back as text. It
' also checks which paper size the print form takes for each report layout while a custom size is
' stored in the options.
Imports System.IO

''' <summary>Printing: a saved sheet on the PDF printer, and a recipe's preview.</summary>
Public Class PrintTests

    <Fact>
    Public Sub SavedSheetPrintsItsFormNumberAndLines()
        UI.Run(Sub()
                   UI.SignIn()
                   Dim formNo As String = UI.Unique("GYP")
                   Dim procid As Integer = UI.Scalar("insert into Process (FormNo, FormCategory, ProcDate, ColorNo, Weight) values (@p0, 1, GETDATE(), 'P-1', 20); select IDENT_CURRENT('Process')", formNo)
                   UI.Scalar("insert into ProcessDetail (ProcID, Step, RowNo, PrtNo, DyeID, DyeCode, DyeName, ActualQyt) values (@p0, 1, 1, 1, 3, 'Y01', '活性黄', 12.5)", procid)
                   Dim pdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
                   ' The PDF files already in the folder are counted first, so that only a new
                   ' file ends the wait below.
                   Dim before As Integer = If(Directory.Exists(pdfDir), Directory.GetFiles(pdfDir, "*.pdf").Length, 0)
                   Dim f As New Prt_Proc With {.procid = procid}
                   f.Show()
                   f.btn_Print.PerformClick()
                   ' The loop polls every 200 ms until the folder holds more PDFs than before; the
                   ' 30-second deadline ends the wait even if none appears.
                   Dim deadline As Date = Now.AddSeconds(30)
                   Do Until Directory.Exists(pdfDir) AndAlso Directory.GetFiles(pdfDir, "*.pdf").Length > before OrElse Now > deadline
                       Threading.Thread.Sleep(200)
                   Loop
                   ' A further second gives the file that has just appeared time to be fully
                   ' written before it is read.
                   Threading.Thread.Sleep(1000)
                   ' The newest file by last write time is taken, so an older PDF in the folder is
                   ' never read instead.
                   Dim pdf As String = Directory.GetFiles(pdfDir, "*.pdf").OrderBy(Function(p) File.GetLastWriteTime(p)).Last()
                   ' pdftotext given - as its output writes the text to standard output, which is
                   ' read whole. The path is quoted so that spaces in it survive.
                   Dim text As String = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
                   Assert.Contains(formNo, text)
                   Assert.Contains("Y01", text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLayoutBringsItsOwnPaperElseTheStoredSize()
        UI.Run(Sub()
                   UI.SignIn()
                   ' Only the in-memory options row changes; the lambda below sets ReportName on
                   ' that row before each new form is made.
                   Dim row As DataRow = SysOptionTB.Rows(0)
                   row("PageName") = "Custom"
                   row("PageWidth") = 21.5
                   row("PageHeight") = 29.5
                   Dim paper = Function(report As String) As String
                                   row("ReportName") = report
                                   ' An empty Process table with one blank row and an empty detail
                                   ' table stand in for a loaded sheet.
                                   Dim f As New Prt_Proc With {.ProcTitle = New DyeDb().Process, .ProcDetail = New DataTable}
                                   f.ProcTitle.Rows.Add(f.ProcTitle.NewRow())
                                   f.Show()
                                   ' PaperSize reports its width and height in hundredths of an
                                   ' inch, read here after Show.
                                   Dim size As Printing.PaperSize = f.PrintDocument1.DefaultPageSettings.PaperSize
                                   Return size.Width & "x" & size.Height
                               End Function
                   ' Report04 and Report06 keep their own sizes despite the stored custom size.
                   ' Report01 takes the stored 21.5 by 29.5, read back as 846x1161.
                   Assert.Equal("827x1169", paper("Report04.rdlc"))
                   Assert.Equal("583x827", paper("Report06.rdlc"))
                   Assert.Equal("846x1161", paper("Report01.rdlc"))
               End Sub)
    End Sub
End Class
