' Stand-in for the commercial Excel report control: fills the .xls template (NPOI), previews, prints to stdout, writes a text PDF (PDFsharp).
Imports System.Linq
Imports NPOI.SS.UserModel
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Namespace VBReport.XlsReportCtrl
    Public Enum xlCtrlMode
        xlViewMode
    End Enum
    Public Enum xlPageCenter
        xlPageHCenter
    End Enum
    Public Enum xlViewZoom
        xlViewZoomWhole = -2
    End Enum

    Public Class XlsReportCtrl
        Inherits UserControl
        Public Property CtrlMode As xlCtrlMode
        Public Property TempPath As String
        Public Property FileName As String
        Public ReadOnly Property Start As New ReportStart(Me)
        Public ReadOnly Property Page As New ReportPage(Me)
        Public ReadOnly Property [Option] As New ReportOption
        Public ReadOnly Property Printer As New ReportPrinter
        Public ReadOnly Property Out As New ReportOut(Me)
        Friend Book As IWorkbook
        Friend Sheet As ISheet

        Public Function Cell(ByVal addr As String) As ReportCell
            Dim r = New NPOI.SS.Util.CellReference(addr)
            Dim row = If(Sheet.GetRow(r.Row), Sheet.CreateRow(r.Row))
            Return New ReportCell(If(row.GetCell(r.Col), row.CreateCell(r.Col)))
        End Function

        ' The sheet's non-blank cells, one line per row, cells joined with spaces.
        Friend Function PageText() As String
            Dim lines As New List(Of String)
            For r = Sheet.FirstRowNum To Sheet.LastRowNum
                Dim row = Sheet.GetRow(r)
                If row Is Nothing Then Continue For
                Dim cells = row.Cells.OrderBy(Function(c) c.ColumnIndex).Select(Function(c) c.ToString()).Where(Function(s) s.Trim().Length > 0)
                If cells.Any() Then lines.Add(String.Join(" ", cells))
            Next
            Return String.Join(vbCrLf, lines)
        End Function
    End Class

    Public Class ReportCell
        Private ReadOnly objCell As ICell
        Friend Sub New(ByVal c As ICell)
            objCell = c
        End Sub
        Public Property Str As String
            Get
                Return objCell.StringCellValue
            End Get
            Set(ByVal value As String)
                objCell.SetCellValue(value)
            End Set
        End Property
    End Class

    Public Class ReportStart
        Private ReadOnly objCtrl As XlsReportCtrl
        Friend Sub New(ByVal c As XlsReportCtrl)
            objCtrl = c
        End Sub
        Public Sub File()
            Using fs As New FileStream(objCtrl.FileName, FileMode.Open, FileAccess.Read)
                objCtrl.Book = New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
            End Using
        End Sub
    End Class

    Public Class ReportPage
        Private ReadOnly objCtrl As XlsReportCtrl
        Public ReadOnly Property Attr As New ReportPageAttr
        Friend Sub New(ByVal c As XlsReportCtrl)
            objCtrl = c
        End Sub
        Public Sub Begin(Optional ByVal SheetName As String = "", Optional ByVal Copy As String = "")
            objCtrl.Sheet = If(SheetName = "", objCtrl.Book.GetSheetAt(0), objCtrl.Book.GetSheet(SheetName))
        End Sub
        Public Sub [End]()
        End Sub
    End Class

    Public Class ReportPageAttr
        Public Property Center As xlPageCenter
    End Class

    Public Class ReportOption
        Public Property ViewCaption As String
        Public Property ViewWindowState As FormWindowState
        Public Property ViewZoom As xlViewZoom
        Friend PrinterName As String = ""
        Public Function SetPrinter(ByVal ShowDialog As Boolean, ByVal Name As String) As Boolean
            PrinterName = Name
            Return True
        End Function
    End Class

    Public Class ReportPrinter
        Public Property ColorMode As Boolean
    End Class

    Public Class ReportOut
        Private ReadOnly objCtrl As XlsReportCtrl
        Friend Sub New(ByVal c As XlsReportCtrl)
            objCtrl = c
        End Sub

        Public Sub PreView()
            Using frm As New Form With {.Text = objCtrl.Option.ViewCaption, .WindowState = objCtrl.Option.ViewWindowState}
                frm.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .TabStop = False, .ScrollBars = ScrollBars.Both,
                                                   .Dock = DockStyle.Fill, .Text = objCtrl.PageText()})
                frm.ShowDialog(objCtrl.FindForm())
            End Using
        End Sub

        ' No printer here: the page goes to standard output, headed by the printer's and the document's names.
        Public Sub DoPrint(ByVal DocName As String)
            Dim w As New StreamWriter(Console.OpenStandardOutput())   ' UTF-8 whatever the C locale
            w.WriteLine("[" & objCtrl.Option.PrinterName & "] " & DocName)
            w.WriteLine(objCtrl.PageText())
            w.Flush()
        End Sub

        Public Sub PDF(ByVal stream As Stream)
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New IpaFontResolver
            Dim doc As New PdfSharp.Pdf.PdfDocument
            Dim font As New XFont("IPAGothic", 10)
            Dim gfx As XGraphics = Nothing
            Dim y As Double = 1000
            For Each line In objCtrl.PageText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
                For i = 0 To Math.Max(line.Length - 1, 0) Step 50
                    If y > 800 Then
                        gfx = XGraphics.FromPdfPage(doc.AddPage())
                        y = 40
                    End If
                    gfx.DrawString(line.Substring(i, Math.Min(50, line.Length - i)), font, XBrushes.Black, 40, y)
                    y += 14
                Next
            Next
            doc.Save(stream, False)
        End Sub
    End Class

    Friend Class IpaFontResolver
        Implements IFontResolver
        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo("ipag")
        End Function
        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return System.IO.File.ReadAllBytes("/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf")
        End Function
    End Class
End Namespace
