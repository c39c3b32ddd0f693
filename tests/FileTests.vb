''' <summary>
''' Checks the file menu and drag-and-drop against files built by Ui.CsvFile: starting a new table,
''' opening or dropping comma and semicolon files, refusing another extension, saving data and chart
''' images, and reading the Axis line. Each file dialog or message box is answered ahead of the
''' click that shows it, through Ui.AnswerFileDialog or Ui.AnswerMessage. Table1 keeps its column
''' names in row 0, so readings start at row 1. Saved files are dropped back in, so writing and
''' reading are checked together.
''' </summary>
Public Class FileTests

    Private Shared Function Column(ByVal f As main, ByVal index As Integer) As String()
        ' Skips row 0, which holds the column names. With readings 1.0 and 2.5 and index 4, the
        ' result is {"1.0", "2.5"}.
        Return f.DataSet1.Tables("Table1").Rows.Cast(Of DataRow).Skip(1).Select(Function(r) CStr(r(index))).ToArray()
    End Function

    <Fact>
    Public Sub NewAsksFirstWhenThereIsUnsavedDataThenClearsToTheHeaderRow()
        Ui.Run(Sub(f)
                   ' One logged reading leaves unsaved data, and that is what makes New ask before
                   ' it clears.
                   Ui.LogOneReading(f)
                   Dim said As String = Nothing
                   ' The callback captures the message text so that the prompt can be checked.
                   ' Answering No must keep the header row plus the reading.
                   Ui.AnswerMessage("No", Sub(text) said = text)
                   f.NewStripMenuItem.PerformClick()
                   Assert.Contains("Will you clear this data?", said)
                   Assert.Equal(2, f.DataSet1.Tables("Table1").Rows.Count)
                   Ui.AnswerMessage("Yes")
                   f.NewStripMenuItem.PerformClick()
                   ' Yes clears down to the header row alone. Even so, the chart is expected to
                   ' keep one point, and the Name title resets to New.csv.
                   Assert.Equal(1, f.DataSet1.Tables("Table1").Rows.Count)
                   Assert.Equal("No.", f.DataSet1.Tables("Table1").Rows(0)(0))
                   Assert.Equal(1, f.Chart1.Series("Table1").Points.Count)
                   Assert.Equal("New.csv", f.Chart1.Titles("Name").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenRestoresTableAxisDateAndRemarksOfACommaFile()
        Ui.Run(Sub(f)
                   Dim path As String = Ui.CsvFile(",", ".csv", "1.0", "2.5")
                   ' The open dialog is answered with the path before the menu click that shows
                   ' it.
                   Ui.AnswerFileDialog(f.OpenFileDialog1, path)
                   f.OpenOToolStripMenuItem.PerformClick()
                   Assert.Equal({"1.0", "2.5"}, Column(f, 4))
                   Assert.Equal({"0", "180", "-5", "50"}, {f.XminiButton.Text, f.XmaxButton.Text, f.YminiButton.Text, f.YmaxButton.Text})
                   Assert.True(f.ToolStripMenuItem7.Checked)
                   Assert.True(f.ToolStripMenuItem1.Checked)
                   Assert.True(f.ToolStripMenuItem4.Checked)
                   Assert.Equal("2026-12-15 12:00:00", f.Chart1.Titles("Date").Text)
                   Assert.Equal("Batch 7", f.RemarksLabel.Text)
                   Assert.Equal(IO.Path.GetFileName(path), f.Chart1.Titles("Name").Text)
                   Dim points = f.Chart1.Series("Table1").Points
                   ' The two readings sit at x = 0 and x = 2 with the axis the file selects, and Y
                   ' takes the Data column as numbers.
                   Assert.Equal({0.0, 2.0}, points.Select(Function(p) p.XValue))
                   Assert.Equal({1.0, 2.5}, points.Select(Function(p) p.YValues(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedSemicolonFileIsRestoredAndDrawn()
        Ui.Run(Sub(f)
                   ' This is a .txt file with ; separators and decimal commas. The values 1,5 and
                   ' 3,25 stay as text in the table but are drawn as 1.5 and 3.25.
                   Ui.Drop(f, Ui.CsvFile(";", ".txt", "1,5", "3,25"))
                   Assert.Equal({"1,5", "3,25"}, Column(f, 4))
                   Assert.Equal({"ST", "ST"}, Column(f, 3))
                   Assert.Equal("Batch 7", f.Chart1.Titles("Remarks").Text)
                   Assert.Equal("50", f.YmaxButton.Text)
                   Assert.Equal({1.5, 3.25}, f.Chart1.Series("Table1").Points.Select(Function(p) p.YValues(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenRefusesAnotherExtension()
        Ui.Run(Sub(f)
                   Dim said As String = Nothing
                   Ui.AnswerFileDialog(f.OpenFileDialog1, Ui.CsvFile(",", ".dat", "1.0", "2.0"))
                   Ui.AnswerMessage("OK", Sub(text) said = text)
                   f.OpenOToolStripMenuItem.PerformClick()
                   ' The .dat extension must be refused with a message, and Table1 stays at its
                   ' single header row.
                   Assert.Contains("File can not open.", said)
                   Assert.Equal(1, f.DataSet1.Tables("Table1").Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub DataSaveWritesASingleReadingWithAxisDateAndMemoInCommaOrSemicolonFormThatOpensAgain()
        Ui.Run(Sub(f)
                   Ui.Drop(f, Ui.CsvFile(",", ".csv", "2.5"))
                   ' Item 5 chooses the comma form and item 6 the semicolon form. Each pass saves,
                   ' checks the five lines, clears with New and drops the saved file back in.
                   For Each form In {(f.ToolStripMenuItem5, ","), (f.ToolStripMenuItem6, ";")}
                       form.Item1.PerformClick()
                       Dim saved As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
                       Ui.AnswerFileDialog(f.SaveFileDialog1, saved)
                       f.DataSaveToolStripMenuItem.PerformClick()
                       Dim lines = IO.File.ReadAllLines(saved)
                       Dim s As String = form.Item2
                       Assert.Equal(String.Join(s, {"No.", "Date", "Time", "Header", "Data", "Unit"}), lines(0))
                       Assert.Equal(String.Join(s, {"1", "2026-12-15", "12:00:00", "ST", "2.5", "g"}), lines(1))
                       Assert.StartsWith(String.Join(s, {"Axis", "4", "0", "180", "-5", "50"}), lines(2))
                       Assert.StartsWith("Date" & s, lines(3))
                       Assert.Equal("Memo" & s & "Batch 7", lines(4))
                       ' Saving also renames the chart's Name title to the name of the saved file.
                       Assert.Equal(IO.Path.GetFileName(saved), f.Chart1.Titles("Name").Text)
                       f.NewStripMenuItem.PerformClick()
                       Ui.Drop(f, saved)
                       Assert.Equal({"2.5"}, Column(f, 4))
                   Next
                   ' A reading that fills every column is written whole.
                   Dim full As String = Ui.CsvFile(",", ".csv", "2.5")
                   Dim fullLines = IO.File.ReadAllLines(full)
                   ' Adding Data2 to Data8 gives the reading a value in every column, and each of
                   ' them must reach the saved line.
                   fullLines(0) &= ",Data2,Data3,Data4,Data5,Data6,Data7,Data8"
                   fullLines(1) &= ",a,b,c,d,e,f,h"
                   IO.File.WriteAllLines(full, fullLines)
                   Ui.Drop(f, full)
                   Dim fullSaved As String = IO.Path.ChangeExtension(IO.Path.GetTempFileName(), ".csv")
                   Ui.AnswerFileDialog(f.SaveFileDialog1, fullSaved)
                   f.DataSaveToolStripMenuItem.PerformClick()
                   ' The loop left the semicolon form chosen, so the saved row is compared with
                   ' the comma row after its commas are replaced by semicolons.
                   Assert.Equal(fullLines(1).Replace(",", ";"), IO.File.ReadAllLines(fullSaved)(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChartSaveWritesAJpgAndABmpOfTheChart()
        Ui.Run(Sub(f)
                   For Each extension In {".jpg", ".bmp"}
                       Dim saved As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
                       Ui.AnswerFileDialog(f.SaveFileDialog2, saved)
                       f.ChartSaveToolStripMenuItem.PerformClick()
                       Using image As Image = Image.FromFile(saved)
                           ' The image format follows the chosen extension, and the image size
                           ' must equal the size of the chart control.
                           Assert.Equal(If(extension = ".jpg", Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp), image.RawFormat)
                           Assert.Equal(f.Chart1.Size, image.Size)
                       End Using
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub AxisLineForNumberAxisTakesTheXRangeAndKeepsAYRangeThatIsNotAscending()
        Ui.Run(Sub(f)
                   Dim path As String = Ui.CsvFile(",", ".csv", "1.0", "2.5")
                   ' Only the Axis line is replaced: its Y pair, 50 then -5, is descending, and it
                   ' selects the number axis.
                   IO.File.WriteAllLines(path, IO.File.ReadAllLines(path).Select(Function(l) If(l.StartsWith("Axis"), "Axis,4,0,180,50,-5,1,9,3,2,0", l)))
                   Ui.Drop(f, path)
                   ' The test expects X buttons of 1 and 9, values that the new line carries after
                   ' that pair. It expects Y buttons of 0 and 100, not 50 and -5.
                   Assert.Equal({"1", "9", "0", "100"}, {f.XminiButton.Text, f.XmaxButton.Text, f.YminiButton.Text, f.YmaxButton.Text})
                   Assert.True(f.ToolStripMenuItem10.Checked)
                   Assert.True(f.ToolStripMenuItem2.Checked)
                   Assert.True(f.ToolStripMenuItem3.Checked)
                   ' With the number axis, the two readings sit at x = 1 and x = 2.
                   Assert.Equal({1.0, 2.0}, f.Chart1.Series("Table1").Points.Select(Function(p) p.XValue))
               End Sub)
    End Sub

End Class
