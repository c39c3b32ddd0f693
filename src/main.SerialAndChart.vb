' Runs the serial link and plots its readings. RsScan tries each parity, data-bit and baud-rate
' combination until the device answers, then saves the combination it found. RsOpen, OptionSet,
' SendCom, RsClose and StopCom open, configure, write to and shut the port. The chart and grid
' routines draw the rows of DataSet1's "Table1", whose row 0 is a header row. Chart_Axis and
' Chart_Op copy the stored settings onto the menus. They need series "Table1" to exist first, so
' Chart_Set, FileOpen and Chart_Repaint_Axis create it before relying on them.
Imports System.IO
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Searches for the port settings by polling the device. It stops at the first combination
    ''' after which ListRsScan holds any entry; no code here adds to ListRsScan. Each combination
    ''' takes four waits: 0.8 s at 1200 baud or more, and 1.6 s below it. With 5 parity items and 8
    ''' baud rates, a scan that finds nothing makes 40 attempts, which takes between 32 and 64 s.
    ''' </summary>
    Private Sub RsScan()
        Dim nowTime As Long = Now.Ticks
        Dim SendDat As String
        ' This is a local query string. It shadows the form-level SendDat that SendCom uses.
        SendDat = "Q" & If(TerminatorToolStripMenuItemCR.Checked, vbCr, vbCrLf)
        Dim fProgressBar As New FormProgressBar
        fProgressBar.Icon = Me.Icon
        fProgressBar.Text = My.Application.Info.ProductName
        fProgressBar.Label1.Text = "Baud Rate Scan"
        fProgressBar.Label2.Text = "Scanning..."
        ' The bar gets one step per parity/baud pair. Data bits are not a separate loop, because
        ' they follow from the parity index.
        fProgressBar.ProgressBar1.Maximum = BaudRateBToolStripMenuItem.DropDownItems.Count * ParityPToolStripMenuItem.DropDownItems.Count
        fProgressBar.Show()  'Normal
        SerialPort1.PortName = COM1ToolStripComboBox1.Text
        Dim ii, i, j As Integer
        Dim waittime As Double
        ' The menu index is cast straight to System.IO.Ports.Parity, so the parity menu order must
        ' match the enum order (None=0, Odd=1, Even=2, Mark=3, Space=4). The scan runs from the
        ' last item down to the first.
        For ii = ParityPToolStripMenuItem.DropDownItems.Count - 1 To 0 Step -1
            SerialPort1.Parity = CType(ii, System.IO.Ports.Parity)
            ' Parity index 0 takes data-bits menu item 1, and every other parity takes item 0. For
            ' example, ii=2 uses the text of LengthL item 0.
            If ii = 0 Then
                i = 1
            Else
                i = 0
            End If
            SerialPort1.DataBits = CInt(LengthLToolStripMenuItem.DropDownItems(i).Text)
            For j = BaudRateBToolStripMenuItem.DropDownItems.Count - 1 To 0 Step -1
                SerialPort1.BaudRate = CInt(BaudRateBToolStripMenuItem.DropDownItems(j).Text)
                ' Slower rates get double the wait so that a reply has time to arrive.
                waittime = If(SerialPort1.BaudRate < 1200, 0.4, 0.2)
                DataReset()
                ListRsScan.Clear()
                Try
                    ' An open failure ends the whole scan rather than moving on to the next rate,
                    ' because the fault lies with the port itself.
                    SerialPort1.Open()
                    SerialPort1.DiscardInBuffer()
                Catch
                    ' Ticks count 100 ns, so dividing by 10^7 gives seconds. For example,
                    ' 25,000,000 ticks is logged as 2.5 sec.
                    Console.Write((Now.Ticks - nowTime) / (10 ^ 7) & " sec" & vbCrLf)
                    fProgressBar.ProgressBar1.Value += 1
                    ' Sends PBM_SETSTATE through the Win32 SendMessage call to show the bar in its
                    ' error state.
                    SendMessage(New HandleRef(fProgressBar.ProgressBar1, fProgressBar.ProgressBar1.Handle), PBM_SETSTATE, PBST_ERROR, IntPtr.Zero)
                    fProgressBar.Button1.Text = "OK"
                    fProgressBar.Label2.Text = "Could not open COM port." & vbCr & "Please check the COM port settings."
                    ' Pumps messages until the dialog is hidden. The dialog is also closed once
                    ' FlagRsScan turns False.
                    Do While fProgressBar.Visible
                        Application.DoEvents()
                        If FlagRsScan = False Then
                            fProgressBar.Close()
                        End If
                    Loop
                    Exit Sub
                End Try
                ' Sends the first query, then clears ListRsScan. Only replies that arrive after
                ' the second and third queries and during the final wait count toward detection.
                SerialPort1.Write(SendDat)
                WaitTimer(waittime)
                ' If the port was closed while waiting, for example by another handler, the scan
                ' is abandoned quietly.
                If SerialPort1.IsOpen = False Then fProgressBar.Close() : Exit Sub
                ListRsScan.Clear()
                SerialPort1.Write(SendDat)
                WaitTimer(waittime)
                If SerialPort1.IsOpen = False Then fProgressBar.Close() : Exit Sub
                SerialPort1.Write(SendDat)
                WaitTimer(waittime)
                If SerialPort1.IsOpen = False Then fProgressBar.Close() : Exit Sub
                WaitTimer(waittime)
                If SerialPort1.IsOpen = False Then fProgressBar.Close() : Exit Sub
                ' The port is closed before the result is judged, so that it can be reopened at
                ' the next baud rate.
                SerialPort1.Close()
                For k As Integer = 0 To ListRsScan.Count - 1
                    Console.Write(ListRsScan(k).text & vbCr & vbLf)
                Next
                ' A hit stores the baud rate, parity and data bits in BaudRateB, ParityP and
                ' LengthL. It checks only the matching item in each menu and persists them through
                ' SaveMySettings.
                If ListRsScan.Count > 0 Then
                    BaudRateB = CSng(BaudRateBToolStripMenuItem.DropDownItems(j).Text)
                    For Each menuItem As ToolStripMenuItem In Me.BaudRateBToolStripMenuItem.DropDownItems
                        ' Items are compared as numbers, so the item whose text "9600" gives
                        ' 9600.0 is checked.
                        menuItem.CheckState = If(CDbl(menuItem.Text) = BaudRateB, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    Next
                    ParityP = ParityPToolStripMenuItem.DropDownItems(ii).Text
                    For Each menuItem As ToolStripMenuItem In Me.ParityPToolStripMenuItem.DropDownItems
                        menuItem.CheckState = If(menuItem.Text = ParityP, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    Next
                    LengthL = CShort(LengthLToolStripMenuItem.DropDownItems(i).Text)
                    For Each menuItem As ToolStripMenuItem In Me.LengthLToolStripMenuItem.DropDownItems
                        menuItem.CheckState = If(CDbl(menuItem.Text) = LengthL, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    Next
                    SaveMySettings()
                    Console.Write((Now.Ticks - nowTime) / (10 ^ 7) & " sec" & vbCrLf)
                    ' The bar jumps to full to mark success, however many combinations were
                    ' skipped.
                    fProgressBar.ProgressBar1.Value = fProgressBar.ProgressBar1.Maximum
                    fProgressBar.Button1.Text = "OK"
                    fProgressBar.Label2.Text = "Settings detected." & vbCrLf & BaudRateB & " , " & ParityP & " , " & LengthL
                    Do While fProgressBar.Visible = True
                        Application.DoEvents()
                        If FlagRsScan = False Then
                            fProgressBar.Close()
                        End If
                    Loop
                    Exit Sub
                Else
                    ' If the user has already closed the progress dialog, the scan stops without
                    ' touching the menus.
                    If fProgressBar.Visible = False Then Exit Sub
                    fProgressBar.ProgressBar1.Value += 1
                End If
            Next
        Next
        Console.Write((Now.Ticks - nowTime) / (10 ^ 7) & " sec" & vbCrLf)
        SendMessage(New HandleRef(fProgressBar.ProgressBar1, fProgressBar.ProgressBar1.Handle), PBM_SETSTATE, PBST_ERROR, IntPtr.Zero)
        fProgressBar.Button1.Text = "OK"
        fProgressBar.Label2.Text = "Could not detect settings." & vbCr & "Please check the COM port settings or the cable used."
        Do While fProgressBar.Visible = True
            Application.DoEvents()
            If FlagRsScan = False Then
                fProgressBar.Close()
            End If
        Loop
    End Sub
    '' Start
    Private Sub RsOpen()
        ' Does nothing when the port is already open, so a second Start is ignored.
        If SerialPort1.IsOpen = False Then
            Button1.Text = "Stop"
            DataReset()   'ｂdata, data, data2
            If CheckBox1.Checked = True Then
                ' FirstDelete simply mirrors CheckBox1 at the moment the port is opened.
                FirstDelete = True
            Else
                FirstDelete = False
            End If
            ' RsOpenTime records the start of this session in ticks.
            RsOpenTime = Now.Ticks
            ' Port properties such as PortName must be set while the port is closed, so OptionSet
            ' runs before Open.
            OptionSet()
            Try
                SerialPort1.Open()
                ' Drops any bytes that were buffered before this session.
                SerialPort1.DiscardInBuffer()
                CheckBox1.Enabled = True

                Button6.Enabled = True
                RS232CRToolStripMenuItem.Enabled = False
                Me.Icon = My.Resources.MISC131
                ' Timer3 is started only after a successful open. StopCom stops it together with
                ' the other timers.
                Timer3.Start()
            Catch
                MsgBox("Can not Open !" + vbCr & "Please Check Setting of Com Port !", MsgBoxStyle.Critical)
                Button1.Text = "Start"
                ' StopCom restores the idle UI and icon after a failed open.
                StopCom()
                Exit Sub
            End Try
        End If
    End Sub

    '' Stop
    Private Sub RsClose()
        ' Closing applies only to an open port, so calling this repeatedly is harmless.
        If SerialPort1.IsOpen = True Then
            Button1.Text = "Start"
            SerialPort1.Close()
            RS232CRToolStripMenuItem.Enabled = True
        End If
    End Sub

    '' SendCommand
    Private Sub SendCom()
        ' Appends the terminator chosen in the menu: CR alone, or else CR+LF.
        SendDat = ComboBox1.Text & If(TerminatorToolStripMenuItemCR.Checked, vbCr, vbCrLf)
        ' Sending is refused once Class1.DataNum reaches 60000. A count of 59999 still sends.
        If Class1.DataNum >= 60000 Then
            MessageBox.Show("Data Overflow")
        Else
            Try
                ' Write throws when the port is not open, and that case lands in the error box
                ' below.
                SerialPort1.Write(SendDat)
            Catch ex As Exception
                MessageBox.Show("File can not send data.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    '' Stop
    Private Sub StopCom()
        ' Stops every timer first so that none fires against a closed port. Then it closes the
        ' port and returns the controls to their idle state.
        Timer3.Stop()
        Timer1.Stop()
        Timer2.Stop()
        Timer6.Stop()

        RsClose()

        FileFToolStripMenuItem.Enabled = True
        RS232CRToolStripMenuItem.Enabled = True
        Button1.Enabled = True
        Button6.Enabled = False

        ' The stoptime field is reset to 0 on every stop.
        stoptime = 0

        Me.Icon = My.Resources.GRAPH15
        ComboBox1.Enabled = True
    End Sub

    ' Option set
    Private Sub OptionSet()

        ' Copies the checked menu items onto SerialPort1. When no item in a group is checked, that
        ' property keeps its previous value.
        Try
            SerialPort1.PortName = COM1ToolStripComboBox1.Text
            ' BaudRateB is a Single, so CInt rounds it. It normally holds a whole menu value such
            ' as 9600.
            SerialPort1.BaudRate = CInt(BaudRateB)
            If ParityToolStripMenuItemNone.Checked = True Then
                SerialPort1.Parity = Ports.Parity.None
            ElseIf ParityToolStripMenuItemOdd.Checked = True Then
                SerialPort1.Parity = Ports.Parity.Odd
            ElseIf ParityToolStripMenuItemEven.Checked = True Then
                SerialPort1.Parity = Ports.Parity.Even
            End If
            If LengthToolStripMenuItem7.Checked = True Then
                SerialPort1.DataBits = 7
            ElseIf LengthToolStripMenuItem8.Checked = True Then
                SerialPort1.DataBits = 8
            End If
            If StopBitToolStripMenuItem1.Checked = True Then
                SerialPort1.StopBits = Ports.StopBits.One
            ElseIf StopBitToolStripMenuItem15.Checked = True Then
                SerialPort1.StopBits = Ports.StopBits.OnePointFive
            ElseIf StopBitToolStripMenuItem2.Checked = True Then
                SerialPort1.StopBits = Ports.StopBits.Two
            End If
            ' Only the CR+LF item selects vbCrLf. Any other state uses vbCr.
            If TerminatorToolStripMenuItemCRLF.Checked = True Then
                SerialPort1.NewLine = vbCrLf
            Else
                SerialPort1.NewLine = vbCr
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds the chart for a new empty session. The series needs a single point at (0,0), and both
    ''' axes are fixed at a maximum of 100 with steps of 20.
    ''' </summary>
    Private Sub Chart_Set()
        Dim outputx As Byte = 0
        Dim outputy As Byte = 0

        ' The series must exist before Chart_Op runs, because Chart_Op sets its BorderWidth and
        ' MarkerStyle.
        Dim chsSeries As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series.Add("Table1")
        With chsSeries
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .IsVisibleInLegend = False
        End With
        Chart1.Series("Table1").Color = Color.Red
        Chart1.Series("Table1").BorderColor = Color.Red
        Chart1.Series("Table1").MarkerColor = Color.Transparent
        Chart1.Series("Table1").Points.AddXY(outputx, outputy)


        Chart1.ChartAreas("ChartArea1").AxisY.Interval = 20
        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
        Chart1.ChartAreas("ChartArea1").AxisX.Interval = 20
        Chart1.ChartAreas("ChartArea1").AxisX.Maximum = 100

        With Chart1
            Chart_Axis()
            Chart_Op()

            ' Empties the data table and names the session "New.csv". The Date title shows the
            ' current time.
            DataSet1.Tables("Table1").Clear()
            Class1.FileName = "New.csv"
            ToolStripTextBox5.Text = Class1.FileName

            .Titles("Date").Text = CStr(Now())

            Chart1.Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds series "Table1" from every data row using the current XAxis and YAxis choices and
    ''' the axis limits.
    ''' </summary>
    Public Sub Chart_Repaint_Axis()
        Dim x As Double
        Dim y As Double
        Dim i As Integer
        With Chart1
            .Series.Clear()
            .Series.Add("Table1")
            ' ToolStripMenuItem4 being checked selects both Line with circle markers of size 7 and
            ' the marker style below. Otherwise FastLine is drawn with no markers.
            If ToolStripMenuItem4.Checked = True Then
                .Series("Table1").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Else
                .Series("Table1").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            End If
            .Series("Table1").Color = Color.Red
            .Series("Table1").BorderColor = Color.Red
            .Series("Table1").MarkerColor = Color.Transparent
            ' ToolStripMenuItem1 selects a 1-pixel line. Otherwise the line is 2 pixels wide.
            If ToolStripMenuItem1.Checked = True Then
                Chart1.Series("Table1").BorderWidth = 1
            Else
                Chart1.Series("Table1").BorderWidth = 2
            End If
            If ToolStripMenuItem4.Checked = True Then
                .Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                .Series("Table1").MarkerSize = 7
            Else
                .Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            End If
            ' Row 0 is the header row added by DataGridView_Start, so row 1 is the first reading
            ' and the time origin. A table with only the header row leaves the series empty. This
            ' line is outside any Try, so a bad date in row 1 throws here.
            If DataSet1.Tables("Table1").Rows.Count < 2 Then Exit Sub
            Dim combinedtime1 As DateTime = DateTime.Parse(DataSet1.Tables("Table1").Rows(1)(1) & " " & DataSet1.Tables("Table1").Rows(1)(2))   'dt1＋dt2

            LastRow = DataSet1.Tables("Table1").Rows.Count - 1
            ' Row 0 is skipped. Each reading becomes one point.
            For i = 1 To LastRow
                Try
                    ' XAxis values 0, 1 and 2 give elapsed seconds, minutes and hours since row 1,
                    ' taken from the Date and Time columns. If row 1 is at 10:00:00 and row i at
                    ' 10:01:30, x is 90, 1.5 or 0.025.
                    If XAxis = 0 Then
                        Dim combinedtime2 As DateTime = DateTime.Parse(DataSet1.Tables("Table1").Rows(i)(1) & " " & DataSet1.Tables("Table1").Rows(i)(2))   'dt1＋dt2
                        Dim combinedtimes As System.TimeSpan = combinedtime2.Subtract(combinedtime1)
                        Dim elapsed As Double = combinedtimes.TotalSeconds
                        ' Abs keeps x non-negative even when a row's time is earlier than row 1.
                        x = System.Math.Abs(elapsed)
                    ElseIf XAxis = 1 Then
                        Dim combinedtime2 As DateTime = DateTime.Parse(DataSet1.Tables("Table1").Rows(i)(1) & " " & DataSet1.Tables("Table1").Rows(i)(2))   'dt1＋dt2
                        Dim combinedtimes As System.TimeSpan = combinedtime2.Subtract(combinedtime1)
                        Dim elapsed As Double = combinedtimes.TotalMinutes
                        x = System.Math.Abs(elapsed)
                    ElseIf XAxis = 2 Then
                        Dim combinedtime2 As DateTime = DateTime.Parse(DataSet1.Tables("Table1").Rows(i)(1) & " " & DataSet1.Tables("Table1").Rows(i)(2))   'dt1＋dt2
                        Dim combinedtimes As System.TimeSpan = combinedtime2.Subtract(combinedtime1)
                        Dim elapsed As Double = combinedtimes.TotalHours
                        x = System.Math.Abs(elapsed)
                    Else
                        ' Any other XAxis value plots column 0, the running number. A cell that
                        ' cannot be parsed plots at x = 0.
                        x = CDbl(DataSet1.Tables("Table1").Rows(i).Item(0))
                    End If
                Catch ex As Exception
                    x = 0
                End Try
                Try
                    ' YAxis is used directly as the column index of the plotted value.
                    Dim str As String = CStr(DataSet1.Tables("Table1").Rows(i).Item(YAxis))
                    ' Turning commas into dots lets a value such as "1,5" read as 1.5. Val reads
                    ' the leading number and stops at the first character that cannot belong to
                    ' it, so "12.5 V" gives 12.5 and "abc" gives 0.
                    str = str.Replace(",", ".")
                    y = Val(str)
                Catch ex As Exception
                    y = 0
                End Try
                .Series("Table1").Points.AddXY(x, y)
                ' With auto X, the minimum stays at 0 and NaN lets the chart pick the maximum and
                ' interval. The manual limits come from the button texts, which must hold numbers
                ' because CDbl has no Try around it.
                If XautoCheckBox.Checked = True Then
                    .ChartAreas("ChartArea1").AxisX.Minimum = 0
                    .ChartAreas("ChartArea1").AxisX.Maximum = Double.NaN
                    .ChartAreas("ChartArea1").AxisX.Interval = Double.NaN
                Else
                    .ChartAreas("ChartArea1").AxisX.Minimum = CDbl(XminiButton.Text)
                    .ChartAreas("ChartArea1").AxisX.Maximum = CDbl(XmaxButton.Text)
                    .ChartAreas("ChartArea1").AxisX.Interval = Double.NaN
                End If
                If YautoCheckBox.Checked = True Then
                    .ChartAreas("ChartArea1").AxisY.Minimum = Double.NaN
                    .ChartAreas("ChartArea1").AxisY.Maximum = Double.NaN
                    .ChartAreas("ChartArea1").AxisY.Interval = Double.NaN
                Else
                    .ChartAreas("ChartArea1").AxisY.Minimum = CDbl(YminiButton.Text)
                    .ChartAreas("ChartArea1").AxisY.Maximum = CDbl(YmaxButton.Text)
                    .ChartAreas("ChartArea1").AxisY.Interval = Double.NaN
                End If

            Next
            ' Shows the y of the last row drawn. The header row alone exits earlier, so this point
            ' is reached only with at least one reading.
            Chart1.Titles("FValue").Text = CStr(y)    '新
        End With
    End Sub

    ''' <summary>
    ''' Copies the stored xauto, yauto, XAxis and YAxis values onto the checkboxes and menu items.
    ''' Values outside the handled cases leave the menus as they were.
    ''' </summary>
    Private Sub Chart_Axis()
        With Chart1
            If xauto = 1 Then
                XautoCheckBox.Checked = True
            Else
                XautoCheckBox.Checked = False
            End If
            If yauto = 1 Then
                YautoCheckBox.Checked = True
            Else
                YautoCheckBox.Checked = False
            End If
            If XAxis = 0 Then
                ToolStripMenuItem7.Checked = True
                ToolStripMenuItem8.Checked = False
                ToolStripMenuItem9.Checked = False
                ToolStripMenuItem10.Checked = False
                ' This axis title matches the elapsed-seconds case in Chart_Repaint_Axis.
                .ChartAreas("ChartArea1").AxisX.Title = "Time(sec)"
            ElseIf XAxis = 1 Then
                ToolStripMenuItem7.Checked = False
                ToolStripMenuItem8.Checked = True
                ToolStripMenuItem9.Checked = False
                ToolStripMenuItem10.Checked = False
                .ChartAreas("ChartArea1").AxisX.Title = "Time(min)"
            ElseIf XAxis = 2 Then
                ToolStripMenuItem7.Checked = False
                ToolStripMenuItem8.Checked = False
                ToolStripMenuItem9.Checked = True
                ToolStripMenuItem10.Checked = False
                .ChartAreas("ChartArea1").AxisX.Title = "Time(hour)"
            ElseIf XAxis = 3 Then
                ToolStripMenuItem7.Checked = False
                ToolStripMenuItem8.Checked = False
                ToolStripMenuItem9.Checked = False
                ToolStripMenuItem10.Checked = True
                .ChartAreas("ChartArea1").AxisX.Title = "Time(Number)"
            End If


            ' YAxis 3, 4 and 5 correspond to menu items 11, 12 and 13 in that order.
            If YAxis = 3 Then
                ToolStripMenuItem11.Checked = True
                ToolStripMenuItem12.Checked = False
                ToolStripMenuItem13.Checked = False
            ElseIf YAxis = 4 Then
                ToolStripMenuItem11.Checked = False
                ToolStripMenuItem12.Checked = True
                ToolStripMenuItem13.Checked = False
            ElseIf YAxis = 5 Then
                ToolStripMenuItem11.Checked = False
                ToolStripMenuItem12.Checked = False
                ToolStripMenuItem13.Checked = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the stored line, marker, decimal-point and AutoS settings onto the menus. It applies
    ''' the line width and marker style to the existing series.
    ''' </summary>
    Private Sub Chart_Op()
        With Chart1

            ' Line = 1 means 1-pixel width. Any other value means 2.
            If Line = 1 Then
                ToolStripMenuItem1.Checked = True
                ToolStripMenuItem2.Checked = False
                .Series("Table1").BorderWidth = 1
            Else
                ToolStripMenuItem1.Checked = False
                ToolStripMenuItem2.Checked = True
                .Series("Table1").BorderWidth = 2
            End If
            If Marker = 1 Then
                ToolStripMenuItem3.Checked = False
                ToolStripMenuItem4.Checked = True
                .Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Else
                ToolStripMenuItem3.Checked = True
                ToolStripMenuItem4.Checked = False
                .Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            End If
            If DecimalPoint = 0 Then
                ToolStripMenuItem5.Checked = True
                ToolStripMenuItem6.Checked = False
            Else
                ToolStripMenuItem5.Checked = False
                ToolStripMenuItem6.Checked = True
            End If
            ' The sense is inverted: AutoS = 0 checks CheckBox7.
            If AutoS = 0 Then
                CheckBox7.Checked = True
            Else
                CheckBox7.Checked = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Plots freshly loaded rows using column XAxis as raw x. Unlike Chart_Repaint_Axis, it does no
    ''' time arithmetic.
    ''' </summary>
    Private Sub FileOpen()
        Dim xr As Double
        Dim yr As Double
        Dim i As Integer

        With Chart1
            .Series.Clear()

            .Series.Add("Table1")
            .Series("Table1").ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Series("Table1").Color = Color.Red
            .Series("Table1").BorderColor = Color.Red
            .Series("Table1").MarkerColor = Color.Transparent
            If ToolStripMenuItem4.Checked = True Then
                .Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                .Series("Table1").MarkerSize = 7
            Else
                .Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            End If

            LastRow = DataSet1.Tables("Table1").Rows.Count - 1
            For i = 1 To LastRow
                Try
                    ' A cell that CDbl cannot convert, such as a date or time string, plots at x =
                    ' 0.
                    xr = CDbl(DataSet1.Tables("Table1").Rows(i).Item(XAxis))
                Catch ex As Exception
                    xr = 0
                End Try
                Try
                    Dim strY As String = CStr(DataSet1.Tables("Table1").Rows(i).Item(YAxis))
                    strY = strY.Replace(",", ".")
                    yr = Val(strY)
                Catch ex As Exception
                    yr = 0
                End Try
                .Series("Table1").Points.AddXY(xr, yr)
            Next
        End With

        ' The name is taken from OpenFileDialog1. The drag-and-drop path overwrites both texts
        ' immediately after this call.
        Chart1.Titles("Name").Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
        ToolStripTextBox5.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)

    End Sub

    ''' <summary>
    ''' Clears the table and adds a header row whose cells hold the column names. This is the row
    ''' that the chart loops skip.
    ''' </summary>
    Private Sub DataGridView_Start()
        Dim r As DataRow

        '' Clear
        Me.DataSet1.Tables("Table1").Clear()

        r = DataSet1.Tables("Table1").NewRow()
        r.Item("No.") = "No."
        r.Item("Date") = "Date"
        r.Item("Time") = "Time"
        r.Item("Header") = "Header"
        r.Item("Data") = "Data"
        r.Item("Unit") = "Unit"
        r.Item("Data2") = "Data2"
        r.Item("Data3") = "Data3"
        r.Item("Data4") = "Data4"
        r.Item("Data5") = "Data5"
        r.Item("Data6") = "Data6"
        r.Item("Data7") = "Data7"
        r.Item("Data8") = "Data8"
        DataSet1.Tables("Table1").Rows.Add(r)
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        ' Relies on DataGridView1 showing Table1, so that the new row is grid row 0. Freezing it
        ' keeps it in view while scrolling.
        DataGridView1.Rows(0).DefaultCellStyle.BackColor = Color.Gainsboro
        DataGridView1.Rows(0).Frozen = True
        ' Clearing CurrentCell leaves no cell selected.
        DataGridView1.CurrentCell = Nothing

    End Sub

    Private Sub DataGridView_Width_Set()
        ' Fixed pixel widths are applied to the first six columns only.
        DataGridView1.Columns(0).Width = 35
        DataGridView1.Columns(1).Width = 40
        DataGridView1.Columns(2).Width = 40
        DataGridView1.Columns(3).Width = 55
        DataGridView1.Columns(4).Width = 40
        DataGridView1.Columns(5).Width = 40

    End Sub

    Private Sub RemarksLabel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemarksLabel.DoubleClick
        ' The OpForm title tells the dialog which value is being edited. The current text is
        ' passed in, and the dialog is shown modally over this form.
        OpForm.Text = "Remarks"
        OpForm.TextBox1.Text = RemarksLabel.Text
        OpForm.ShowDialog(Me)
    End Sub

    Private Sub XminiButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XminiButton.Click
        OpForm.Text = "X mini"
        OpForm.TextBox1.Text = XminiButton.Text
        OpForm.ShowDialog(Me)
    End Sub

    Private Sub XmaxButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XmaxButton.Click
        OpForm.Text = "X max"
        OpForm.TextBox1.Text = XmaxButton.Text
        OpForm.ShowDialog(Me)
    End Sub

    Private Sub YminiButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YminiButton.Click
        OpForm.Text = "Y mini"
        OpForm.TextBox1.Text = YminiButton.Text
        OpForm.ShowDialog(Me)
    End Sub

    Private Sub YmaxButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YmaxButton.Click
        OpForm.Text = "Y max"
        OpForm.TextBox1.Text = YmaxButton.Text
        OpForm.ShowDialog(Me)
    End Sub

    Private Sub Chart1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Chart1.DragEnter
        ' Only file drops are accepted, so DragDrop fires only for files.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Chart1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Chart1.DragDrop
        ' Only the first dropped file is used. Its bare name becomes the chart title.
        Dim strFilePath As String = System.IO.Path.GetFileName(CStr(e.Data.GetData(DataFormats.FileDrop)(0)))

        ' Stops any running session before the table is replaced.
        StopCom()

        DataSet1.Tables("Table1").Clear()
        ' ReadCSV fills DataTable1 from the dropped file's full path, using comma as the
        ' separator.
        ReadCSV(DataTable1, True, CStr(e.Data.GetData(DataFormats.FileDrop)(0)), ",", False)
        FileOpen()

        Chart1.Titles("Name").Text = strFilePath
        ToolStripTextBox5.Text = strFilePath
        Chart_Axis()
        Chart_Op()
        ' Chart_Repaint_Axis rebuilds the series that FileOpen just drew, this time with the XAxis
        ' time handling and the axis limits.
        Chart_Repaint_Axis()

        If ToolStripMenuItem11.Checked = True Then
            Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
        ElseIf ToolStripMenuItem12.Checked = True Then
            Try
                ' Appends row 1's column 5 in parentheses. With no row 1, the Catch falls back to
                ' the plain label.
                Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1)(5) & ")"
            Catch ex As Exception
                Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
            End Try
        ElseIf ToolStripMenuItem13.Checked = True Then
            Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
        End If
        ' Shows the final-value titles that Chart_Repaint_Axis filled.
        Chart1.Titles("Final").Visible = True
        Chart1.Titles("FValue").Visible = True
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

    End Sub

End Class
