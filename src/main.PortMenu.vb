' Code-behind for the main form. It deletes selected grid rows from the backing table, keeps the
' serial-port menus in single-choice groups whose captions become the current settings, and runs a
' baud-rate scan while the form is locked. It also provides a wait that keeps the UI responsive.
' The setting fields written here (BaudRateB, ParityP, LengthL, StopBitS, TerminatorT) are shared
' form state that other members of the class read.
Option Explicit On

Imports System.ComponentModel

Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    ''' <summary>
    ''' Delete is acted on once the key is released. With no current row, CurrentRow is Nothing and
    ''' the exception is caught below.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Dim Ret As DialogResult
        Try
            With DataGridView1
                ' Nothing happens unless the current row is itself selected, so a Delete press
                ' while only a cell is focused is ignored.
                If .CurrentRow.Selected = False Then Exit Try
                If e.KeyData = Keys.Delete Then
                    Ret = MessageBox.Show("   Delete Data ?", "delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If Ret = DialogResult.OK Then
                        With DataGridView1
                            ' The selected rows are removed from the highest index down, so each
                            ' removal leaves the indexes of the rows still to go unchanged, also
                            ' when the selected rows are not adjacent.
                            For Each RowIndex As Integer In .SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).OrderByDescending(Function(i) i).ToArray()
                                DataSet1.Tables("Table1").Rows.RemoveAt(RowIndex)
                            Next
                        End With
                    Else
                        ' On Cancel, the selection mode and chart are left exactly as they were.
                        Exit Try
                    End If
                    ' The selection mode is reset and Chart_Repaint_Axis then Chart_Op are called
                    ' only after the rows have been removed, so they see the reduced table.
                    DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                    Chart_Repaint_Axis()
                    Chart_Op()
                End If
            End With
        Catch ex As Exception
            ' Any exception ends the handler silently, including a missing table or an index
            ' already removed.
            Exit Try
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all nine baud items. The sender is matched by reference and every other
    ''' item is unchecked, so the group behaves like radio buttons with exactly one checked.
    ''' </summary>
    Private Sub BaudRateBToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaudRateToolStripMenuItem600.Click, BaudRateToolStripMenuItem1200.Click, BaudRateToolStripMenuItem2400.Click, BaudRateToolStripMenuItem4800.Click, BaudRateToolStripMenuItem9600.Click, BaudRateToolStripMenuItem14400.Click, BaudRateToolStripMenuItem19200.Click, BaudRateToolStripMenuItem28800.Click, BaudRateToolStripMenuItem38400.Click
        Dim BaudRate() As ToolStripMenuItem = {BaudRateToolStripMenuItem600, BaudRateToolStripMenuItem1200, BaudRateToolStripMenuItem2400, _
                                               BaudRateToolStripMenuItem4800, BaudRateToolStripMenuItem9600, BaudRateToolStripMenuItem14400, _
                                               BaudRateToolStripMenuItem19200, BaudRateToolStripMenuItem28800, BaudRateToolStripMenuItem38400}
        For Each ToolStripMenuItem As ToolStripMenuItem In BaudRate
            If System.Object.ReferenceEquals(ToolStripMenuItem, sender) Then
                ToolStripMenuItem.CheckState = CheckState.Checked
                ' The caption is the rate, so "9600" becomes 9600.0. A caption that is not numeric
                ' would make CSng throw here.
                BaudRateB = CSng(ToolStripMenuItem.Text)
            Else
                ToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    Private Sub ParityPToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParityToolStripMenuItemNone.Click, ParityToolStripMenuItemOdd.Click, ParityToolStripMenuItemEven.Click
        Dim Parity() As ToolStripMenuItem = {ParityToolStripMenuItemNone, ParityToolStripMenuItemOdd, ParityToolStripMenuItemEven}
        For Each ToolStripMenuItem As ToolStripMenuItem In Parity
            If System.Object.ReferenceEquals(ToolStripMenuItem, sender) Then
                ToolStripMenuItem.CheckState = CheckState.Checked
                ' Unlike the baud rate, parity is kept as the caption string without conversion.
                ParityP = ToolStripMenuItem.Text
            Else
                ToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Data length follows the same single-choice pattern with two items, and the caption text is
    ''' stored.
    ''' </summary>
    Private Sub LengthLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LengthToolStripMenuItem7.Click, LengthToolStripMenuItem8.Click
        Dim Length() As ToolStripMenuItem = {LengthToolStripMenuItem7, LengthToolStripMenuItem8}
        For Each ToolStripMenuItem As ToolStripMenuItem In Length
            If System.Object.ReferenceEquals(ToolStripMenuItem, sender) Then
                ToolStripMenuItem.CheckState = CheckState.Checked
                LengthL = ToolStripMenuItem.Text
            Else
                ToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' The three stop-bit captions are stored as text, so "1.5" stays a string.
    ''' </summary>
    Private Sub StopBitSToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StopBitToolStripMenuItem1.Click, StopBitToolStripMenuItem15.Click, StopBitToolStripMenuItem2.Click
        Dim StopBit() As ToolStripMenuItem = {StopBitToolStripMenuItem1, StopBitToolStripMenuItem15, StopBitToolStripMenuItem2}
        For Each ToolStripMenuItem As ToolStripMenuItem In StopBit
            If System.Object.ReferenceEquals(ToolStripMenuItem, sender) Then
                ToolStripMenuItem.CheckState = CheckState.Checked
                StopBitS = ToolStripMenuItem.Text
            Else
                ToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' The checked terminator's caption is stored in TerminatorT for use when sending or parsing.
    ''' </summary>
    Private Sub TerminatorToolStripMenuItemCRLF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TerminatorToolStripMenuItemCRLF.Click, TerminatorToolStripMenuItemCR.Click
        Dim Terminator() As ToolStripMenuItem = {TerminatorToolStripMenuItemCRLF, TerminatorToolStripMenuItemCR}
        For Each ToolStripMenuItem As ToolStripMenuItem In Terminator
            If System.Object.ReferenceEquals(ToolStripMenuItem, sender) Then
                ToolStripMenuItem.CheckState = CheckState.Checked
                TerminatorT = ToolStripMenuItem.Text
            Else
                ToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    Private Sub BaudRateScanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaudRateScanToolStripMenuItem.Click

        ' FlagRsScan stays True for the whole synchronous RsScan call, and the button shows "Stop"
        ' while it runs.
        FlagRsScan = True
        Button1.Text = "Stop"
        RS232CRToolStripMenuItem.Enabled = False
        ' Disabling the menu and the whole form keeps clicks from starting other port actions
        ' during the scan.
        Me.Enabled = False
        RsScan()
        ' The steps below undo the lock in the same order it was applied.
        FlagRsScan = False
        Button1.Text = "Start"
        RS232CRToolStripMenuItem.Enabled = True
        Me.Enabled = True
        ' Re-enabling the form does not give it focus back, so it is activated explicitly.
        Me.Activate()

    End Sub

    Public Sub WaitTimer(ByVal W As Double)
        Dim WaitEndTime As Long
        ' A tick is 100 ns, so a second is 10^7 ticks. For W = 0.5, the end time is the current
        ' tick count plus 5,000,000.
        WaitEndTime = CLng((Now.Ticks + (W * 10 ^ 7)))
        While WaitEndTime > Now.Ticks
            ' DoEvents keeps the form painting and handling input while waiting. Event handlers
            ' can therefore run inside this loop.
            Application.DoEvents()
        End While
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are released only on an explicit dispose, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose runs in Finally so it still happens if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
