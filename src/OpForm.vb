''' <summary>
''' The edit dialog. The caller sets Text to the mode and TextBox1 to the current value; OK puts
''' the text where the mode says on the main form, and Cancel changes nothing.
''' </summary>
Public Class OpForm

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As main = My.Forms.main
        Dim value As String = TextBox1.Text
        Select Case Me.Text
            Case "Title"
                ' The header cells of columns 3, 4 and 5 name the Y-axis menu items 11, 12 and 13.
                Dim menuItems() As ToolStripMenuItem = {f.ToolStripMenuItem11, f.ToolStripMenuItem12, f.ToolStripMenuItem13}
                For col As Integer = 3 To 5
                    If f.DataGridView1.Item(col, 0).Selected Then
                        f.DataGridView1.Item(col, 0).Value = value
                        menuItems(col - 3).Text = value
                        Exit For
                    End If
                Next
            Case "Data"
                f.DataGridView1.CurrentCell.Value = value
                Class1.OpForm_F = 1
            Case "Remarks"
                f.RemarksLabel.Text = value
                f.Chart1.Titles("Remarks").Text = value
            Case "X mini", "X max", "Y mini", "Y max"
                ' A value that is not a number is not taken: the old one stays and the dialog stays open.
                If Not main.Validation.IsNumeric(value) Then Return
                Dim isX As Boolean = Me.Text.StartsWith("X")
                Dim isMini As Boolean = Me.Text.EndsWith("mini")
                Dim button As Button = If(isX, If(isMini, f.XminiButton, f.XmaxButton), If(isMini, f.YminiButton, f.YmaxButton))
                button.Text = value
                Dim axis As DataVisualization.Charting.Axis = If(isX, f.Chart1.ChartAreas("ChartArea1").AxisX, f.Chart1.ChartAreas("ChartArea1").AxisY)
                If Not If(isX, f.XautoCheckBox, f.YautoCheckBox).Checked Then
                    If isMini Then axis.Minimum = CDbl(value) Else axis.Maximum = CDbl(value)
                End If
        End Select
        Me.DialogResult = DialogResult.OK
    End Sub

    ' Each time the dialog opens, the text box has the focus with its text selected.
    Private Sub OpForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Select()
        TextBox1.SelectAll()
    End Sub

End Class
