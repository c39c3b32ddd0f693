Public Class SerialTests

    Private Shared Function Rows(ByVal f As main) As Integer
        Return f.DataSet1.Tables("Table1").Rows.Count - 1
    End Function

    <Fact>
    Public Sub PortListListsThePortsAndKeepsTheBareName()
        Ui.Run(Sub(f)
                   Dim box = f.COM1ToolStripComboBox1
                   Ui.Raise(box, "OnDropDown", EventArgs.Empty)
                   Assert.Equal("COM1  Communications Port ", box.Items(0))
                   box.SelectedIndex = 0
                   Ui.Raise(box, "OnDropDownClosed", EventArgs.Empty)
                   Assert.Equal(1, box.Items.Count)
                   Assert.Equal("COM1", box.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LineSettingsAreCheckedUsedWhenThePortOpensAndSaved()
        Ui.Balance("9600,None,8", "ST,+00001.50  g")
        Ui.Run(Sub(f)
                   f.BaudRateToolStripMenuItem9600.PerformClick()
                   f.ParityToolStripMenuItemNone.PerformClick()
                   f.LengthToolStripMenuItem8.PerformClick()
                   f.TerminatorToolStripMenuItemCR.PerformClick()
                   Assert.Equal(1, f.BaudRateBToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).Count(Function(i) i.Checked))
                   Assert.False(f.ParityToolStripMenuItemEven.Checked)
                   Assert.False(f.TerminatorToolStripMenuItemCRLF.Checked)
                   f.Button1.PerformClick()
                   Assert.Equal(9600, f.SerialPort1.BaudRate)
                   Assert.Equal(IO.Ports.Parity.None, f.SerialPort1.Parity)
                   Assert.Equal(8, f.SerialPort1.DataBits)
                   Assert.Equal(vbCr, f.SerialPort1.NewLine)
                   Ui.Pump(0.6)
                   f.Button6.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) = 1))
                   f.Button1.PerformClick()
                   Dim saved = WindowsApplication1.My.MySettings.Default
                   Assert.Equal(9600.0F, saved.BaudRate)
                   Assert.Equal("None", saved.Parity)
                   Assert.Equal(8S, saved.Length)
                   Assert.Equal("CR", saved.Terminator)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartParsesEachReadingIntoTheGridAndChartThenStopCloses()
        Ui.Balance("2400,Even,7", "ST,+00012.34  g", "US,-00001.50  kg")
        Ui.Run(Sub(f)
                   f.Button1.PerformClick()
                   Assert.True(f.SerialPort1.IsOpen)
                   Assert.Equal("Stop", f.Button1.Text)
                   Ui.Pump(0.6)
                   f.Button6.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) = 1))
                   f.Button6.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) = 2 AndAlso f.Chart1.Series("Table1").Points.Count = 2))
                   Dim row = f.DataSet1.Tables("Table1").Rows(2)
                   Assert.Equal({"2", "US", "-00001.50", "kg"}, {row("No."), row("Header"), row("Data"), row("Unit")})
                   Assert.Equal(-1.5, f.Chart1.Series("Table1").Points(1).YValues(0))
                   Assert.Equal(2.0, f.Chart1.Series("Table1").Points(1).XValue)
                   Assert.True(f.Timer2.Enabled)
                   f.Button1.PerformClick()
                   Assert.False(f.SerialPort1.IsOpen)
                   Assert.Equal("Start", f.Button1.Text)
                   Assert.False(f.Timer2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartOnAMissingPortSaysSoAndStaysStopped()
        Ui.Balance("2400,Even,7")
        Ui.Run(Sub(f)
                   f.COM1ToolStripComboBox1.Items.Clear()
                   f.COM1ToolStripComboBox1.Items.Add("COM9")
                   f.COM1ToolStripComboBox1.SelectedIndex = 0
                   Dim said As String = Nothing
                   Ui.WhenShown(Of Form)(Sub(box)
                                             said = Ui.MessageText(box)
                                             box.Close()
                                         End Sub)
                   f.Button1.PerformClick()
                   Assert.Contains("Can not Open !", said)
                   Assert.False(f.SerialPort1.IsOpen)
                   Assert.Equal("Start", f.Button1.Text)
               End Sub)
    End Sub

End Class
