' Runs the main form's option menus, chart axis settings, data-grid editing, close-time saving and
' the serial-port receive path. Menu handlers keep their check marks mutually exclusive, store the
' choice in form fields (Line, Marker, DecimalPoint, XAxis, YAxis, xauto, yauto) and redraw
' through Chart_Repaint_Axis when Table1 has rows. SerialPort1.DataReceived runs off the UI
' thread: it gathers text in NextDat, cuts it at each carriage return, and passes each line to
' Received on the UI thread through BeginInvoke. Received then files the line in ReceivedList or
' ListRsScan. Port errors and buffer overruns set ErrorToCR, which drops the next line, and are
' shown in Form5 no more than once per second.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports

Partial Public Class main
    Inherits System.Windows.Forms.Form

    '--------受信データの取込み用リストの定義宣言-------------------------------
    '---------------------------------------------------------------------------

    '終了メッセージ用
    Private Sub main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The port is stopped before any dialog appears, so no received lines are added to the
        ' table while the user decides whether to save.
        StopCom()
        ' FirstClear = 1 is the only case that asks to save; FirstClear = 0 just stores settings,
        ' and any other value closes without doing either.
        If FirstClear = 1 Then
            Dim Answer As System.Windows.Forms.DialogResult
            Answer = MessageBox.Show("   Will you save this data?", "RsWeight", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            ' The file name box pre-fills the dialog. CSV export writes to the path chosen in the
            ' dialog, and the box and title take the chosen name only after the export.
            SaveFileDialog1.FileName = ToolStripTextBox5.Text
            ' Only the No branch and the FirstClear = 0 branch call SaveMySettings; a close after
            ' a successful save skips it.
            If Answer = Windows.Forms.DialogResult.Yes Then
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    'OKボタンがクリックされたとき
                    ExportCsv(DataTable1, ToolStripTextBox5.Text)  'データをCSVファイルにセーブする
                Else
                    ' Cancelling the file dialog also cancels the form close, so the data stays on
                    ' screen.
                    e.Cancel = True
                    Return
                End If
                ' This runs only after the export, because the Else branch returns first; the
                ' export itself uses the box's earlier text.
                ToolStripTextBox5.Text = System.IO.Path.GetFileName(SaveFileDialog1.FileName)
                Chart1.Titles("Name").Text = System.IO.Path.GetFileName(SaveFileDialog1.FileName)
                ' Clearing FirstClear marks the data as saved, so a later close will not ask
                ' again.
                FirstClear = 0

            ElseIf Answer = Windows.Forms.DialogResult.No Then
                SaveMySettings()

            ElseIf Answer = Windows.Forms.DialogResult.Cancel Then
                ' Setting e.Cancel keeps the form open with the port already stopped by StopCom
                ' above.
                e.Cancel = True
            Else
                'たぶんこの処理に来ることはない
            End If
        ElseIf FirstClear = 0 Then
            SaveMySettings()

        End If

    End Sub

    ''ラインシックネス1
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The two thickness items act as a radio pair: each sets its own check, clears the other
        ' and records the width in Line.
        ToolStripMenuItem1.Checked = True
        ToolStripMenuItem2.Checked = False
        Line = 1
        Chart1.Series("Table1").BorderWidth = 1
        ' Each style handler resets the series to red with transparent markers, so choosing one
        ' style also restores these colours.
        Chart1.Series("Table1").Color = Color.Red
        Chart1.Series("Table1").BorderColor = Color.Red
        Chart1.Series("Table1").MarkerColor = Color.Transparent
    End Sub
    ''ラインシックネス2
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ToolStripMenuItem2.Checked = True
        ToolStripMenuItem1.Checked = False
        Line = 2
        Chart1.Series("Table1").BorderWidth = 2
        Chart1.Series("Table1").Color = Color.Red
        Chart1.Series("Table1").BorderColor = Color.Red
        Chart1.Series("Table1").MarkerColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Marker 0 hides the point markers; the next handler sets Marker 1 and draws 7-pixel circles
    ''' at each point.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ToolStripMenuItem4.Checked = False
        ToolStripMenuItem3.Checked = True
        Marker = 0
        Chart1.Series("Table1").MarkerStyle = MarkerStyle.None
        Chart1.Series("Table1").Color = Color.Red
        Chart1.Series("Table1").BorderColor = Color.Red
        Chart1.Series("Table1").MarkerColor = Color.Transparent
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ToolStripMenuItem3.Checked = False
        ToolStripMenuItem4.Checked = True
        Marker = 1
        Chart1.Series("Table1").MarkerSize = 7
        Chart1.Series("Table1").MarkerStyle = MarkerStyle.Circle
        Chart1.Series("Table1").Color = Color.Red
        Chart1.Series("Table1").BorderColor = Color.Red
        Chart1.Series("Table1").MarkerColor = Color.Transparent
    End Sub

    'Decimal Point'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' Only the DecimalPoint field changes here; the chart is not redrawn, so the setting takes
        ' effect wherever that field is next read.
        ToolStripMenuItem5.Checked = True
        ToolStripMenuItem6.Checked = False
        DecimalPoint = 0

    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ToolStripMenuItem5.Checked = False
        ToolStripMenuItem6.Checked = True
        DecimalPoint = 1
    End Sub

    'Paramater
    '"XAxis":0(sec);1(min);2(hour);3(Num);

    'Parameter "Xaxis":"0(sec)"か"1(min)"か"2(hour)"か"3(Num)"かの文字列
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        ' Choosing an X unit stores its code (0 sec, 1 min, 2 hour, 3 count) in XAxis, retitles
        ' the axis and redraws existing points.
        XAxis = 0 'Sec
        ToolStripMenuItem7.Checked = True
        ToolStripMenuItem8.Checked = False
        ToolStripMenuItem9.Checked = False
        ToolStripMenuItem10.Checked = False
        Chart1.ChartAreas("ChartArea1").AxisX.Title = "Time(sec)"
        ' Rows.Count is used as a Boolean, so any nonzero count is True and redraws; an empty
        ' table just keeps the new title for later points.
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If

    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        XAxis = 1
        ToolStripMenuItem7.Checked = False
        ToolStripMenuItem8.Checked = True
        ToolStripMenuItem9.Checked = False
        ToolStripMenuItem10.Checked = False
        Chart1.ChartAreas("ChartArea1").AxisX.Title = "Time(min)"
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        XAxis = 2
        ToolStripMenuItem7.Checked = False
        ToolStripMenuItem8.Checked = False
        ToolStripMenuItem9.Checked = True
        ToolStripMenuItem10.Checked = False
        Chart1.ChartAreas("ChartArea1").AxisX.Title = "Time(hour)"
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        XAxis = 3
        ToolStripMenuItem7.Checked = False
        ToolStripMenuItem8.Checked = False
        ToolStripMenuItem9.Checked = False
        ToolStripMenuItem10.Checked = True
        Chart1.ChartAreas("ChartArea1").AxisX.Title = "Time(Number)"
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' The three Y items store codes 3, 4 and 5 in YAxis and put the chosen item's caption in
        ' the "Data" title.
        YAxis = 3
        ToolStripMenuItem11.Checked = True
        ToolStripMenuItem12.Checked = False
        ToolStripMenuItem13.Checked = False
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If
        Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
    End Sub
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        YAxis = 4
        ToolStripMenuItem12.Checked = True
        ToolStripMenuItem11.Checked = False
        ToolStripMenuItem13.Checked = False
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If
        ' Since this handler has just checked ToolStripMenuItem12, the chain always takes the
        ' second branch.
        If ToolStripMenuItem11.Checked Then
            Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
        ElseIf ToolStripMenuItem12.Checked Then
            Try
                ' The unit in brackets comes from column 5 of the table's second row; with fewer
                ' than two rows the index throws and the title falls back to the bare caption.
                Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
            Catch ex As Exception
                Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
            End Try
        ElseIf ToolStripMenuItem13.Checked Then
            Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
        End If
    End Sub
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        YAxis = 5
        ToolStripMenuItem13.Checked = True
        ToolStripMenuItem11.Checked = False
        ToolStripMenuItem12.Checked = False
        If DataSet1.Tables("Table1").Rows.Count Then
            Chart_Repaint_Axis()
        End If
        Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
    End Sub

    Private Sub OFFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OFFToolStripMenuItem.Click
        ' These two items only swap their check marks; any code acting on the ON/OFF choice reads
        ' OnToolStripMenuItem.Checked elsewhere.
        OFFToolStripMenuItem.Checked = True
        OnToolStripMenuItem.Checked = False
    End Sub

    Private Sub ONToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnToolStripMenuItem.Click
        OFFToolStripMenuItem.Checked = False
        OnToolStripMenuItem.Checked = True
    End Sub

    Private Sub FileNameToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileNameToolStripMenuItem11.Click
        ToolStripTextBox5.Visible = True
    End Sub

    'ファイル名入力枠Key入力
    Private Sub ToolStripTextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox5.KeyPress

        ' Only Enter commits the name, copying it to Class1.FileName and the chart's "Name" title;
        ' other keys go on into the box as usual.
        If (e.KeyChar = Chr(13)) Then
            Class1.FileName = ToolStripTextBox5.Text
            Chart1.Titles("Name").Text = ToolStripTextBox5.Text
            ' Marking Enter as handled stops the text box from processing it further, and moving
            ' focus to the label lets the box hide cleanly.
            e.Handled = True
            ToolStripTextBox5.Visible = False
            ReceivedDataLabel.Focus()
        End If

    End Sub


    '              Y Position check box menu
    Private Sub YautoCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YautoCheckBox.CheckedChanged

        If YautoCheckBox.Checked Then
            'チェックボックスがチェックされている場合、Y軸の最大と最小を自動に設定する
            YmaxButton.BackColor = System.Drawing.Color.Silver
            YminiButton.BackColor = System.Drawing.Color.Silver
            ' NaN in Minimum, Maximum and Interval lets the chart choose the Y range and tick
            ' spacing from the data again.
            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = Double.NaN
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = Double.NaN
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = Double.NaN
            yauto = 1  'Y軸を自動にする場合は　1
        Else
            'チェックボックスがチェックされていない場合、Y軸の最大と最小の値を設定する
            YmaxButton.BackColor = System.Drawing.Color.White
            YminiButton.BackColor = System.Drawing.Color.White
            ' The limits are taken from the button captions, which are converted to Double on
            ' assignment; the interval stays automatic.
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = YmaxButton.Text
            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = YminiButton.Text
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = Double.NaN
            yauto = 0  'Y軸を自動にしない場合は 0
        End If

    End Sub

    '              X Position check box menu
    Private Sub XautoCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XautoCheckBox.CheckedChanged
        If XautoCheckBox.Checked Then
            'チェックボックスがチェックされている場合、 最大と最小を自動に設定する
            XmaxButton.BackColor = System.Drawing.Color.Silver
            XminiButton.BackColor = System.Drawing.Color.Silver
            ' Unlike the Y case, automatic X keeps the minimum fixed at 0 and only frees the
            ' maximum and interval, so the plot always starts at the origin.
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = Double.NaN
            Chart1.ChartAreas("ChartArea1").AxisX.Interval = Double.NaN

            xauto = 1  'X軸を自動にする場合は　1
        Else
            'チェックボックスがチェックされていない場合、 最大と最小の値を設定する
            XmaxButton.BackColor = System.Drawing.Color.White
            XminiButton.BackColor = System.Drawing.Color.White
            ' Maximum is set before Minimum, matching the Y branch above.
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = XmaxButton.Text
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = XminiButton.Text
            Chart1.ChartAreas("ChartArea1").AxisX.Interval = Double.NaN
            xauto = 0  'X軸を自動にしない場合は　0
        End If
    End Sub

    'Form1_2:データが入る表
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CellClick
        ' Clicks in column 0 select whole rows, except the header-like cell at row 0, which is
        ' ignored; clicks in other columns select single cells.
        If DataGridView1.CurrentCell.ColumnIndex = 0 Then
            If DataGridView1.CurrentCell.RowIndex = 0 Then
                Exit Sub
            Else
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                DataGridView1.CurrentRow.Selected = True
            End If

        Else
            DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
            DataGridView1.CurrentRow.Selected = True

        End If

    End Sub

    '表をダブルクリックしたときの処理
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CellDoubleClick
        ' Every error in this handler, including a missing cell or a failure in the dialog, is
        ' caught and ignored, so a double-click never stops the form.
        Try
            'タイトル行をダブルクリックしたときの処理
            If DataGridView1.Item(3, 0).Selected Then
                OpForm.Text = "Title"
                OpForm.TextBox1.Text = CType(DataGridView1.Item(3, 0).Value, String)
                OpForm.ShowDialog(Me)
                If ToolStripMenuItem11.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                ElseIf ToolStripMenuItem12.Checked Then
                    Try
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                    Catch ex As Exception
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                    End Try
                ElseIf ToolStripMenuItem13.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                End If

            ElseIf DataGridView1.Item(4, 0).Selected Then
                OpForm.Text = "Title"
                OpForm.TextBox1.Text = CType(DataGridView1.Item(4, 0).Value, String)
                OpForm.ShowDialog(Me)
                If ToolStripMenuItem11.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                ElseIf ToolStripMenuItem12.Checked Then
                    Try
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                    Catch ex As Exception
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                    End Try
                ElseIf ToolStripMenuItem13.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                End If

            ElseIf DataGridView1.Item(5, 0).Selected Then
                OpForm.Text = "Title"
                OpForm.TextBox1.Text = CType(DataGridView1.Item(5, 0).Value, String)
                OpForm.ShowDialog(Me)
                If ToolStripMenuItem11.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                ElseIf ToolStripMenuItem12.Checked Then
                    Try
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                    Catch ex As Exception
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                    End Try
                ElseIf ToolStripMenuItem13.Checked Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                End If

            Else
                ' Any other cell in columns 3 to 12 opens OpForm in "Data" mode; the loop matches
                ' at most one column, since CurrentCell has one index.
                For i = 3 To 12 'データの列は3列目から表示 

                    If DataGridView1.CurrentCell IsNot Nothing AndAlso DataGridView1.CurrentCell.ColumnIndex = i Then
                        OpForm.Text = "Data"
                        OpForm.TextBox1.Text = CType(DataGridView1.CurrentCell.Value, String)
                        OpForm.ShowDialog(Me)
                        ' Cell (5, 1) is the one that supplies the unit in brackets, so only an
                        ' edit there rebuilds the "Data" title.
                        If DataGridView1.Item(5, 1).Selected Then

                            If ToolStripMenuItem11.Checked Then
                                Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                            ElseIf ToolStripMenuItem12.Checked Then
                                '縦軸が"W.C.D"の場合、within で W.C.D の単位を指定している場合はそれを入れる
                                Try
                                    Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                                Catch ex As Exception
                                    Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                                End Try

                            ElseIf ToolStripMenuItem13.Checked Then
                                Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                            End If
                        End If

                        ' OpForm_F is set to 1 from outside this handler; when it is, the axes are
                        ' redrawn once and the flag cleared, so later double-clicks do not redraw
                        ' without cause.
                        If Class1.OpForm_F = 1 Then
                            Chart_Repaint_Axis()
                            Class1.OpForm_F = 0
                        Else
                        End If
                    End If
                Next i
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RepeatTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RepeatTextBox.KeyPress

        '数値と「,」「.」とBackSpace以外の時は、イベントをキャンセルする
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso _
            e.KeyChar <> ControlChars.Back _
       And e.KeyChar <> ","c And e.KeyChar <> "."c Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            Dim RepeatTime As String
            RepeatTime = RepeatTextBox.Text
            ' Commas become dots before the check, so "2,5" becomes "2.5", passes IsNumeric, gives
            ' Val 2.5 and is stored in RepeatT.
            RepeatTime = RepeatTime.Replace(",", ".")
            If Validation.IsNumeric(RepeatTime) Then
                If Val(RepeatTime) >= 0 Then
                    RepeatTextBox.Text = RepeatTime
                    RepeatT = RepeatTime
                Else
                    ' A negative or non-numeric entry puts the last accepted RepeatT back into the
                    ' box instead of keeping the bad text.
                    RepeatTextBox.Text = RepeatT
                End If
            Else
                RepeatTextBox.Text = RepeatT
            End If

        End If
    End Sub

    '***********************************************************
    'AutoStop追加 05/1/10
    '入力された数値が0.00以上の場合でなければエンター操作できないようにする
    Private Sub AutostopTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AutostopTextBox.KeyPress

        '数値と「,」「.」とBackSpace以外の時は、イベントをキャンセルする
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso _
            e.KeyChar <> ControlChars.Back _
        And e.KeyChar <> ","c And e.KeyChar <> "."c Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            Dim AutostopTime As String
            AutostopTime = AutostopTextBox.Text
            ' Same rule as the repeat box: with "1,25" the comma becomes a dot, Val gives 1.25 ≥
            ' 0, and the text is stored in AutoT.
            AutostopTime = AutostopTime.Replace(",", ".")
            If Validation.IsNumeric(AutostopTime) Then
                If Val(AutostopTime) >= 0 Then
                    AutostopTextBox.Text = AutostopTime
                    AutoT = AutostopTime
                Else
                    ' A rejected entry restores the last accepted AutoT, so the box always shows a
                    ' value that was accepted.
                    AutostopTextBox.Text = AutoT
                End If
            Else
                AutostopTextBox.Text = AutoT
            End If

        End If
    End Sub
    '***********************************************************

    Private Sub DataReceived( _
        ByVal sender As System.Object, _
        ByVal e As System.IO.Ports.SerialDataReceivedEventArgs _
        ) Handles SerialPort1.DataReceived

        ' Only character events are read; the EOF event type is skipped.
        If e.EventType = SerialData.Chars Then

            Try
                If SerialPort1.BytesToRead > 0 Then
                    'データを文字列に変換する
                    NextDat &= _
                        SerialPort1.ReadExisting.Replace(ControlChars.Lf, "")

                    ' Each complete line is cut off and any partial tail stays in NextDat for the
                    ' next event: "12.3g" CR "45" sends "12.3g" and keeps "45".
                    While NextDat.IndexOf(vbCr) > -1
                        Dim pos As Integer = NextDat.IndexOf(vbCr)
                        Dim dataText As String = NextDat.Substring(0, pos)
                        NextDat = NextDat.Substring(pos + 1)

                        ' After a port error or overrun the next line may be a fragment, so
                        ' exactly one line is dropped and the flag is cleared.
                        If ErrorToCR Then
                            ErrorToCR = False
                        Else
                            Dim recvSet As New DataSet()
                            recvSet.text = dataText
                            recvSet.ticks = Now.Ticks
                            ' BeginInvoke posts Received to the UI thread without waiting, so the
                            ' serial thread never touches the lists or controls directly and lines
                            ' reach Received in order.
                            Dim del As New ReceivedDelegate(AddressOf Received)
                            Me.BeginInvoke(del, recvSet)
                        End If
                    End While

                    'データ受信中の変数が一定以上数
                    'エラーマークを付けてリセットする
                    If Len(NextDat) > 1000 Then
                        NextDat = ""
                        ErrorToCR = True
                        Dim recvSet As New DataSet()
                        recvSet.text = "Terminator"
                        recvSet.ticks = Now.Ticks
                        Dim del As New ReceivedDelegate(AddressOf ErrorReceived)
                        Me.BeginInvoke(del, recvSet)

                    End If
                End If
            Catch
                ' Any exception while reading ends this event quietly; text already in NextDat is
                ' kept for the next event.
                Return
            End Try
        End If

    End Sub

    Private Sub ErrorReceived( _
            ByVal sender As System.Object, _
            ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs _
            ) Handles SerialPort1.ErrorReceived
        ' Setting ErrorToCR here, on the serial thread, makes DataReceived drop the next completed
        ' line, since it may be damaged.
        ErrorToCR = True
        Dim recvSet As New DataSet()
        recvSet.text = e.EventType.ToString
        recvSet.ticks = Now.Ticks
        Try
            ' The delegate's signature selects the ErrorReceived overload that takes the DataSet
            ' carrier, which runs on the UI thread with the error type as text.
            Dim del As New ReceivedDelegate(AddressOf ErrorReceived)
            Me.BeginInvoke(del, recvSet)
        Catch e1 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread via BeginInvoke and only files the line; the lines are read from
    ''' ReceivedList or ListRsScan elsewhere.
    ''' </summary>
    Private Sub Received(ByVal receivedSet As DataSet)

        If FlagRsScan Then 'Scan中　 RecvReadyListに追加
            ListRsScan.Add(receivedSet)
        Else
            ' Negating a Boolean gives 0 for False and 1 for True, so the test holds only while
            ' FirstDelete is False; 5000 * 1000 ticks is 0.5 s, so one line arriving within half a
            ' second of RsOpenTime is dropped.
            If -FirstDelete = False And Now.Ticks < RsOpenTime + 5000 * 1000 Then
                FirstDelete = True
            Else
                ReceivedList.Add(receivedSet)
            End If

        End If

    End Sub

    Private Sub ErrorReceived(ByVal errorSet As DataSet)


        ' Errors during a scan are ignored, as scans are expected to see unreadable settings.
        If FlagRsScan Then
            Exit Sub
        End If
        If ErrorMaskTicks > errorSet.ticks Then
            '通信エラーが連続で発生する場合、
            'メッセージの重複表示を避けるため、
            '次のメッセージ表示まで1秒間何もしない
            Exit Sub
        Else
            ' Ticks are 100 ns, so 10 * 1000 * 1000 ticks is 1 s; any error stamped before that
            ' instant is skipped.
            ErrorMaskTicks = errorSet.ticks + 10 * 1000 * 1000
        End If

        Form5.Show()
        ' The line shows the error's receive time, taken from its tick stamp, followed by the
        ' error type or "Terminator".
        Form5.ErrorText1.AppendText _
        (New DateTime(errorSet.ticks).ToLongTimeString() + _
         " Communication Error : " + errorSet.text + vbCrLf)
        Form5.ErrorText1.ScrollToCaret()
    End Sub

    '本当に終端文字か判断します
    Private Sub CheckAnd()
        ' Once Free is set, later calls leave RecvDat2 and ANDcheck as they are.
        If Free Then
            'フリーランであれば何もしない
        Else
            ' Like treats * as any run of characters, so any text with an A, a later &, and a
            ' later D sets Free.
            If RecvDat2 Like "*A*&*D*" Then   '①*A*と*D*の間に&が入る時　例　SN=A0049 ,  SN=D080917 
                Free = True
            Else
                ' Each pattern that matches sets ANDcheck and clears RecvDat2; an empty string
                ' matches none of the later patterns, so at most one takes effect per call.
                If RecvDat2 Like "S  *0*" Then
                    ANDcheck = 1
                    RecvDat2 = ""   '例　S     325g
                End If
                '自分が付け足した
                If RecvDat2 Like " S *0*" Then
                    ANDcheck = 1
                    RecvDat2 = ""
                End If
                ' Example: "+0786.0g" followed by two spaces ends in "0g" plus two spaces and so
                ' matches this pattern.
                If RecvDat2 Like "*0g  " Then
                    ANDcheck = 1
                    RecvDat2 = ""   '例　+786.7g
                End If
                If RecvDat2 Like "*0 g  " Then
                    ANDcheck = 1
                    RecvDat2 = ""
                End If
                If RecvDat2 Like "*0  g  " Then    '自分が増やした
                    ANDcheck = 1
                    RecvDat2 = ""
                End If
            End If

        End If
    End Sub

    'RS-232からデータを受信するために必要な
    'データ受信用メソッド
    Private Sub DataReset()
        ' Clearing both buffers and the list keeps lines from an earlier session out of the next
        ' one; ErrorToCR is reset so the first new line is kept.
        RecvDat = ""
        NextDat = ""
        ReceivedList.Clear()
        ErrorToCR = False
        FlagEsc = False
    End Sub

    'データ受信開始後すぐにエラーを出さないよう、
    'エラー検出フラグを発生させてタイマーを起動する
    Private Sub StartTimer()
        ' With ErrorToCR set, the first line after a start is dropped as a possible fragment;
        ' Timer4's handler runs from here on.
        ErrorToCR = True
        Timer4.Enabled = True
    End Sub

End Class
