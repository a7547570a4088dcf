Imports System.Drawing.Printing

''' <summary>
''' What the print windows share: a print preview of a title, header fields and a table of lines,
''' printed to the printer of the settings (the default printer when none is set).
''' </summary>
Public Class PrtForm
    Protected Title As String = ""
    ''' <summary>Pairs of caption and value.</summary>
    Protected Header As New List(Of String())
    Protected LineCaptions() As String = {}
    Protected Lines As New List(Of String())
    Private nextLine As Integer
    Private textScale As Single = 1

    ''' <summary>Fills Title, Header, LineCaptions and Lines, and may set the page.</summary>
    Protected Overridable Sub LoadContent()
    End Sub

    Private Sub PrtForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If isnull(My.Settings.PrintName, "") <> "" Then PrintDocument1.PrinterSettings.PrinterName = My.Settings.PrintName
        LoadContent()
        PrintPreviewControl1.Document = PrintDocument1
    End Sub

    ''' <summary>A number as shown on paper: no trailing zeros.</summary>
    Protected Shared Function Num(ByVal value As Object) As String
        If isnull(value, "").ToString = "" Then Return ""
        Return CDec(value).ToString("0.######")
    End Function

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        ' The preview leaves its own controller on the document; the page goes to the printer.
        PrintDocument1.PrintController = New StandardPrintController()
        PrintDocument1.Print()
        addlog(Me.Text, "打印", Title)
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        nextLine = 0
        ' Mono draws text on a printer page 100/72 times too large and too far out.
        textScale = If(Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintDocument1.PrintController.IsPreview, 0.72F, 1.0F)
    End Sub

    Private Sub DrawText(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal x As Single, ByVal y As Single)
        Using scaled As New Font(f.FontFamily, f.Size * textScale, f.Style)
            g.DrawString(s, scaled, Brushes.Black, x * textScale, y * textScale)
        End Using
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim m As Rectangle = e.MarginBounds
        Dim y As Single = m.Top
        Using titleFont As New Font("宋体", 16, FontStyle.Bold), f As New Font("宋体", 10)
            Dim lh As Single = f.GetHeight() + 4
            DrawText(g, Title, titleFont, m.Left + (m.Width - g.MeasureString(Title, titleFont).Width) / 2, y)
            y += titleFont.GetHeight() + 8
            ' Three fields a row.
            Dim cw As Single = m.Width / 3.0F
            For i As Integer = 0 To Header.Count - 1
                If Header(i)(0) <> "" Then DrawText(g, Header(i)(0) & "：" & Header(i)(1), f, m.Left + (i Mod 3) * cw, y)
                If i Mod 3 = 2 OrElse i = Header.Count - 1 Then y += lh
            Next
            y += 4
            Dim colW As Single = m.Width / Math.Max(1, LineCaptions.Length)
            g.DrawLine(Pens.Black, m.Left, y, m.Right, y)
            For c As Integer = 0 To LineCaptions.Length - 1
                DrawText(g, LineCaptions(c), f, m.Left + c * colW, y + 2)
            Next
            y += lh
            g.DrawLine(Pens.Black, m.Left, y, m.Right, y)
            Do While nextLine < Lines.Count AndAlso y + lh <= m.Bottom
                For c As Integer = 0 To LineCaptions.Length - 1
                    DrawText(g, Lines(nextLine)(c), f, m.Left + c * colW, y + 2)
                Next
                y += lh
                nextLine += 1
            Loop
            g.DrawLine(Pens.Black, m.Left, y, m.Right, y)
        End Using
        e.HasMorePages = nextLine < Lines.Count
        If Not e.HasMorePages Then nextLine = 0
    End Sub
End Class
