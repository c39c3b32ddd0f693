''' <summary>
''' Checks the state the main form opens in, after Ui.Run resets its settings: the command list and
''' its default, the port and baud rate, the grid's header row and the chart's titles.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormOpensWithSettingsCommandsGridHeaderAndChartTitles()
        Ui.Run(Sub(f)
                   Assert.Equal("Q", f.ComboBox1.Text)
                   Assert.Equal({"P", "SMP", "PRT", "U", "Z", "R", "CAL", "RNG", "Q"}, f.ComboBox1.Items.Cast(Of String).ToArray())
                   Assert.Equal("COM1", f.COM1ToolStripComboBox1.Text)
                   Assert.True(f.BaudRateToolStripMenuItem2400.Checked)
                   ' Column names are read from grid row 0, so the header sits in a data row.
                   Dim header = Enumerable.Range(0, 6).Select(Function(c) CStr(f.DataGridView1.Item(c, 0).Value)).ToArray()
                   Assert.Equal({"No.", "Date", "Time", "Header", "Data", "Unit"}, header)
                   Assert.Equal(1, f.Chart1.Series("Table1").Points.Count)
                   Assert.Equal("New.csv", f.Chart1.Titles("Name").Text)
                   Assert.Equal("Time(Number)", f.Chart1.ChartAreas("ChartArea1").AxisX.Title)
               End Sub)
    End Sub

End Class
