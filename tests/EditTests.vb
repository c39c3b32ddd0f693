''' <summary>
''' Runs the main form through Ui.Run and checks edits made in place: renaming a header cell,
''' changing a reading, editing the remarks through the OpForm dialog, setting axis limits from the
''' scale buttons, and deleting selected rows. Each test sets up the answer to its dialog with
''' Ui.AnswerEdit, Ui.AnswerMessage or Ui.WhenShown before the action that opens it. The asserts run
''' only after that action has returned. Row 0 of Table1 holds the column names, so reading r is
''' drawn as chart point r − 1.
''' </summary>
Public Class EditTests

    <Fact>
    Public Sub DoubleClickedHeaderCellIsRenamedWithItsMenuItemAndChartTitle()
        Ui.Run(Sub(f)
                   ' Item 12 puts column 4 on the chart, as its "Data(g)" title in OptionTests
                   ' shows, so renaming that column's header should also rename the title.
                   f.ToolStripMenuItem12.PerformClick()
                   ' The current cell is set to the cell the raised event names, so both point at
                   ' column 4 of the header row.
                   f.DataGridView1.CurrentCell = f.DataGridView1.Item(4, 0)
                   Ui.AnswerEdit("Weight")
                   ' Raise calls the grid's protected OnCellDoubleClick in place of a real
                   ' double-click, and the queued answer fills the edit prompt that it opens.
                   Ui.Raise(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(4, 0))
                   Assert.Equal("Weight", f.DataGridView1.Item(4, 0).Value)
                   Assert.Equal("Weight", f.ToolStripMenuItem12.Text)
                   Assert.StartsWith("Weight", f.Chart1.Titles("Data").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickedDataCellTakesTheNewValueAndTheChartRedraws()
        Ui.Run(Sub(f)
                   ' The dropped file puts readings 1.0 and 2.0 in rows 1 and 2, below the header
                   ' row.
                   Ui.Drop(f, Ui.CsvFile(",", ".csv", "1.0", "2.0"))
                   f.DataGridView1.CurrentCell = f.DataGridView1.Item(4, 2)
                   Ui.AnswerEdit("9.5")
                   Ui.Raise(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(4, 2))
                   ' Row 2 holds the second reading, so its new value is drawn as chart point 1.
                   ' The grid keeps the typed string, while the chart holds the number 9.5.
                   Assert.Equal("9.5", f.DataSet1.Tables("Table1").Rows(2)(4))
                   Assert.Equal(9.5, f.Chart1.Series("Table1").Points(1).YValues(0))
                   ' Class1.OpForm_F is expected to be back at 0 once the edit dialog has closed.
                   Assert.Equal(0, Class1.OpForm_F)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemarksAreEditedOnOkAndKeptOnCancel()
        Ui.Run(Sub(f)
                   ' OK is clicked with the mouse, which gives it the focus.
                   Ui.WhenShown(Of OpForm)(Sub(d)
                                               d.TextBox1.Text = "Batch 7"
                                               d.Button1.Focus()
                                               d.Button1.PerformClick()
                                           End Sub)
                   ' The first double-click is answered with OK, so the text goes into both the
                   ' label and the chart's Remarks title.
                   Ui.Raise(f.RemarksLabel, "OnDoubleClick", EventArgs.Empty)
                   Assert.Equal("Batch 7", f.RemarksLabel.Text)
                   Assert.Equal("Batch 7", f.Chart1.Titles("Remarks").Text)
                   Dim readyToType As Boolean
                   Ui.WhenShown(Of OpForm)(Sub(d)
                                               ' This is read inside the second dialog while it is
                                               ' open: the box should have the focus with the
                                               ' earlier text selected, so typing would replace it.
                                               readyToType = d.ActiveControl Is d.TextBox1 AndAlso d.TextBox1.SelectedText = "Batch 7"
                                               d.TextBox1.Text = "Other"
                                               ' Button2 cancels, so the label must keep Batch 7
                                               ' and not take Other.
                                               d.Button2.PerformClick()
                                           End Sub)
                   Ui.Raise(f.RemarksLabel, "OnDoubleClick", EventArgs.Empty)
                   Assert.True(readyToType, "the second time, the text box has the focus with its text selected")
                   Assert.Equal("Batch 7", f.RemarksLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScaleButtonsSetTheirTextAndTheAxisWhenItIsNotAuto()
        Ui.Run(Sub(f)
                   Dim area = f.Chart1.ChartAreas("ChartArea1")
                   ' With X auto off, a typed limit goes straight to the axis, so 5 is checked on
                   ' both the button text and AxisX.Minimum.
                   f.XautoCheckBox.Checked = False
                   Ui.AnswerEdit("5")
                   f.XminiButton.PerformClick()
                   Assert.Equal("5", f.XminiButton.Text)
                   Assert.Equal(5.0, area.AxisX.Minimum)
                   Ui.AnswerEdit("250")
                   ' Y auto is still on here, so 250 changes only the button text and the axis
                   ' stays at 100. Unchecking Y auto below applies the stored 250.
                   f.YmaxButton.PerformClick()
                   Assert.Equal("250", f.YmaxButton.Text)
                   Assert.Equal(100.0, area.AxisY.Maximum)
                   f.YautoCheckBox.Checked = False
                   Assert.Equal(250.0, area.AxisY.Maximum)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScaleButtonRefusesAValueThatIsNotANumber()
        Ui.Run(Sub(f)
                   f.XautoCheckBox.Checked = False
                   Dim stayedOpen As Boolean
                   Ui.WhenShown(Of OpForm)(Sub(d)
                                               ' OK with a value that is not a number must leave
                                               ' the dialog open. Visible is read before Cancel
                                               ' closes the dialog.
                                               d.TextBox1.Text = "ten"
                                               d.Button1.PerformClick()
                                               stayedOpen = d.Visible
                                               d.Button2.PerformClick()
                                           End Sub)
                   f.XmaxButton.PerformClick()
                   Assert.True(stayedOpen)
                   ' After the cancel, the button and the axis keep their starting value of 30.
                   Assert.Equal("30", f.XmaxButton.Text)
                   Assert.Equal(30.0, f.Chart1.ChartAreas("ChartArea1").AxisX.Maximum)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowsAfterConfirmingAndTheChartRedraws()
        Ui.Run(Sub(f)
                   Ui.Drop(f, Ui.CsvFile(",", ".csv", "1.0", "2.0", "3.0"))
                   Dim grid = f.DataGridView1
                   ' FullRowSelect makes Rows(i).Selected mark whole rows, and the Delete key
                   ' works from that selection.
                   grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                   grid.CurrentCell = grid.Item(0, 1)
                   ' Rows that are not adjacent, as ctrl-click selects them.
                   grid.Rows(1).Selected = True
                   grid.Rows(3).Selected = True
                   Ui.AnswerMessage("OK")
                   ' Delete raised through OnKeyUp, with OK queued for the confirmation, removes
                   ' rows 1 and 3 (readings 1.0 and 3.0). This leaves the header row and 2.0.
                   Ui.Raise(grid, "OnKeyUp", New KeyEventArgs(Keys.Delete))
                   Assert.Equal(2, f.DataSet1.Tables("Table1").Rows.Count)
                   Assert.Equal("2.0", f.DataSet1.Tables("Table1").Rows(1)(4))
                   Assert.Equal({2.0}, f.Chart1.Series("Table1").Points.Select(Function(p) p.YValues(0)))
               End Sub)
    End Sub

End Class
