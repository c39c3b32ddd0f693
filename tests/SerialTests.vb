''' <summary>
''' Drives the serial side of the main form against a balance set up by Ui.Balance, which is given
''' its line settings and the lines it answers with. Button1 starts and stops logging on
''' SerialPort1, and each press of Button6 yields one reading. Every reading becomes a Table1 row
''' and a chart point. Readings arrive while the message loop runs, so the tests wait with Ui.Pump
''' and Ui.PumpUntil. The port list comes from the Wmi module's query, and the baud-rate scan
''' reports through FormProgressBar.
''' </summary>
Public Class SerialTests

    Private Shared Function Rows(ByVal f As main) As Integer
        ' Counts the readings in Table1, leaving out row 0 with the column names.
        Return f.DataSet1.Tables("Table1").Rows.Count - 1
    End Function

    Private Shared Sub ChooseMissingPort(ByVal f As main)
        ' Leaves only COM9 in the port box, a name the Wmi module's list does not hold, so opening
        ' it fails.
        f.COM1ToolStripComboBox1.Items.Clear()
        f.COM1ToolStripComboBox1.Items.Add("COM9")
        f.COM1ToolStripComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>Runs the Baud Rate Scan from its menu item and returns what its window says when it ends.</summary>
    Private Shared Function Scan(ByVal f As main) As String
        Dim said As String = Nothing
        ' The handler runs only once Button1 reads OK, which marks the end of the scan. It keeps
        ' the text of Label2, then closes the window.
        Ui.WhenShown(Of FormProgressBar)(Sub(p)
                                             said = p.Label2.Text
                                             p.Button1.PerformClick()
                                         End Sub, Function(p) p.Button1.Text = "OK")
        ' PerformClick does nothing on a disabled item, so the click waits until the menu item is
        ' enabled.
        Assert.True(Ui.PumpUntil(Function() f.BaudRateScanToolStripMenuItem.Enabled))
        f.BaudRateScanToolStripMenuItem.PerformClick()
        Return said
    End Function

    <Fact>
    Public Sub PortListListsThePortsAndKeepsTheBareName()
        Ui.Run(Sub(f)
                   Dim box = f.COM1ToolStripComboBox1
                   Ui.Raise(box, "OnDropDown", EventArgs.Empty)
                   ' The WMI name Communications Port (COM1) is shown as the port name, two
                   ' spaces, and the description without its bracketed part.
                   Assert.Equal("COM1  Communications Port ", box.Items(0))
                   box.SelectedIndex = 0
                   Ui.Raise(box, "OnDropDownClosed", EventArgs.Empty)
                   ' Closing the list keeps only the chosen entry, cut down to the bare port name.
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
                   ' Each menu group keeps a single checked item: choosing 9600 leaves one baud
                   ' item checked and clears Even parity and CR+LF.
                   Assert.Equal(1, f.BaudRateBToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).Count(Function(i) i.Checked))
                   Assert.False(f.ParityToolStripMenuItemEven.Checked)
                   Assert.False(f.TerminatorToolStripMenuItemCRLF.Checked)
                   ' Start opens the port with the checked settings, which are read back from
                   ' SerialPort1; CR becomes its NewLine.
                   f.Button1.PerformClick()
                   Assert.Equal(9600, f.SerialPort1.BaudRate)
                   Assert.Equal(IO.Ports.Parity.None, f.SerialPort1.Parity)
                   Assert.Equal(8, f.SerialPort1.DataBits)
                   Assert.Equal(vbCr, f.SerialPort1.NewLine)
                   Ui.Pump(0.6)
                   f.Button6.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) = 1))
                   ' The second press stops logging. The settings are then found in My.Settings,
                   ' with the baud rate as a Single and the length as a Short.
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
        ' Two answer lines let a negative reading in kg be checked after a positive one in g.
        Ui.Balance("2400,Even,7", "ST,+00012.34  g", "US,-00001.50  kg")
        Ui.Run(Sub(f)
                   f.Button1.PerformClick()
                   Assert.True(f.SerialPort1.IsOpen)
                   Assert.Equal("Stop", f.Button1.Text)
                   Ui.Pump(0.6)
                   f.Button6.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) = 1))
                   f.Button6.PerformClick()
                   ' Row 2 and point 1 hold the second reading. The value -00001.50 stays as text
                   ' in the grid and is drawn as -1.5 at x = 2.
                   Assert.True(Ui.PumpUntil(Function() Rows(f) = 2 AndAlso f.Chart1.Series("Table1").Points.Count = 2))
                   Dim row = f.DataSet1.Tables("Table1").Rows(2)
                   Assert.Equal({"2", "US", "-00001.50", "kg"}, {row("No."), row("Header"), row("Data"), row("Unit")})
                   Assert.Equal(-1.5, f.Chart1.Series("Table1").Points(1).YValues(0))
                   Assert.Equal(2.0, f.Chart1.Series("Table1").Points(1).XValue)
                   ' Timer2 runs while the port is open, and Stop disables it.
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
                   ChooseMissingPort(f)
                   Dim said As String = Nothing
                   ' Any form shown here is taken as the error box, and its text is read before
                   ' the box is closed.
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

    <Fact>
    Public Sub CommandIsSentOnceOrRepeatedAndEnterAddsItToTheList()
        Ui.Balance("2400,Even,7", "ST,+00012.34  g")
        Ui.Run(Sub(f)
                   f.ComboBox1.Text = "SI"
                   ' Enter in the command box adds the typed command to its list.
                   Ui.Raise(f.ComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Contains("SI", f.ComboBox1.Items.Cast(Of String))
                   f.ComboBox1.Text = "Q"
                   f.RepeatTextBox.Text = "0.2"
                   ' With repeat on, Q is sent every 0.2 seconds, so three rows from one
                   ' configured answer line show that more than one request went out.
                   f.CheckBox1.Checked = True
                   f.Button1.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) >= 3))
                   f.Button1.PerformClick()
                   Dim count As Integer = Rows(f)
                   ' After Stop, no further rows may arrive within half a second.
                   Ui.Pump(0.5)
                   Assert.Equal(count, Rows(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub SecondsAndMinutesBoxesTakeDigitsCommaAndPointAndEnterKeepsOnlyNumbers()
        Ui.Run(Sub(f)
                   For Each box In {f.RepeatTextBox, f.AutostopTextBox}
                       box.Text = ""
                       ' The letter and the minus are refused and the comma is kept, so typing
                       ' 0a,-5 leaves 0,5.
                       For Each key In "0a,-5"
                           Ui.TypeKey(box, key)
                       Next
                       Assert.Equal("0,5", box.Text)
                       ' Enter turns the comma into a point.
                       Ui.TypeKey(box, vbCr)
                       Assert.Equal("0.5", box.Text)
                       box.Text = "1..5"
                       ' 1..5 is not a number, so Enter brings back the last good value, 0.5.
                       Ui.TypeKey(box, vbCr)
                       Assert.Equal("0.5", box.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoStopStopsLoggingAfterTheMinutesInItsBox()
        Ui.Balance("2400,Even,7", "ST,+00012.34  g")
        Ui.Run(Sub(f)
                   f.CheckBox2.Checked = True
                   ' 0.01 minutes is 0.6 seconds, well inside the limit of 5 that the wait gives
                   ' the port to close by itself.
                   f.AutostopTextBox.Text = "0.01"
                   f.Button1.PerformClick()
                   Assert.True(f.SerialPort1.IsOpen)
                   Assert.True(Ui.PumpUntil(Function() Not f.SerialPort1.IsOpen, 5))
                   Assert.Equal("Start", f.Button1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub BaudRateScanFindsTheBalanceSettingsChecksAndSavesThem()
        ' The balance runs at 38400 with odd parity, so the scan must move the checks away from
        ' 2400 and Even.
        Ui.Balance("38400,Odd,7", "ST,+00012.34  g")
        Ui.Run(Sub(f)
                   Dim said As String = Scan(f)
                   Assert.StartsWith("Settings detected.", said)
                   Assert.True(f.BaudRateToolStripMenuItem38400.Checked)
                   Assert.False(f.BaudRateToolStripMenuItem2400.Checked)
                   Assert.True(f.ParityToolStripMenuItemOdd.Checked)
                   Assert.False(f.ParityToolStripMenuItemEven.Checked)
                   Assert.Equal(38400.0F, WindowsApplication1.My.MySettings.Default.BaudRate)
                   Assert.Equal("Odd", WindowsApplication1.My.MySettings.Default.Parity)
                   ' The form must be enabled again when the scan ends.
                   Assert.True(f.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub BaudRateScanOnAMissingPortSaysItCouldNotOpen()
        Ui.Balance("2400,Even,7")
        Ui.Run(Sub(f)
                   ChooseMissingPort(f)
                   Dim said As String = Scan(f)
                   ' With COM9, the scan window reports that the port could not be opened, and the
                   ' form is still enabled again afterwards.
                   Assert.StartsWith("Could not open COM port.", said)
                   Assert.True(f.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongLineSettingsOpenTheErrorWindowWhichOkCloses()
        ' The form keeps the line settings that the other tests pair with a 2400,Even,7 balance.
        ' This balance runs at 9600,None,8, so its answer is reported as a Frame error.
        Ui.Balance("9600,None,8", "ST,+00012.34  g")
        Ui.Run(Sub(f)
                   f.Button1.PerformClick()
                   Ui.Pump(1.1)
                   f.Button6.PerformClick()
                   Dim errorWindow As Form5 = Nothing
                   ' Open forms are searched until a Form5 appears.
                   Assert.True(Ui.PumpUntil(Function()
                                                errorWindow = Application.OpenForms.OfType(Of Form5).FirstOrDefault()
                                                Return errorWindow IsNot Nothing
                                            End Function))
                   ' The error text starts with a clock time, followed by Communication Error :
                   ' Frame.
                   Assert.Matches("^\d+:\d\d:\d\d.* Communication Error : Frame", errorWindow.ErrorText1.Text)
                   errorWindow.Button1.PerformClick()
                   Assert.False(errorWindow.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ParserSplitsHeaderValueUnitAndExtraFieldsOfTheLineFormsItNames()
        ' The answer lines cover a header with value and unit, a line without a header, an error
        ' code with no unit, and a line with extra fields after the unit.
        Ui.Balance("2400,Even,7", "ST,+00012.34  g", "+00012.34 g", "EC,E11", "ST,+00001.00;;kg 7 8")
        Ui.Run(Sub(f)
                   ' Item 6 chooses the semicolon form, in which decimal points are stored as
                   ' commas, so +00012.34 becomes +00012,34.
                   f.ToolStripMenuItem6.PerformClick()
                   f.RepeatTextBox.Text = "0.1"
                   f.CheckBox1.Checked = True
                   f.Button1.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() Rows(f) >= 4))
                   f.Button1.PerformClick()
                   ' Skip(3) starts at Header, so each array reads Header, Data, Unit, Data2 and
                   ' Data3. DBNull becomes Nothing for columns the line did not fill.
                   Dim fields = Function(i As Integer) f.DataSet1.Tables("Table1").Rows(i).ItemArray.Skip(3).Select(Function(v) If(IsDBNull(v), Nothing, CStr(v))).ToArray()
                   Assert.Equal({"ST", "+00012,34", "g", Nothing, Nothing}, fields(1).Take(5))
                   Assert.Equal({"", "+00012,34", "g", Nothing, Nothing}, fields(2).Take(5))
                   Assert.Equal({"EC", "E11", "", Nothing, Nothing}, fields(3).Take(5))
                   Assert.Equal({"ST", "+00001,00", "kg", "7", "8"}, fields(4).Take(5))
                   ' Only the fourth line fills Data3, which makes that column visible, while the
                   ' empty Data4 stays hidden.
                   Assert.True(f.DataGridView1.Columns("Data3").Visible)
                   Assert.False(f.DataGridView1.Columns("Data4").Visible)
               End Sub)
    End Sub

End Class
