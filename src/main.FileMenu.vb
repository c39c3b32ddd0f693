' Handles the form's File menu: it loads a comma- or semicolon-separated reading file into a table
' and grid, saves that table back with a settings footer, saves or prints the chart, shows
' statistics for one chosen column, and closes the form. The open handler clears the table, calls
' ReadCSV, and then redraws the chart axes and title. ReadCSV keeps the file's header as row 0 and
' reads the footer's Axis, Date and Memo lines into axis fields, range buttons and chart titles.
' ExportCsv writes the same footer layout, so a saved file reads back through ReadCSV. The shared
' flag FirstClear decides whether opening asks before discarding data, and three menu items choose
' the column that both the chart title and the statistics use.
Imports System
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Text


Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ReadCSV fills this table and ExportCsv saves it; its row 0 holds the header row, and
    ''' readings start at row 1.
    ''' </summary>
    Public WithEvents DataTable1 As System.Data.DataTable

#Region "Declaration"


#End Region

#Region "Data Open"

    ''' <summary>
    ''' Both branches run the same load sequence. With FirstClear = 1 the user must first confirm
    ''' discarding the current data, and only a load that gets past its Catch sets FirstClear to 0.
    ''' The extension test is case-sensitive, so a name ending in ".CSV" is refused. StopCom runs
    ''' before any dialog opens.
    ''' </summary>
    Private Sub OpenOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenOToolStripMenuItem.Click
        OpenFileDialog1.FileName = ""
        StopCom()

        If FirstClear = 1 Then
            Dim strMsg As String = "Will you clear this data?"

            Try
                If MsgBox(strMsg, MsgBoxStyle.YesNo, "File open") = MsgBoxResult.Yes Then
                    If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        If System.IO.Path.GetExtension(OpenFileDialog1.FileName) = ".csv" Or System.IO.Path.GetExtension(OpenFileDialog1.FileName) = ".txt" Then
                            DataSet1.Tables("Table1").Clear()
                            ' ReadCSV starts with a comma delimiter and no quote handling, and
                            ' switches to semicolons itself when the header line uses them.
                            ReadCSV(DataTable1, True, OpenFileDialog1.FileName, ",", False)

                            FileOpen()
                        Else
                            MessageBox.Show("File can not open.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                ' The axis and chart routines run only after a read in this branch, because each
                ' refusal above leaves the Sub first.
                Chart_Axis()
                Chart_Op()
                Chart_Repaint_Axis()

                If ToolStripMenuItem11.Checked = True Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                ElseIf ToolStripMenuItem12.Checked = True Then
                    Try
                        ' Rows(1) is the first reading after the header row, and its column 5 is
                        ' added in parentheses. If that row or cell is missing, the Catch falls
                        ' back to the plain menu text.
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                    Catch ex As Exception
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                    End Try

                ElseIf ToolStripMenuItem13.Checked = True Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                End If

                Chart1.Titles("Final").Visible = True
                Chart1.Titles("FValue").Visible = True
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            Catch ex As Exception

                MessageBox.Show("File can not open.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End Try

            ' Reached only when the load above did not fail, because its Catch leaves the Sub.
            FirstClear = 0

        ElseIf FirstClear = 0 Then

            Try
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If System.IO.Path.GetExtension(OpenFileDialog1.FileName) = ".csv" Or System.IO.Path.GetExtension(OpenFileDialog1.FileName) = ".txt" Then
                        DataSet1.Tables("Table1").Clear()
                        ReadCSV(DataTable1, True, OpenFileDialog1.FileName, ",", False)

                        FileOpen()
                    Else
                        MessageBox.Show("File can not open.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    Exit Sub
                End If

                Chart_Axis()
                Chart_Op()
                Chart_Repaint_Axis()

                If ToolStripMenuItem11.Checked = True Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem11.Text
                ElseIf ToolStripMenuItem12.Checked = True Then
                    Try
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text & "(" & DataSet1.Tables("Table1").Rows(1).Item(5) & ")"
                    Catch ex As Exception
                        Chart1.Titles("Data").Text = ToolStripMenuItem12.Text
                    End Try

                ElseIf ToolStripMenuItem13.Checked = True Then
                    Chart1.Titles("Data").Text = ToolStripMenuItem13.Text
                End If

                Chart1.Titles("Final").Visible = True
                Chart1.Titles("FValue").Visible = True
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            Catch ex As Exception

                MessageBox.Show("File can not open.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try


        End If


    End Sub

    ''' <summary>
    ''' Loads a reading file into dt, decoding it as Shift_JIS. Row 0 is the header, and later rows
    ''' are readings up to the footer's Axis line, which is parsed for settings and not added. The
    ''' separator passed in applies only to the first line; afterwards the parser uses ';' or ','.
    ''' At the end the grid is rebound, the three column menu items are named from header columns 3
    ''' to 5, and DataNum is set from the last grid row.
    ''' </summary>
    Private Sub ReadCSV(ByVal dt As DataTable, ByVal hasHeader As Boolean, ByVal fileName As String, ByVal separator As String, ByVal quote As Boolean)

        Dim tp As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileName, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim fields As String()
        Dim headerFields(20) As String
        Dim blankRowSeen As Byte = 0
        Dim headerLength As Single
        Dim lastColumn As Single


        tp.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        tp.SetDelimiters(separator)
        tp.HasFieldsEnclosedInQuotes = quote

        fields = tp.ReadFields

        ' A ';' as the fourth character of the first field marks a semicolon file: the comma
        ' delimiter left the whole header line in fields(0), so it is split here by hand.
        ' headerFields has slots 0 to 20, so such a header may hold at most 21 columns.
        If Mid(fields(0), 4, 1) = ";" Then

            headerLength = fields(0).Length
            lastColumn = 0

            Dim charIndex As Single
            ' lastColumn counts semicolons, so it ends as the last column index. Example:
            ' "abc;de;f" gives headerFields "abc", "de", "f" and lastColumn 2.
            For charIndex = 1 To headerLength
                If Mid(fields(0), charIndex, 1) <> ";" Then
                    headerFields(lastColumn) += Mid(fields(0), charIndex, 1)
                Else
                    lastColumn += 1
                End If
            Next

            Dim addRow As DataRow = dt.NewRow
            Dim columnIndex As Int32
            For columnIndex = 0 To (lastColumn)
                addRow(columnIndex) = headerFields(columnIndex)
            Next

            dt.Rows.Add(addRow)

            ' Lines after the header are split on ';', the layout ExportCsv writes when
            ' DecimalPoint is 1.
            tp.SetDelimiters(";")
        Else
            Dim addRow As DataRow = dt.NewRow
            Dim columnIndex As Integer
            For columnIndex = 0 To fields.Length - 1
                addRow(columnIndex) = fields(columnIndex)
            Next
            dt.Rows.Add(addRow)

            tp.SetDelimiters(",")
            ' lastColumn fixes how many fields each later row must supply, whichever branch set
            ' it.
            lastColumn = fields.Length - 1
        End If


        DataGridView1.DataSource = Nothing

        Try
            Do Until tp.EndOfData
                fields = tp.ReadFields

                Dim addRow As DataRow = dt.NewRow
                Dim columnIndex As Int32
                ' Every data row needs at least lastColumn + 1 fields. A shorter row throws here,
                ' and the outer Catch ends the load with the rows read so far.
                For columnIndex = 0 To (lastColumn)
                    addRow(columnIndex) = fields(columnIndex)
                    'Column visible true
                    If columnIndex = 6 Then
                        ' Grid columns 6 to 12 are only made visible here, never hidden, and only
                        ' when rows carry that many fields.
                        DataGridView1.Columns(6).Visible = True
                    ElseIf columnIndex = 7 Then
                        DataGridView1.Columns(7).Visible = True
                    ElseIf columnIndex = 8 Then
                        DataGridView1.Columns(8).Visible = True
                    ElseIf columnIndex = 9 Then
                        DataGridView1.Columns(9).Visible = True
                    ElseIf columnIndex = 10 Then
                        DataGridView1.Columns(10).Visible = True
                    ElseIf columnIndex = 11 Then
                        DataGridView1.Columns(11).Visible = True
                    ElseIf columnIndex = 12 Then
                        DataGridView1.Columns(12).Visible = True
                    End If

                    ' The footer test sits inside the column loop but only looks at fields(0), so
                    ' it acts on the first pass. A row with an empty first field is still stored,
                    ' but it records that a blank line came before, which selects the first footer
                    ' layout below.
                    If fields(0) = "" Then
                        blankRowSeen = 1
                    ElseIf fields(0) = "Axis" Then
                        ' Blank-line layout: the line after Axis holds settings in fields 1 to 10,
                        ' the following line is skipped, and the first field of the line after
                        ' that holds the remarks.
                        If blankRowSeen = 1 Then
                            fields = tp.ReadFields

                            XAxis = fields(1)
                            YAxis = fields(2)
                            xauto = fields(3)
                            yauto = fields(4)
                            Line = fields(5)
                            Marker = fields(6)
                            XminiButton.Text = fields(7)
                            XmaxButton.Text = fields(8)
                            YminiButton.Text = fields(9)
                            YmaxButton.Text = fields(10)

                            fields = tp.ReadFields
                            fields = tp.ReadFields
                            Chart1.Titles("Remarks").Text = fields(0)

                        Else
                            ' This is the layout ExportCsv writes: Axis, YAxis, Timemin, Timemax,
                            ' Y min, Y max, X min, X max, XAxis, Line, Marker. With XAxis 3 the X
                            ' range comes from the saved X button values in fields 6 and 7;
                            ' otherwise it comes from fields 2 and 3.
                            XAxis = fields(8)
                            YAxis = fields(1)
                            Line = fields(9)
                            Marker = fields(10)

                            If XAxis = 3 Then
                                Try
                                    ' A range is taken only when its minimum is below its maximum
                                    ' by Val, so "10" and "5" leave the buttons unchanged; a
                                    ' missing field is ignored by the empty Catch.
                                    If Val(fields(6)) < Val(fields(7)) Then
                                        XminiButton.Text = fields(6)
                                        XmaxButton.Text = fields(7)
                                    End If
                                Catch ex As Exception

                                End Try

                            Else

                                Try
                                    If Val(fields(2)) < Val(fields(3)) Then
                                        XminiButton.Text = fields(2)
                                        XmaxButton.Text = fields(3)
                                    End If
                                Catch ex As Exception

                                End Try
                            End If

                            Try
                                If Val(fields(4)) < Val(fields(5)) Then
                                    YminiButton.Text = fields(4)
                                    YmaxButton.Text = fields(5)
                                End If
                            Catch ex As Exception

                            End Try

                            ' The Date and Memo lines follow the Axis line, and the second field
                            ' of each feeds the titles and the label.
                            fields = tp.ReadFields
                            Chart1.Titles("Date").Text = fields(1)
                            fields = tp.ReadFields
                            Chart1.Titles("Remarks").Text = fields(1)
                            RemarksLabel.Text = fields(1)

                        End If
                        ' Exit Do leaves both loops, so the Axis line is never added as a row and
                        ' nothing after the Memo line is read.
                        Exit Do
                    End If

                Next

                dt.Rows.Add(addRow)
            Loop
        Catch ex As Exception
            ' Any error in the loop ends reading, and rows already added stay in dt.
            fields = tp.ReadFields
        End Try
        tp.Close()

        DataGridView1.DataSource = dt

        ' Grid row 0 is the header row, so these items are named after header columns 3, 4 and 5,
        ' the columns the chart title and statistics choose from.
        ToolStripMenuItem11.Text = DataGridView1.Item(3, 0).Value
        ToolStripMenuItem12.Text = DataGridView1.Item(4, 0).Value
        ToolStripMenuItem13.Text = DataGridView1.Item(5, 0).Value

        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridView1.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)

        ' The gray row 0 is frozen so the header stays in view while scrolling, and the view opens
        ' at column 3.
        DataGridView1.Rows(0).DefaultCellStyle.BackColor = Color.Gainsboro
        DataGridView1.Columns.Item(0).DefaultCellStyle.BackColor = Color.Gainsboro

        DataNum = DataGridView1.Item(0, DataGridView1.RowCount - 1).Value

        DataGridView1.Rows(0).Frozen = True
        DataGridView1.FirstDisplayedScrollingColumnIndex = 3

    End Sub


#End Region

#Region "Data Save"

    ''' <summary>
    ''' The dialog opens with the text box's name. ExportCsv writes to the path chosen in
    ''' SaveFileDialog1, and the text box and the chart's "Name" title then show that file's name.
    ''' FirstClear = 0 lets the next open skip its confirmation.
    ''' </summary>
    Private Sub DataSaveToolStripMenuItem_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DataSaveToolStripMenuItem.Click
        SaveFileDialog1.FileName = ToolStripTextBox5.Text

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

        Else
            Exit Sub
        End If
        ExportCsv(DataTable1, ToolStripTextBox5.Text)

        ToolStripTextBox5.Text = System.IO.Path.GetFileName(SaveFileDialog1.FileName)
        Chart1.Titles("Name").Text = System.IO.Path.GetFileName(SaveFileDialog1.FileName)

        FirstClear = 0

    End Sub

#End Region

#Region "Chart Save"
    Private Sub ChartSaveToolStripMenuItem_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ChartSaveToolStripMenuItem.Click

        ' The extension is stripped, so the dialog's own filter decides the format offered.
        SaveFileDialog2.FileName = System.IO.Path.GetFileNameWithoutExtension(ToolStripTextBox5.Text)

        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' "ToUpper"メソッドは大文字にする。
            Dim ext As String = System.IO.Path.GetExtension(SaveFileDialog2.FileName)
            ' The Remarks title is black only while the image is saved and is set back to white
            ' afterwards, and also on cancel.
            Chart1.Titles("Remarks").ForeColor = Color.Black
            ' Only .jpg and .bmp, in any letter case, write an image; any other extension closes
            ' the dialog without saving.
            Select Case ext.ToUpper
                Case ".JPG"
                    Chart1.SaveImage(SaveFileDialog2.FileName, ChartImageFormat.Jpeg)
                Case ".BMP"
                    Chart1.SaveImage(SaveFileDialog2.FileName, ChartImageFormat.Bmp)
            End Select
            Chart1.Titles("Remarks").ForeColor = Color.White
        Else
            Chart1.Titles("Remarks").ForeColor = Color.White
            Exit Sub
        End If

    End Sub
#End Region

#Region "ExportCsv"
    ''' <summary>
    ''' Writes dt as delimited Shift_JIS text, overwriting the file, then appends Axis, Date and
    ''' Memo lines that ReadCSV reads back as settings. The path comes from
    ''' SaveFileDialog1.FileName, not from the FileName parameter.
    ''' </summary>
    Private Sub ExportCsv(ByVal dt As DataTable, ByVal FileName As String)
        Dim fileEncoding As Encoding = Encoding.GetEncoding("Shift_JIS")


        Dim memo As String

        Dim sw As New StreamWriter(SaveFileDialog1.FileName, False, fileEncoding)

        Dim colCount As Integer = dt.Columns.Count
        Dim cnt As Integer = 0

        ' tmp keeps the table's last column index before colCount is reused in the scan below.
        Dim tmp As Integer = colCount - 1
        Try
            ' Row 0, the header row, is not scanned. cnt becomes the largest index of a first null
            ' field in the readings from row 1 on; a reading with every column filled counts as
            ' the column count. A row index past the table end throws, and the empty Catch keeps
            ' the cnt reached so far.
            For i As Integer = 1 To dt.Rows.Count
                ' Example: with 13 columns, a reading whose column 6 is null gives 6, and a full
                ' one gives 13. cnt keeps the largest, and every row, the header included, is
                ' written with cnt fields.
                For j As Integer = 0 To dt.Columns.Count
                    If j = dt.Columns.Count OrElse IsDBNull(dt.Rows(i)(j)) Then
                        colCount = j
                        If (colCount > cnt) Then
                            cnt = colCount
                        End If
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
        End Try

        For Each dr As DataRow In dt.Rows
            For i As Integer = 0 To cnt - 1
                Dim field As String = dr(i).ToString
                sw.Write(field)
                ' A separator follows each written field except the last, so a row has cnt − 1
                ' separators. It is ',' for DecimalPoint 0 and ';' for 1; any other value writes
                ' none.
                If tmp > i Then
                    If i = cnt - 1 Then
                    Else
                        If DecimalPoint = 0 Then
                            sw.Write(",")
                        ElseIf DecimalPoint = 1 Then
                            sw.Write(";")
                        End If
                    End If
                End If
            Next
            sw.Write(vbCrLf)
        Next
        ' The field order matches what ReadCSV's non-blank footer branch reads: index 1 YAxis, 2
        ' and 3 or 6 and 7 for the X range, 4 and 5 for the Y range, 8 XAxis, 9 Line and 10
        ' Marker.
        If DecimalPoint = 0 Then
            memo = ("Axis," & CStr(YAxis) & "," & CStr(Timemin) & "," & CStr(Timemax) & "," & YminiButton.Text & "," & YmaxButton.Text & "," & XminiButton.Text & "," & XmaxButton.Text & "," & CStr(XAxis) & "," & CStr(Line) & "," & CStr(Marker))
            sw.Write(memo)
        ElseIf DecimalPoint = 1 Then
            memo = ("Axis;" & CStr(YAxis) & ";" & CStr(Timemin) & ";" & CStr(Timemax) & ";" & YminiButton.Text & ";" & YmaxButton.Text & ";" & XminiButton.Text & ";" & XmaxButton.Text & ";" & CStr(XAxis) & ";" & CStr(Line) & ";" & CStr(Marker))
            sw.Write(memo)
        End If

        sw.Write(vbCrLf)

        If DecimalPoint = 0 Then
            ' ReadCSV takes the second field of this line and of the Memo line for the Date title
            ' and the Remarks title and label.
            sw.Write("Date," & CStr(Now))
        ElseIf DecimalPoint = 1 Then
            sw.Write("Date;" & CStr(Now))
        End If
        sw.Write(vbCrLf)

        If DecimalPoint = 0 Then
            sw.Write("Memo," & Chart1.Titles("Remarks").Text)
        ElseIf DecimalPoint = 1 Then
            sw.Write("Memo;" & Chart1.Titles("Remarks").Text)
        End If
        sw.Write(vbCrLf)

        sw.Close()
    End Sub
#End Region

#Region "PrintP"
    ''' <summary>
    ''' The print dialog configures pd. On OK the preview shows the document, and printing is
    ''' started from the preview. Every page rendering, in preview or print, goes through
    ''' pd_PrintPage. Marker size 7 is restored whether or not the dialog was accepted.
    ''' </summary>
    Private Sub PrintPToolStripMenuItem_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PrintPToolStripMenuItem.Click
        Dim pd As New PrintDocument
        Dim pdv As New PrintPreviewDialog

        ' The preview window is 700 by 900 pixels, centered, at 70% zoom.
        pdv.SetBounds(0, 0, 700, 900)
        pdv.StartPosition = FormStartPosition.CenterScreen      '自動位置調整
        pdv.PrintPreviewControl.Zoom = 0.7
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
        ' ダイアログに規定のプリンタを設定する
        PrintDialog1.Document = pd
        pdv.Document = pd

        Dim result As DialogResult = PrintDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then

            PrintDialog1.Document = pd
            pdv.Document = pd
            ' 印刷プレビューを表示
            pdv.ShowDialog()
        End If
        Chart1.Series("Table1").MarkerSize = 7
    End Sub

    ''' <summary>
    ''' Draws the chart into the page margins with small markers and a black Remarks title, then
    ''' restores marker size 7 and a transparent title for the screen. HasMorePages is never set, so
    ''' the document has one page.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        ' 印刷ページを描画
        Chart1.Series("Table1").MarkerSize = 2
        Chart1.Titles("Remarks").ForeColor = Color.Black
        Chart1.Printing.PrintPaint(ev.Graphics, ev.MarginBounds)
        Chart1.Series("Table1").MarkerSize = 7
        Chart1.Titles("Remarks").ForeColor = Color.Transparent
    End Sub
#End Region

#Region "Statistics"
    ''' <summary>
    ''' Computes the total, maximum, minimum, range, average, sample standard deviation and CV% of
    ''' the column chosen by the menu items, over rows 1 onward. Values are formatted with as many
    ''' decimals as the most precise reading and shown in a modal Statistics dialog. An empty cell
    ''' in that column makes the String assignment throw, so the outer Catch shows zeros.
    ''' </summary>
    Private Sub StatisticsToolStripMenuItem_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
        Dim StatisticsForm As New Statistics
        Dim TotalX2 As Double
        Dim Decimal_Point As Single
        Dim Decimal_Set As String
        Dim StrArr() As String
        Dim X1 As Integer
        Dim STR As String = "0"

        MiniWeightData = 0
        MaxWeightData = 0
        AveWeightData = 0
        TotalWeightData = 0
        SubWeightData = 0
        StdWeightData = 0
        CV = 0

        TotalX2 = 0

        Decimal_Point = 0
        Decimal_Set = "0."

        ' Row 0 is the header, so data rows run from 1 to LastRow.
        LastRow = DataSet1.Tables("Table1").Rows.Count - 1

        Try
            If ToolStripMenuItem11.Checked = True Then
                ' Maximum and minimum start from the last row's value, which the loop also visits,
                ' so the seed never lies outside the data. With no item checked, STR stays "0"
                ' throughout.
                STR = DataSet1.Tables("Table1").Rows(LastRow).Item(3)
            ElseIf ToolStripMenuItem12.Checked = True Then
                STR = DataSet1.Tables("Table1").Rows(LastRow).Item(4)
            ElseIf ToolStripMenuItem13.Checked = True Then
                STR = DataSet1.Tables("Table1").Rows(LastRow).Item(5)
            End If

        Catch ex As Exception
            STR = 0
        End Try

        ' Commas become points because Val accepts only '.' as a decimal point; "12,5" would read
        ' as 12.
        STR = STR.Replace(",", ".")

        Try
            MaxWeightData = Val(STR)
            MiniWeightData = Val(STR)

            For j As Integer = 1 To LastRow
                If ToolStripMenuItem11.Checked = True Then
                    STR = DataSet1.Tables("Table1").Rows(j).Item(3)
                ElseIf ToolStripMenuItem12.Checked = True Then
                    STR = DataSet1.Tables("Table1").Rows(j).Item(4)
                ElseIf ToolStripMenuItem13.Checked = True Then
                    STR = DataSet1.Tables("Table1").Rows(j).Item(5)
                End If

                STR = STR.Replace(",", ".")

                Try
                    StrArr = STR.Split("."c)
                    ' Example: "12.345" splits into "12" and "345", raising the decimal count to
                    ' 3.
                    X1 = Math.Max(Decimal_Point, StrArr(1).Length)
                    If Decimal_Point < X1 Then
                        Decimal_Point = X1
                    End If
                Catch ex As Exception
                    ' A whole number has no digits after the point and keeps the count.
                End Try


                Try
                    ' Val reads the leading number and ignores the rest, so "12.5g" counts as 12.5
                    ' and text without a number counts as 0.
                    TotalWeightData = TotalWeightData + Val(STR)
                Catch ex As Exception
                    TotalWeightData = TotalWeightData + 0
                End Try

                Try
                    If MaxWeightData <= Val(STR) Then
                        MaxWeightData = Val(STR)
                    End If
                Catch ex As Exception
                    MaxWeightData = 0
                End Try

                Try
                    If MiniWeightData >= Val(STR) Then
                        MiniWeightData = Val(STR)
                    End If
                Catch ex As Exception
                    MiniWeightData = 0
                End Try

                Try
                    TotalX2 = TotalX2 + Val(STR) ^ 2
                Catch ex As Exception
                    TotalX2 = TotalX2 + 0
                End Try

            Next j

            ' Formats exist only for 0 to 8 decimals; a larger count keeps "0.". The point
            ' alone prints nothing, and the "0" added for the standard deviation gives it one
            ' decimal more than the data.
            If Decimal_Point = 0 Then
                Decimal_Set = "0."
            ElseIf Decimal_Point = 1 Then
                Decimal_Set = "0.0"
            ElseIf Decimal_Point = 2 Then
                Decimal_Set = "0.00"
            ElseIf Decimal_Point = 3 Then
                Decimal_Set = "0.000"
            ElseIf Decimal_Point = 4 Then
                Decimal_Set = "0.0000"
            ElseIf Decimal_Point = 5 Then
                Decimal_Set = "0.00000"
            ElseIf Decimal_Point = 6 Then
                Decimal_Set = "0.000000"
            ElseIf Decimal_Point = 7 Then
                Decimal_Set = "0.0000000"
            ElseIf Decimal_Point = 8 Then
                Decimal_Set = "0.00000000"
            End If

            S_TotalWeightData = TotalWeightData.ToString(Decimal_Set)
            S_MaxWeightData = MaxWeightData.ToString(Decimal_Set)          'MAX data
            S_MiniWeightData = MiniWeightData.ToString(Decimal_Set)        'Mini data
            ' DataNum is the number of readings, excluding the header row.
            DataNum = DataSet1.Tables("Table1").Rows.Count - 1

            Try
                AveWeightData = TotalWeightData / DataNum     'Ave Data
                S_AveWeightData = AveWeightData.ToString(Decimal_Set)

            Catch ex As Exception
                AveWeightData = 0
                S_AveWeightData = AveWeightData.ToString(Decimal_Set)
            End Try

            Try
                SubWeightData = MaxWeightData - MiniWeightData
                S_SubWeightData = SubWeightData.ToString(Decimal_Set)
            Catch ex As Exception
                SubWeightData = 0
                S_SubWeightData = SubWeightData.ToString(Decimal_Set)
            End Try

            Try
                ' This is the numerator of the sample variance, n·Σx² − (Σx)². It has twice the
                ' data's decimals: a spread of one least digit makes it at least 10^(−2·decimals).
                ' Below half of that it counts as 0, so float noise from equal values gives 0
                ' instead of the root of a tiny or negative number. Example: for 1, 2 and 3,
                ' 3·14 − 36 = 6, and √(6 / (3·2)) = 1.
                Dim Decimal_Check As Double = DataNum * TotalX2 - TotalWeightData ^ 2
                ' Example: with 2 decimals the cut-off is 10^(−4) / 2 = 0.00005. A single reading
                ' gives n·x² − x² = 0 and so a deviation of 0, which never reaches the n − 1 = 0
                ' divisor.
                If Decimal_Check < 10 ^ (-2 * Decimal_Point) / 2 Then
                    StdWeightData = 0
                    S_StdWeightData = StdWeightData.ToString(Decimal_Set & "0")
                Else
                    StdWeightData = Math.Sqrt(Decimal_Check / (DataNum * (DataNum - 1)))
                    S_StdWeightData = StdWeightData.ToString(Decimal_Set & "0")
                End If
            Catch ex As Exception
                StdWeightData = 0
                S_StdWeightData = StdWeightData.ToString(Decimal_Set & "0")
            End Try

            Try
                If AveWeightData = 0 Then
                    CV = 0
                Else
                    ' Example: a deviation of 1 and an average of 2 give a CV of 50.00; an average
                    ' of 0 shows "Error" instead of a number.
                    CV = StdWeightData / AveWeightData * 100
                End If
                S_CV = CV.ToString("0.00")
                If AveWeightData = 0 Then
                    S_CV = "Error"
                End If

            Catch ex As Exception
                S_CV = "Error"
            End Try


            StatisticsForm.ShowDialog(Me)


        Catch ex2 As Exception
            ' Any error outside the inner Catch blocks still opens the dialog, with zero values
            ' and a CV of "Error".
            S_TotalWeightData = "0"
            S_MaxWeightData = "0"
            S_MiniWeightData = "0"
            DataNum = 0
            S_AveWeightData = "0"
            S_SubWeightData = "0"
            S_StdWeightData = "0.0"
            S_CV = "Error"

            StatisticsForm.ShowDialog(Me)
        End Try

    End Sub


#End Region

#Region "Close form"
    ''' <summary>
    ''' StopCom runs before the form closes, as it does before a file is opened.
    ''' </summary>
    Private Sub EndXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndXToolStripMenuItem.Click
        StopCom()

        Me.Close()
    End Sub
#End Region


End Class
