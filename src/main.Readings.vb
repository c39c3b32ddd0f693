' Turns queued serial readings into grid rows and keeps the chart, timers and menus in step with
' them. On each Timer3 tick, items are taken from the front of ReceivedList. Each non-empty text
' is split character by character into a header, a value, a unit and up to seven more fields, then
' added as a row numbered by DataNum to Table1 of DataSet1. Each stored row sets FlagRedraw, which
' Timer5 consumes to repaint the chart titles, while Timer6 counts stoptime ticks toward an
' automatic StopCom and Timer7 gates the baud rate scan menu item. The New menu item stops
' communication and resets DataNum, startChart, the chart and the grid columns, so numbering
' restarts at 1.
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.OleDb


Partial Public Class main
    Inherits System.Windows.Forms.Form

    Dim StaticValue As Short

    ''' <summary>
    ''' Holds "Table1", which Timer3 appends rows to and Timer5 reads back for the data title.
    ''' </summary>
    Public WithEvents DataSet1 As System.Data.DataSet

    ''' <summary>
    ''' Commacount is the index of the field being filled: 0 header, 1 value, 2 unit, 3 to 9 extra
    ''' fields. It advances on a comma, on a run of blanks or semicolons, or on certain signs and
    ''' letters, and some cases step it back. A comma advances the index first and is then stored as
    ''' the first character of the new field, where it is dropped once a second character arrives.
    ''' CharCount counts the signs seen and decides when a sign opens a new field.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim record0 As DataRow

        Dim separatorRun, Header, data1, data2, data3, data4, data5, data6, data7, data8, data9, datach As String

        Dim Commacount, CharCount, valueLetters As String
        Dim StartTime As DateTime

        Chart1.Titles("Name").Text = ToolStripTextBox5.Text
        RecvDat2 = ""

        '**************************************************** Scanning Received Data
        Dim DataLimit As Integer = 50000
        ' On any tick where the count is already at the limit, communication is stopped and the
        ' message is shown again; no more rows are added.
        If DataNum >= DataLimit Then
            Call StopCom()
            MessageBox.Show("Data Overflow")
        Else
            Dim FlagSound As Boolean = False

            ' Reaching the limit mid-list leaves the rest queued, so the next tick takes the
            ' overflow branch.
            Do While (ReceivedList.Count > 0) And (DataNum < DataLimit)
                ' Each item carries its own tick count, so the Date and Time columns show arrival
                ' time, while the chart's Date title uses the current clock.
                StartTime = New DateTime(ReceivedList(0).ticks)
                RecvDat2 = ReceivedList(0).text
                ReceivedList.RemoveAt(0)

                '***** DataTable dr
                ReceivedDataLabel.Text = RecvDat2
                ' An empty text is already dequeued and shown, but it gets no row and does not
                ' advance DataNum.
                If RecvDat2 = "" Then GoTo nextLoop 'reading multiline
                DataNum += 1
                record0 = DataSet1.Tables("Table1").NewRow

                record0.Item("No.") = DataNum
                record0.Item("Date") = StartTime.Date.ToShortDateString
                record0.Item("Time") = StartTime.ToLongTimeString
                Chart1.Titles("Date").Text = Now()

                '**** parse 
                Header = ""
                ' Parser state is reset for every line so fields never carry over between
                ' readings.
                CharCount = 0 : separatorRun = 0 : Commacount = 0 : valueLetters = 0
                data1 = "" : data2 = "" : data3 = "" : data4 = "" : data5 = "" : data6 = "" : data7 = "" : data8 = "" : data9 = ""
                Dim datalen As Integer = RecvDat2.Length
                For i As Integer = 1 To datalen
                    datach = RecvDat2(i - 1)
                    Select Case datach
                        ' Both ranges include the comma, so commas reach the per-field rules
                        ' below; blank and semicolon are taken by the separator Case.
                        Case "!" To ":", "<" To "~"  '##########################################################data
                            If datach = "," Then Commacount = Commacount + 1
                            Select Case Commacount
                                Case 0
                                    Header = Header & datach
                                    ' A line that starts with a sign has no header: the sign
                                    ' becomes the start of the value and parsing jumps to field 1,
                                    ' e.g. "+0012.3 g" gives Header "", Data "+0012.3", unit "g".
                                    If Header = "+" OrElse Header = "-" Then CharCount = CharCount + 1 : data1 = Header : Header = "" : Commacount = Commacount + 1
                                    ' Strips the comma that opened the field once real content
                                    ' follows; a lone comma is kept so later checks can see it.
                                    If Header.Length >= 2 Then If Microsoft.VisualBasic.Left(Header, 1) = "," Then Header = Header.Remove(0, 1)
                                Case 1
                                    Select Case datach
                                        Case "+", "-"
                                            CharCount = CharCount + 1
                                            ' The second sign of the line (CharCount 2) starts the
                                            ' unit field, unless the value so far is ",-".
                                            If CharCount = 2 AndAlso data1 <> ",-" Then data2 = datach : Commacount = Commacount + 1 Else data1 = data1 & datach
                                        Case "A" To "Z", "a" To "z"
                                            ' A letter opens the unit when the value already has
                                            ' two or more characters, the header is not "EC",
                                            ' exactly one earlier letter was not put into the
                                            ' value, and the value does not end in "9999999". For
                                            ' example, "ST,+0012.3g" gives unit "g". Otherwise the
                                            ' letter stays in the value and valueLetters grows.
                                            If Header <> "EC" AndAlso data1.Length >= 2 AndAlso valueLetters <> 1 AndAlso Microsoft.VisualBasic.Right(data1, 7) <> "9999999" Then
                                                data2 = data2 & datach
                                                Commacount = Commacount + 1
                                            Else
                                                data1 = data1 & datach
                                                valueLetters = valueLetters + 1
                                            End If

                                        Case Else
                                            data1 = data1 & datach
                                    End Select
                                    If data1.Length >= 2 Then If Microsoft.VisualBasic.Left(data1, 1) = "," Then data1 = data1.Remove(0, 1)
                                Case 2
                                    data2 = data2 & datach
                                    ' A field 2 that is only a comma, or a value that is only a
                                    ' sign, is folded back into the value, and the index returns
                                    ' to 1, except for the listed status tokens and "D1". Trace
                                    ' "ST,+0012,34 g": the second comma makes data2 ",", which is
                                    ' folded to give data1 "+0012,", and "34" then follows it, so
                                    ' a decimal comma stays inside the value.
                                    If data2 = "," OrElse data1 = "+" OrElse data1 = "-" Then
                                        Select Case data1
                                            Case ",HI", ",LO", ",OK", ",--", ",-9999999E+19", ",+9999999E+19" 'ALI2 Only
                                            Case "D1" 'P730
                                            Case Else
                                                data1 = data1 & data2
                                                data2 = "" : Commacount = Commacount - 1
                                        End Select
                                    End If
                                    If data2.Length >= 2 Then If Microsoft.VisualBasic.Left(data2, 1) = "," Then data2 = data2.Remove(0, 1)
                                ' A comma while the header is empty also goes back to the unit,
                                ' keeping field 3 empty.
                                Case 3
                                    ' After a status token such as ",HI", characters stay in the
                                    ' unit until a blank or ";" has been seen, because separatorRun
                                    ' is nonzero only after a separator.
                                    If (Header = "" AndAlso datach = ",") OrElse data2 = "," OrElse ((data1 = ",HI" OrElse data1 = ",LO" OrElse data1 = ",OK" OrElse data1 = ",--") AndAlso separatorRun = 0) Then
                                        data2 = data2 & datach : Commacount = Commacount - 1
                                    Else
                                        data3 = data3 & datach
                                    End If
                                    If data3.Length >= 2 Then If Microsoft.VisualBasic.Left(data3, 1) = "," Then data3 = data3.Remove(0, 1)
                                Case 4
                                    ' After an "FL" field, the fourth sign of the line or an "m"
                                    ' or "g" opens field 5; other characters build field 4.
                                    If data3 = ",FL" OrElse data3 = "FL" Then
                                        If datach = "+" OrElse datach = "-" Then
                                            CharCount = CharCount + 1
                                            If CharCount = 4 Then data5 = datach : Commacount = Commacount + 1 Else data4 = data4 & datach
                                        ElseIf datach = "m" OrElse datach = "g" Then
                                            data5 = data5 & datach
                                            Commacount = Commacount + 1
                                        Else
                                            data4 = data4 & datach
                                        End If
                                    ElseIf data3 = "," Then
                                        data3 = datach
                                        Commacount = Commacount - 1
                                    Else
                                        data4 = data4 & datach
                                    End If
                                    If data4.Length >= 2 Then If Microsoft.VisualBasic.Left(data4, 1) = "," Then data4 = data4.Remove(0, 1)
                                Case 5 '##########################################5
                                    ' For "FL" lines a comma in field 5 is handed back to field 4
                                    ' as part of its number, mirroring the value fold-back.
                                    If (data3 = ",FL" OrElse data3 = "FL") AndAlso datach = "," Then
                                        data4 = data4 & datach
                                        Commacount = Commacount - 1
                                    ElseIf datach = "+" OrElse datach = "-" Then
                                        CharCount = CharCount + 1
                                        ' The fourth sign opens field 6 unless the value is ",-".
                                        If CharCount = 4 AndAlso data1 <> ",-" Then
                                            data6 = datach : Commacount = Commacount + 1
                                        Else
                                            data5 = data5 & datach
                                        End If
                                    Else
                                        data5 = data5 & datach
                                    End If
                                    If data5.Length >= 2 Then If Microsoft.VisualBasic.Left(data5, 1) = "," Then data5 = data5.Remove(0, 1)
                                ' Fields 6 to 9 take characters without further rules; only a
                                ' comma or a separator moves on.
                                Case 6
                                    data6 = data6 & datach
                                    If data6.Length >= 2 Then If Microsoft.VisualBasic.Left(data6, 1) = "," Then data6 = data6.Remove(0, 1)
                                Case 7
                                    data7 = data7 & datach
                                    If data7.Length >= 2 Then If Microsoft.VisualBasic.Left(data7, 1) = "," Then data7 = data7.Remove(0, 1)
                                Case 8
                                    data8 = data8 & datach
                                    If data8.Length >= 2 Then If Microsoft.VisualBasic.Left(data8, 1) = "," Then data8 = data8.Remove(0, 1)
                                Case 9
                                    data9 = data9 & datach
                                    If data9.Length >= 2 Then If Microsoft.VisualBasic.Left(data9, 1) = "," Then data9 = data9.Remove(0, 1)
                            End Select

                            ' Any stored character ends a separator run, so the next blank or
                            ' semicolon counts as a new field boundary.
                            separatorRun = 0
                        Case " ", ";"  'blank between non-numeric data number
                            ' A run of blanks or semicolons counts as one separator.
                            ' separatorRun is cleared only by a stored character, so control
                            ' characters inside a run do not split it.
                            If separatorRun = 0 Then
                                Commacount = Commacount + 1
                                separatorRun = separatorRun + 1
                            End If
                    End Select
                Next

                ' The value and field 4 can end with a comma absorbed by fold-back, e.g.
                ' "+0012.34," from "ST,+0012.34,g", so one trailing comma is cut.
                If Microsoft.VisualBasic.Right(data1, 1) = "," Then data1 = Mid(data1, 1, Len(data1) - 1)
                If Microsoft.VisualBasic.Right(data4, 1) = "," Then data4 = Mid(data4, 1, Len(data4) - 1)

                ' Only the value, unit, field 4 and field 5 are converted: DecimalPoint 1 gives
                ' commas, any other setting gives dots, so "+0012,34" becomes "+0012.34".
                If DecimalPoint = 1 Then
                    data1 = data1.Replace(".", ",")
                    data2 = data2.Replace(".", ",")
                    data4 = data4.Replace(".", ",")
                    data5 = data5.Replace(".", ",")
                Else
                    data1 = data1.Replace(",", ".")
                    data2 = data2.Replace(",", ".")
                    data4 = data4.Replace(",", ".")
                    data5 = data5.Replace(",", ".")
                End If

                record0.Item("Header") = Mid(Header, 1)
                record0.Item("Data") = Mid(data1, 1)
                record0.Item("unit") = Mid(data2, 1)

                ' Parsed fields are shifted by one against the grid names: data3 fills column
                ' "Data2" and so on up to data9 in "Data8". A column is shown the first time it
                ' gets content and stays visible until New hides it again.
                If data9 <> "" Then
                    record0.Item("Data8") = (Mid(data9, 1))
                    DataGridView1.Columns("Data8").Visible = True
                End If
                If data8 <> "" Then
                    record0.Item("Data7") = (Mid(data8, 1))
                    DataGridView1.Columns("Data7").Visible = True
                End If
                If data7 <> "" Then
                    record0.Item("Data6") = (Mid(data7, 1))
                    DataGridView1.Columns("Data6").Visible = True
                End If
                If data6 <> "" Then
                    record0.Item("Data5") = (Mid(data6, 1))
                    DataGridView1.Columns("Data5").Visible = True
                End If
                If data5 <> "" Then
                    record0.Item("Data4") = (Mid(data5, 1))
                    DataGridView1.Columns("Data4").Visible = True
                End If
                If data4 <> "" Then
                    record0.Item("Data3") = (Mid(data4, 1))
                    DataGridView1.Columns("Data3").Visible = True
                End If
                If data3 <> "" Then
                    record0.Item("Data2") = (Mid(data3, 1))
                    DataGridView1.Columns("Data2").Visible = True
                End If


                ' The beep sounds only after a successful add.
                Try
                    DataSet1.Tables("Table1").Rows.Add(record0)

                    If OnToolStripMenuItem.Checked = True Then System.Media.SystemSounds.Beep.Play()

                Catch ex As Exception
                    ' If the row is rejected, it is added again with every field blank, so its
                    ' number still appears in sequence.
                    record0.Item("No.") = DataNum
                    record0.Item("Date") = ""
                    record0.Item("Time") = ""
                    record0.Item("Header") = ""
                    record0.Item("Data") = ""
                    record0.Item("Unit") = ""
                    record0.Item("Data2") = ""
                    record0.Item("Data3") = ""
                    record0.Item("Data4") = ""
                    record0.Item("Data5") = ""
                    record0.Item("Data6") = ""
                    record0.Item("Data7") = ""
                    record0.Item("Data8") = ""
                    DataSet1.Tables("Table1").Rows.Add(record0)
                End Try
                ' Reaching 1000 or 10000 rows sets a flag that makes the first grid column resize
                ' once after the loop.
                If DataNum = 1000 Or DataNum = 10000 Then FlagSound = True

                ' The first stored row after a reset clears the old chart points and scrolls the
                ' grid so column 3 is the first one shown; a failed scroll is ignored.
                If startChart = 0 Then 'clear column
                    Chart1.Series("Table1").Points.Clear()
                    startChart = 1
                    Try
                        DataGridView1.FirstDisplayedScrollingColumnIndex = 3
                    Catch ex As Exception
                    End Try
                End If

                ' Tells Timer5 that new data needs a chart repaint.
                FlagRedraw = True

nextLoop:
            Loop

            ' With CheckBox7 checked, the grid jumps to the last row, but only when it is already
            ' scrolled past the top.
            If CheckBox7.Checked = True Then
                If DataGridView1.FirstDisplayedScrollingRowIndex > 0 Then
                    If DataGridView1.RowCount > 1 Then DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
                End If
            End If

            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            If FlagSound = True Then
                DataGridView1.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.DisplayedCells)
            End If
            Button6.Enabled = True
            DataGridView1.CurrentCell = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Runs once per enable: it switches itself off and clears ErrorToCR, so it acts as a delay
    ''' before that flag drops.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Timer4.Enabled = False
        ErrorToCR = False
    End Sub

    ''' <summary>
    ''' The timer is stopped while the axes and titles are rebuilt and restarted afterwards, and
    ''' FlagRedraw is cleared first, so each batch of rows causes one repaint.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        If FlagRedraw = True Then
            FlagRedraw = False
            Timer5.Stop()

            Chart_Repaint_Axis()
            Chart1.Titles("Final").Visible = True
            Chart1.Titles("FValue").Visible = True

            If ToolStripMenuItem11.Checked Then
                Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
            ElseIf ToolStripMenuItem12.Checked Then
                Try
                    ' Adds the sixth column of the second row to the title; with fewer than two
                    ' rows the lookup throws and the plain menu text is used.
                    Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                Catch ex As Exception
                    Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                End Try
            ElseIf ToolStripMenuItem13.Checked Then
                Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
            End If

            Timer5.Start()
        End If
    End Sub

    ''' <summary>
    ''' stoptime counts ticks while CheckBox2 is checked and is not reset here.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        Dim AutostopTime As Double = Val(AutostopTextBox.Text)
        If CheckBox2.Checked = True Then
            ' The limit is 600 ticks per unit of the text box, e.g. "2" gives 1200 ticks. Text
            ' that Val cannot read gives 0, which stops communication on the first checked tick.
            If stoptime >= 600 * AutostopTime Then
                Call StopCom()
            Else
                stoptime += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The scan menu item is enabled only while a listed port is selected and no scan is running;
    ''' it is written only when its state must change.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        If COM1ToolStripComboBox1.Text = "" Or COM1ToolStripComboBox1.SelectedIndex < 0 Or FlagRsScan = True Then
            If BaudRateScanToolStripMenuItem.Enabled = True Then BaudRateScanToolStripMenuItem.Enabled = False
        Else
            If BaudRateScanToolStripMenuItem.Enabled = False Then BaudRateScanToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Communication is stopped before any prompt, so it stays stopped even if the user declines
    ''' the clear.
    ''' </summary>
    Private Sub NewStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewStripMenuItem.Click
        Dim dialog_ret As DialogResult
        Call StopCom()

        ' FirstClear 1 asks for confirmation, and FirstClear 0 clears without asking; both paths
        ' leave it at 0, and any other value clears nothing.
        If FirstClear = 1 Then
            dialog_ret = MessageBox.Show("   Will you clear this data?", "RsWeight", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If dialog_ret = System.Windows.Forms.DialogResult.Yes Then
                Chart1.Series.Clear()
                Call Chart_Set()
                ReceivedDataLabel.Text = ""
                FileName = "New.csv"
                Chart1.Titles("Name").Text = "New.csv"
                ToolStripTextBox5.Text = FileName

                Chart1.Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                Chart1.Titles("Final").Visible = False
                Chart1.Titles("FValue").Visible = False
                ' Only the confirmed path resets these three menu texts to their defaults.
                ToolStripMenuItem11.Text = "Header"
                ToolStripMenuItem12.Text = "Data"
                ToolStripMenuItem13.Text = "Unit"
                If ToolStripMenuItem11.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                ElseIf ToolStripMenuItem12.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                ElseIf ToolStripMenuItem13.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                End If

                RemarksLabel.Text = "Remarks:          "
                Chart1.Titles("Remarks").Text = "Remarks:          "
                DataGridView1.Columns("Data2").Visible = False
                DataGridView1.Columns("Data3").Visible = False
                DataGridView1.Columns("Data4").Visible = False
                DataGridView1.Columns("Data5").Visible = False
                DataGridView1.Columns("Data6").Visible = False
                DataGridView1.Columns("Data7").Visible = False
                DataGridView1.Columns("Data8").Visible = False
                FirstClear = 0
                DataNum = 0
                XautoCheckBox.Checked = True
                YautoCheckBox.Checked = True
                startChart = 0
                Chart1.Titles("Date").Text = Now()
                Call DataGridView_Start()
            End If
        ElseIf FirstClear = 0 Then
            Chart1.Series.Clear()
            Call Chart_Set()
            ReceivedDataLabel.Text = ""
            FileName = "New.csv"
            Chart1.Titles("Name").Text = "New.csv"
            ToolStripTextBox5.Text = FileName

            Chart1.Series("Table1").MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Chart1.Titles("Final").Visible = False
            Chart1.Titles("FValue").Visible = False
            RemarksLabel.Text = "Remarks:          "
            Chart1.Titles("Remarks").Text = "Remarks:          "
            DataGridView1.Columns("Data2").Visible = False
            DataGridView1.Columns("Data3").Visible = False
            DataGridView1.Columns("Data4").Visible = False
            DataGridView1.Columns("Data5").Visible = False
            DataGridView1.Columns("Data6").Visible = False
            DataGridView1.Columns("Data7").Visible = False
            DataGridView1.Columns("Data8").Visible = False
            FirstClear = 0
            DataNum = 0
            XautoCheckBox.Checked = True
            YautoCheckBox.Checked = True
            startChart = 0
            Chart1.Titles("Date").Text = Now()
            Call DataGridView_Start()
        End If
    End Sub
End Class
