''' <summary>
''' Checks the options menu, the file-name box, the window title and the End item of the main form.
''' Most steps click one menu item and read back a chart property, so each assertion ties one item
''' to one effect: items 1 and 2 set the line width, 3 and 4 the markers, 8 and 10 the X axis, and
''' 12 and 13 the plotted column. The End test also checks that quitting writes the command box to
''' My.Settings.
''' </summary>
Public Class OptionTests

    <Fact>
    Public Sub OptionItemsChangeWhatTheChartDraws()
        Ui.Run(Sub(f)
                   Ui.Drop(f, Ui.CsvFile(",", ".csv", "1.0", "2.5"))
                   ' This is a function rather than a variable, so each assertion reads the series
                   ' the chart holds at that moment.
                   Dim series = Function() f.Chart1.Series("Table1")
                   f.ToolStripMenuItem2.PerformClick()
                   Assert.Equal(2, series().BorderWidth)
                   f.ToolStripMenuItem1.PerformClick()
                   Assert.Equal(1, series().BorderWidth)
                   f.ToolStripMenuItem3.PerformClick()
                   Assert.Equal(DataVisualization.Charting.MarkerStyle.None, series().MarkerStyle)
                   f.ToolStripMenuItem4.PerformClick()
                   Assert.Equal(DataVisualization.Charting.MarkerStyle.Circle, series().MarkerStyle)
                   f.ToolStripMenuItem8.PerformClick()
                   Assert.Equal("Time(min)", f.Chart1.ChartAreas("ChartArea1").AxisX.Title)
                   ' Switching to minutes divides the second reading's x of 2 by 60. The last
                   ' argument compares to six decimal places.
                   Assert.Equal(2 / 60, series().Points(1).XValue, 6)
                   f.ToolStripMenuItem10.PerformClick()
                   Assert.Equal(2.0, series().Points(1).XValue)
                   f.ToolStripMenuItem13.PerformClick()
                   Assert.Equal("Unit", f.Chart1.Titles("Data").Text)
                   ' When the Unit column is plotted, the test expects the unit text g to give a y
                   ' of 0.
                   Assert.Equal(0.0, series().Points(1).YValues(0))
                   f.ToolStripMenuItem12.PerformClick()
                   Assert.Equal("Data(g)", f.Chart1.Titles("Data").Text)
                   Assert.Equal(2.5, series().Points(1).YValues(0))
                   ' On and OFF behave as a pair: checking one clears the other.
                   f.OnToolStripMenuItem.PerformClick()
                   Assert.True(f.OnToolStripMenuItem.Checked)
                   Assert.False(f.OFFToolStripMenuItem.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub FileNameBoxSetsTheNameOnEnter()
        Ui.Run(Sub(f)
                   f.FileNameToolStripMenuItem11.PerformClick()
                   Assert.True(f.ToolStripTextBox5.Available)
                   f.ToolStripTextBox5.Text = "run1.csv"
                   ' A carriage-return key press is the Enter that commits the typed name to the
                   ' Name title and to Class1.FileName.
                   Ui.Raise(f.ToolStripTextBox5, "OnKeyPress", New KeyPressEventArgs(vbCr))
                   Assert.Equal("run1.csv", f.Chart1.Titles("Name").Text)
                   Assert.Equal("run1.csv", Class1.FileName)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowTitleShowsProductAndVersion()
        ' Minimizing needs a window manager, which Xvfb alone lacks, so only the normal title is tried here.
        Ui.Run(Sub(f) Assert.Equal("RsWeight Ver.1.00", f.Text))
    End Sub

    <Fact>
    Public Sub EndAsksToSaveUnsavedDataCancelStaysAndNoQuitsSavingTheSettings()
        Ui.Run(Sub(f)
                   ' One logged reading makes End ask whether to save.
                   Ui.LogOneReading(f)
                   Dim said As String = Nothing
                   Ui.AnswerMessage("Cancel", Sub(text) said = text)
                   ' Cancel must leave the form open.
                   f.EndXToolStripMenuItem.PerformClick()
                   Assert.Contains("Will you save this data?", said)
                   Assert.True(f.Visible)
                   ' The command typed here is expected in My.Settings once No has quit.
                   f.ComboBox1.Text = "SIR"
                   Ui.AnswerMessage("No")
                   f.EndXToolStripMenuItem.PerformClick()
                   ' The close completes on the message loop, so the loop is pumped briefly before
                   ' Visible is read.
                   Ui.Pump(0.2)
                   Assert.False(f.Visible)
                   Assert.Equal("SIR", WindowsApplication1.My.MySettings.Default.Command)
               End Sub)
    End Sub

End Class
