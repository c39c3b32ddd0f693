Imports System.Drawing.Printing

Public Class ReportTests

    <Fact>
    Public Sub PrintShowsThePrintDialogThenAPreviewWithTheChartPainted()
        Ui.Run(Sub(f)
                   ' Readings 1.0, 40.0 and 5.0 give the chart a line to find on the previewed
                   ' page.
                   Ui.Drop(f, Ui.CsvFile(",", ".csv", "1.0", "40.0", "5.0"))
                   Dim redPixels As Integer
                   Dim toPrinter As Boolean
                   ' The print dialog's form is matched by its type name, then accepted through
                   ' the private accept_button field of PrintDialog1.
                   Ui.WhenShown(Of Form)(Sub(box) Ui.Field(Of Button)(f.PrintDialog1, "accept_button").PerformClick(),
                                         Function(box) box.GetType().Name = "DialogForm")
                   ' The preview is the program's own stand-in on Mono, so it is reached by name.
                   Ui.WhenShown(Of Form)(
                       Sub(preview As Object)
                           ' The handler runs only once page_infos, the pages the preview control
                           ' has rendered, has at least one entry. The image of the first page is
                           ' scanned.
                           Dim page = CType(Ui.Field(Of PreviewPageInfo())(preview.PrintPreviewControl, "page_infos")(0).Image, Bitmap)
                           ' Every second pixel in each direction is sampled, and a pixel counts
                           ' as red when R > 200 while G and B are both below 80.
                           For x As Integer = 0 To page.Width - 1 Step 2
                               For y As Integer = 0 To page.Height - 1 Step 2
                                   Dim c As Color = page.GetPixel(x, y)
                                   If c.R > 200 AndAlso c.G < 80 AndAlso c.B < 80 Then redPixels += 1
                               Next
                           Next
                           ' EndPrint fires after the preview's Print. A StandardPrintController
                           ' there means the page went to the printer, not to another preview.
                           AddHandler CType(preview.Document, PrintDocument).EndPrint, Sub(o, ev) toPrinter = TypeOf CType(o, PrintDocument).PrintController Is StandardPrintController
                           ' The preview's Print button is found by its text among the preview's
                           ' controls.
                           CType(preview.Controls, Control.ControlCollection).OfType(Of Button).Single(Function(b) b.Text = "Print").PerformClick()
                           preview.Close()
                       End Sub,
                       Function(preview As Object) preview.GetType().Name = "PrintPreviewDialog" AndAlso If(Ui.Field(Of PreviewPageInfo())(preview.PrintPreviewControl, "page_infos"), {}).Length > 0)
                   f.PrintPToolStripMenuItem.PerformClick()
                   ' More than 20 sampled red pixels show that the chart line was drawn onto the
                   ' page.
                   Assert.True(redPixels > 20, "the chart's red line is on the page")
                   Assert.True(toPrinter, "the preview's Print sends the page to the printer")
                   ' After printing, the series' marker size is expected to be 7.
                   Assert.Equal(7, f.Chart1.Series("Table1").MarkerSize)
               End Sub)
    End Sub

    <Fact>
    Public Sub StatisticsOfTheYColumnAreShownPrintedAndCopiedToTheClipboard()
        Ui.Run(Sub(f)
                   ' Readings 1.0, 3.0 and 2 give a count of 3, a total of 6.0 and a mean of 2.0.
                   ' The sample deviation is sqrt(((1−2)² + 0 + (3−2)²) / 2) = 1, so CV is 1 / 2 ×
                   ' 100 = 50.00.
                   Dim path As String = Ui.CsvFile(",", ".csv", "1.0", "3.0", "2")
                   Ui.Drop(f, path)
                   Dim shown As String() = Nothing
                   Dim copied As String = Nothing
                   Dim labelInk, lastRowInk As Integer
                   Ui.WhenShown(Of Statistics)(Sub(w)
                                                   ' Column 1 of grid rows 1 to 8 holds the values, and
                                                   ' row 0 is not read.
                                                   shown = Enumerable.Range(1, 8).Select(Function(r) CStr(w.DataGridView1.Rows(r).Cells(1).Value)).ToArray()
                                                   ' The page is drawn as the print document asks for it, onto a white page of its own.
                                                   Using page As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(page)
                                                       ' The page starts white, so only what pd_PrintPage
                                                       ' draws is dark enough to count.
                                                       g.Clear(Color.White)
                                                       Dim args As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                                                       ' pd_PrintPage is private, so reflection invokes it
                                                       ' with no sender and with the page args that the
                                                       ' print document would pass.
                                                       w.GetType().GetMethod("pd_PrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, {Nothing, args})
                                                       ' The labels stand in the 40 pixels above the grid; the grid's ninth row, CV(%), ends 9 rows of 21 below.
                                                       For x As Integer = 20 To 20 + w.Panel1.Width - 1
                                                           For y As Integer = 10 To 10 + 40 + 9 * 21
                                                               If page.GetPixel(x, y).GetBrightness() < 0.3 Then
                                                                   If y < 10 + 40 Then labelInk += 1
                                                                   ' 10 + 40 + 8 × 21 + 2 = 220, and the loop stops at
                                                                   ' 10 + 40 + 9 × 21 = 239, so lastRowInk counts only
                                                                   ' the band of the last row.
                                                                   If y > 10 + 40 + 8 * 21 + 2 Then lastRowInk += 1
                                                               End If
                                                           Next
                                                       Next
                                                   End Using
                                                   ' Copy puts the table on the clipboard as
                                                   ' tab-separated lines headed by the file name.
                                                   w.CopyToolStripMenuItem.PerformClick()
                                                   copied = Clipboard.GetText()
                                                   w.Close()
                                               End Sub)
                   f.StatisticsToolStripMenuItem.PerformClick()
                   Assert.Equal({"3", "6.0", "3.0", "1.0", "2.0", "2.0", "1.00", "50.00"}, shown)
                   Assert.True(labelInk > 20, "the date and name labels are on the printed page")
                   Assert.True(lastRowInk > 50, "the statistics table is on the printed page, down to its last row")
                   Assert.StartsWith(IO.Path.GetFileName(path) & vbCrLf, copied)
                   Assert.Contains(vbTab & "Total" & vbTab & "6.0" & vbCrLf, copied)
                   Assert.Contains(vbTab & "CV(%)" & vbTab & "50.00" & vbCrLf, copied)
                   ' The line with two leading tabs is the column heading, Data(g), the same text
                   ' as the chart's Data title.
                   Assert.Contains(vbTab & vbTab & "Data(g)" & vbCrLf, copied)
                   ' With whole numbers alone the standard deviation still has one decimal; a spread of one
                   ' least digit is not rounded away; equal readings give 0, also where float noise leaves
                   ' n·Σx² − (Σx)² below 0 (three readings of 12.33).
                   For Each c In {({"1", "2", "3"}, {"3", "6", "3", "1", "2", "2", "1.0", "50.00"}),
                                  ({"12.34", "12.36"}, {"2", "24.70", "12.36", "12.34", "0.02", "12.35", "0.014", "0.11"}),
                                  ({"12.33", "12.33", "12.33"}, {"3", "36.99", "12.33", "12.33", "0.00", "12.33", "0.000", "0.00"})}
                       ' Each case drops a fresh file and compares all eight values. In the second
                       ' case the deviation is sqrt(0.0002) ≈ 0.014, and CV is 0.014 / 12.35 × 100
                       ' ≈ 0.11.
                       Ui.Drop(f, Ui.CsvFile(",", ".csv", c.Item1))
                       Ui.WhenShown(Of Statistics)(Sub(w)
                                                       shown = Enumerable.Range(1, 8).Select(Function(r) CStr(w.DataGridView1.Rows(r).Cells(1).Value)).ToArray()
                                                       w.Close()
                                                   End Sub)
                       f.StatisticsToolStripMenuItem.PerformClick()
                       Assert.Equal(c.Item2, shown)
                   Next
               End Sub)
    End Sub

End Class
