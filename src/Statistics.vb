' Shows the statistics held in Class1 as a nine-row, two-column grid, which can be printed or
' copied. Load fills the row labels and values, and takes the unit header from whichever of main's
' three unit menu items is checked and from Table1. Printing undocks the grid, shows Date and Name
' labels from main's chart, renders Panel1 to a bitmap on one page, then restores the layout. Copy
' puts the chart's Name title, the current time and each grid row on the clipboard as
' tab-separated text.
Imports System.Drawing
Public Class Statistics
    Dim Strprint As String

    ''' <summary>
    ''' Rows are indexed 0 to 8 here and in the Copy handler, so the row count and order must stay
    ''' in step between the two.
    ''' </summary>
    Private Sub Statistics_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim fsu As Integer
        Dim str As String = MaxWeightData.ToString '数値を文字列に変換する
        Dim s() As String = str.Split(".")

        If s.Length > 1 Then fsu = s(1).Length

        Dim rowin As Byte
        Dim tableRows As Int32

        With DataGridView1
            ' Nine rows are added: row 0 is the unit header and rows 1 to 8 hold the labelled
            ' statistics.
            For rowin = 0 To 8
                .Rows.Add()
            Next

            .Rows(0).Cells(0).Value = ""
            ' The first checked unit item wins; if none is checked, the header value is left
            ' empty.
            If main.ToolStripMenuItem11.Checked = True Then
                .Rows(0).Cells(1).Value = main.ToolStripMenuItem11.Text
            ElseIf main.ToolStripMenuItem12.Checked = True Then
                .Rows(0).Cells(1).Value = main.ToolStripMenuItem12.Text
            ElseIf main.ToolStripMenuItem13.Checked = True Then
                .Rows(0).Cells(1).Value = main.ToolStripMenuItem13.Text
            End If


            .Rows(1).Cells(0).Value = "N"
            .Rows(2).Cells(0).Value = "Total"
            .Rows(3).Cells(0).Value = "Maximum"
            .Rows(4).Cells(0).Value = "Minimum"
            .Rows(5).Cells(0).Value = "R"
            .Rows(6).Cells(0).Value = "Average"
            .Rows(7).Cells(0).Value = "Std Dev"
            .Rows(8).Cells(0).Value = "CV(%)"

            tableRows = main.DataSet1.Tables("Table1").Rows.Count
            ' A Table1 with only one row has no reading, since readings start at row 1, so every
            ' value is blanked. Any other count, zero included, shows the Class1 strings.
            If tableRows = 1 Then
                .Rows(1).Cells(1).Value = ""
                .Rows(2).Cells(1).Value = ""
                .Rows(3).Cells(1).Value = ""
                .Rows(4).Cells(1).Value = ""
                .Rows(5).Cells(1).Value = ""
                .Rows(6).Cells(1).Value = ""
                .Rows(7).Cells(1).Value = ""
                .Rows(8).Cells(1).Value = ""

            Else
                ' Only the count is formatted here; the other values use the strings already held
                ' in Class1.
                .Rows(1).Cells(1).Value = DataNum.ToString()
                .Rows(2).Cells(1).Value = S_TotalWeightData
                .Rows(3).Cells(1).Value = S_MaxWeightData
                .Rows(4).Cells(1).Value = S_MiniWeightData
                .Rows(5).Cells(1).Value = S_SubWeightData
                .Rows(6).Cells(1).Value = S_AveWeightData
                .Rows(7).Cells(1).Value = S_StdWeightData
                .Rows(8).Cells(1).Value = S_CV
            End If


        End With

        ' Table1 columns 4, 5 and 6 match the three unit items, read from the first reading (row
        ' 1) as the chart's Data title is; with no reading the lookup throws, and the header shows
        ' the unit text alone.
        Try
            If main.ToolStripMenuItem11.Checked = True Then
                DataGridView1.Rows(0).Cells(1).Value = main.ToolStripMenuItem11.Text & "(" & main.DataSet1.Tables("Table1").Rows(1)(4) & ")"

            ElseIf main.ToolStripMenuItem12.Checked = True Then
                DataGridView1.Rows(0).Cells(1).Value = main.ToolStripMenuItem12.Text & "(" & main.DataSet1.Tables("Table1").Rows(1)(5) & ")"

            ElseIf main.ToolStripMenuItem13.Checked = True Then
                DataGridView1.Rows(0).Cells(1).Value = main.ToolStripMenuItem13.Text & "(" & main.DataSet1.Tables("Table1").Rows(1)(6) & ")"
            End If


        Catch ex As Exception
            If main.ToolStripMenuItem11.Checked = True Then
                DataGridView1.Rows(0).Cells(1).Value = main.ToolStripMenuItem11.Text
            ElseIf main.ToolStripMenuItem12.Checked = True Then
                DataGridView1.Rows(0).Cells(1).Value = main.ToolStripMenuItem12.Text
            ElseIf main.ToolStripMenuItem13.Checked = True Then
                DataGridView1.Rows(0).Cells(1).Value = main.ToolStripMenuItem13.Text
            End If

        End Try
        ' Columns are resized after the header gets its unit suffix, so the column fits the
        ' longest text.
        DataGridView1.AutoResizeColumns()


    End Sub

    ''' <summary>
    ''' Printing starts only when the dialog returns OK; the page itself is drawn in pd_PrintPage.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click

        Dim pd As New System.Drawing.Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim pdialog = New System.Windows.Forms.PrintDialog()

        pdialog.Document = pd

        If pdialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then pd.Print()
    End Sub
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' A docked grid keeps its place, so it is undocked while the page is drawn.
        DataGridView1.Dock = DockStyle.None
        ' The grid is moved down 40 pixels to leave the top of the panel for the two labels.
        DataGridView1.Location = New System.Drawing.Point(0, 40)
        Label1.Visible = True
        Label2.Visible = True
        Label1.Text = main.Chart1.Titles("Date").Text
        Label2.Text = main.Chart1.Titles("Name").Text

        ' 40 pixels taller than the panel, so the grid moved down for the labels is drawn whole.
        Dim bmp As New Bitmap(Panel1.Width, Panel1.Height + 40)    'パネルの大きさの画像ビットマップを作成

        Panel1.DrawToBitmap(bmp, New Rectangle(0, 0, Panel1.Width, Panel1.Height))    'パネルのイメージを作成したビットマップに描画
        ' Mono's DrawToBitmap paints the panel alone, so each control on it is drawn where it stands.
        For Each c As Control In Panel1.Controls
            c.DrawToBitmap(bmp, c.Bounds)
        Next

        ' Drawn at the bitmap's own size, offset 20,10 from the page origin.
        e.Graphics.DrawImage(bmp, 20, 10, bmp.Width, bmp.Height)  '印刷（x,y)

        ' Only a single page is printed.
        e.HasMorePages = False
        bmp.Dispose()

        ' Restores the on-screen layout that was changed at the start of this handler.
        DataGridView1.Location = New System.Drawing.Point(0, 0)
        DataGridView1.Dock = DockStyle.Fill
        Label1.Visible = False
        Label2.Visible = False
        Label1.Text = ""
        Label1.Text = ""


    End Sub

    ''' <summary>
    ''' Each grid row becomes one line made of a tab, the label, a tab, the value and CRLF. For
    ''' example, row 1 with 25 readings gives tab, N, tab, 25, CRLF. The text is headed by the
    ''' chart's Name title and the current time.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        Dim s As String = ""
        ' Assigning Now to a String formats it with the current culture's date and time pattern.
        Dim n As String = Now
        Clipboard.Clear()

        s = main.Chart1.Titles("Name").Text & vbCrLf & n & vbCrLf
        With DataGridView1
            For ii As Byte = 0 To 8
                s = s & Chr(9)

                For jj As Byte = 0 To 1
                    If jj = 0 Then
                        s = s + .Rows(ii).Cells(jj).Value & Chr(9)
                    ElseIf jj = 1 Then
                        s = s + .Rows(ii).Cells(jj).Value & vbCrLf
                    End If
                Next
            Next
        End With

        Clipboard.SetText(s)
    End Sub

End Class
