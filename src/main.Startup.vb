' The form's startup and control code restores saved serial, chart and display options from
' My.Settings into fields, menus and buttons, fills the command list according to the application
' Description, and prepares the chart and grid. Button1 drives the session: Start saves the
' settings, starts Timer2, opens the port through RsOpen and, if CheckBox1 is checked, sends once
' and hands repeated sends to Timer1 via CheckAuto; Stop calls StopCom. Timer1 resends on every
' tick and recomputes its own interval from RepeatTextBox, stopping once Class1.DataNum reaches
' 50000. The port combo is refilled from a WMI query when it drops down and reduced to one bare
' port name when it closes, with DeviceID kept in the same order as the listed items.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public WithEvents Picturebox1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' CSVdat(20) declares 21 strings, indices 0 to 20.
    ''' </summary>
    Dim CSVdat(20) As String            'string save to CSV 0,1
    Dim Timemin As Double = 0.0        'Time axis Scale 0=Start, 0=End
    Dim Timemax As Double = 180.0       '               180sec = 3mi


    ''' <summary>
    ''' Holds the bare "COMn" names in the same order as the drop-down items, so DropDownClosed can
    ''' turn a SelectedIndex back into a port name without the description text.
    ''' </summary>
    Dim DeviceID As New List(Of String)
    Dim PageSetting As New PageSettings
    'DataGridView
    Dim ReceivedList As New List(Of DataSet)()
    ''' <summary>
    ''' Cleared by Button1 when a session is stopped.
    ''' </summary>
    Dim FlagRsScan As Boolean = False '0633
    Dim ListRsScan As New List(Of DataSet)()


    Public Sub New()
        InitializeComponent()
    End Sub

    'Set Function
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' The Bitmap constructor needs Picturebox1 to already have an image at load; MakeTransparent
      ' then works on this copy, which replaces the original.
      Dim Img As New Bitmap(Me.Picturebox1.Image)

        'Set Color transparent First Color in Image
        Img.MakeTransparent()
        Me.Picturebox1.Image = Img
        Me.Picturebox1.BackColor = Color.Transparent

        'Set mode Zoom
        Me.Picturebox1.SizeMode = PictureBoxSizeMode.Zoom

        'Load main Property (Default) -> Upload to Image Info. & Title 
        LoadMySettings()               ' From My.Setting.settings()
        LoadCommand()

        'Start Chart
        startChart = vbEmpty
        stoptime = vbEmpty
        Chart_Set()          ' Caliblate My.Setting
        DataGridView_Start()

        Button6.Enabled = False
        ' FirstClear is 0 until a session starts; Button1's Start branch and Button6 set it to 1.
        FirstClear = 0

        ANDcheck = 0

        'Setting Title
        Chart1.Titles("Final").Visible = False
        Chart1.Titles("FValue").Visible = False

        SplitContainer1.FixedPanel = FixedPanel.Panel1              'Fix panel1 when resize form
        SplitContainer2.FixedPanel = FixedPanel.Panel2              'Fix panel2 when resize form



        'Set Row0 ReadOnly
        'Set Rowname RsScan
        Me.DataGridView1.Columns(0).ReadOnly = True
        Me.DataGridView1.Columns(1).ReadOnly = True
        Me.DataGridView1.Columns(2).ReadOnly = True


    End Sub
    Private Sub main_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Version parts are concatenated without a separator after Minor, so Major 1, Minor 2,
        ' Build 3 shows "Ver.1.23", with Description appended directly after.
        If Me.WindowState = FormWindowState.Minimized Then
            'Show Program name & COM number on Taskbar
            Me.Text = My.Application.Info.ProductName & " " & COM1ToolStripComboBox1.Text
        Else
            ' Show Version number & Description & Program name on Taskbar
            Me.Text = My.Application.Info.ProductName & " Ver." & My.Application.Info.Version.Major & "." & _
                                                     My.Application.Info.Version.Minor & My.Application.Info.Version.Build & My.Application.Info.Description
        End If
    End Sub
    Public Sub main_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Clearing the current cell once the form is shown leaves no grid cell selected at first
        ' display.
        Me.DataGridView1.CurrentCell = Nothing
    End Sub


    ''' <summary>
    ''' Each serial option is copied into its field, and every item in the matching menu is checked
    ''' only if its text equals that value, so a value with no matching item leaves the whole menu
    ''' unchecked.
    ''' </summary>
    Private Sub LoadMySettings()
        ' Load Settings from My.Settings Collection (Default)
        COM1ToolStripComboBox1.Items.Add(My.Settings.Port)
        ' Until the list drops down, the combo holds only the saved port, selected as item 0.
        COM1ToolStripComboBox1.SelectedIndex = 0

        BaudRateB = My.Settings.BaudRate
        For Each ts As ToolStripMenuItem In Me.BaudRateBToolStripMenuItem.DropDownItems
            ' Baud rate and data length are compared numerically through CDbl, so each item text
            ' in these two menus must parse as a number; parity, stop bit and terminator compare
            ' as plain strings.
            ts.CheckState = If(CDbl(ts.Text) = BaudRateB, CheckState.Checked, CheckState.Unchecked)
        Next
      ParityP = My.Settings.Parity
        For Each ts As ToolStripMenuItem In Me.ParityPToolStripMenuItem.DropDownItems
            ts.CheckState = If(ts.Text = ParityP, CheckState.Checked, CheckState.Unchecked)
        Next
      LengthL = My.Settings.Length
        For Each ts As ToolStripMenuItem In Me.LengthLToolStripMenuItem.DropDownItems
            ts.CheckState = If(CDbl(ts.Text) = LengthL, CheckState.Checked, CheckState.Unchecked)
        Next
      StopBitS = My.Settings.Stopbit
        For Each ts As ToolStripMenuItem In Me.StopBitSToolStripMenuItem.DropDownItems
            ts.CheckState = If(ts.Text = StopBitS, CheckState.Checked, CheckState.Unchecked)
        Next
      TerminatorT = My.Settings.Terminator
        For Each ts As ToolStripMenuItem In Me.TerminatorTToolStripMenuItem.DropDownItems
            ts.CheckState = If(ts.Text = TerminatorT, CheckState.Checked, CheckState.Unchecked)
        Next
        RepeatTextBox.Text = My.Settings.Interval
        ComboBox1.Text = My.Settings.Command

        XmaxButton.Text = My.Settings.xmaxscale
        xmax = XmaxButton.Text
        XminiButton.Text = My.Settings.xminiscale
        xmini = XminiButton.Text
        YmaxButton.Text = My.Settings.ymaxscale
        ymax = YmaxButton.Text
        YminiButton.Text = My.Settings.yminiscale
        ymini = YminiButton.Text
        ' Any stored xauto other than 1 is rewritten as 0 in memory; it is persisted only when
        ' SaveMySettings calls Save.
        If My.Settings.xauto = 1 Then
            XautoCheckBox.Checked = True
        Else
            My.Settings.xauto = 0
        End If
        If My.Settings.yauto = 1 Then
            YautoCheckBox.Checked = True
        Else
            My.Settings.yauto = 0
        End If


        Line = My.Settings.Line
        Marker = My.Settings.Marker

        ' Both branches copy the same value; they differ only in the menu item checked: 1 checks
        ' ToolStripMenuItem6, any other value checks ToolStripMenuItem5.
        If My.Settings.DecimalPoint = 1 Then
            DecimalPoint = My.Settings.DecimalPoint
            Me.ToolStripMenuItem6.CheckState = CheckState.Checked
        Else
            DecimalPoint = My.Settings.DecimalPoint
            Me.ToolStripMenuItem5.CheckState = CheckState.Checked
        End If
        XAxis = My.Settings.XAxis
        YAxis = My.Settings.YAxis
        AutoS = My.Settings.AutoS
        RepeatT = My.Settings.RepaetT
        AutoT = My.Settings.AutoT

        ' Beep 1 checks On, anything else checks Off; SaveMySettings maps back as Off checked to
        ' 0, otherwise 1.
        If My.Settings.Beep = 1 Then
            Me.OFFToolStripMenuItem.Checked = False
            Me.OnToolStripMenuItem.Checked = True
        Else
            Me.OFFToolStripMenuItem.Checked = True
            Me.OnToolStripMenuItem.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on every Start, so the options in effect when a session begins are what the next launch
    ''' loads back.
    ''' </summary>
    Private Sub SaveMySettings()
        My.Settings.ReadBufferSize = SerialPort1.ReadBufferSize
        My.Settings.Port = COM1ToolStripComboBox1.Text
        My.Settings.BaudRate = BaudRateB
        My.Settings.Parity = ParityP
        My.Settings.Length = LengthL
        My.Settings.Stopbit = StopBitS
        My.Settings.Terminator = TerminatorT
        My.Settings.Repeat = CheckBox1.CheckState
        ' Non-numeric interval text leaves the stored Interval unchanged rather than overwriting
        ' it.
        If Validation.IsNumeric(RepeatTextBox.Text) Then My.Settings.Interval = CDbl(RepeatTextBox.Text)
        My.Settings.Command = ComboBox1.Text
        My.Settings.xmaxscale = XmaxButton.Text
        My.Settings.xminiscale = XminiButton.Text
        My.Settings.ymaxscale = YmaxButton.Text
        My.Settings.yminiscale = YminiButton.Text

        If XautoCheckBox.Checked Then
            My.Settings.xauto = 1
        Else
            My.Settings.xauto = 0
        End If
        If YautoCheckBox.Checked Then
            My.Settings.yauto = 1
        Else
            My.Settings.yauto = 0
        End If

        My.Settings.Line = Line
        My.Settings.Marker = Marker
        My.Settings.DecimalPoint = DecimalPoint
        My.Settings.XAxis = XAxis
        My.Settings.YAxis = YAxis
        My.Settings.AutoS = AutoS
        My.Settings.RepaetT = RepeatT
        My.Settings.AutoT = AutoT
        If Me.OFFToolStripMenuItem.Checked = True Then
            My.Settings.Beep = 0
        Else
            My.Settings.Beep = 1
        End If
        My.Settings.Save()
    End Sub

    Private Sub LoadCommand()
        Dim Customer As String
        Customer = My.Application.Info.Description
        ' The same Description string is shown in the window title, and "M", "V" or any other
        ' value picks one of three command sets.
        Select Case Customer
            Case "M"
                ComboBox1.Items.Add("PROGRAM")
                ComboBox1.Items.Add("UP")
                ComboBox1.Items.Add("DOWN")
                ComboBox1.Items.Add("SERECT")
                ComboBox1.Items.Add("ENTER")
                ComboBox1.Items.Add("RESET")
                ComboBox1.Items.Add("STOP")
                ComboBox1.Items.Add("START")
                ComboBox1.Items.Add("C")
                ComboBox1.Items.Add("SIR")
                ComboBox1.Items.Add("QM")
                ComboBox1.Items.Add("Q")
                Exit Select
            Case "V"
                ComboBox1.Items.Add("HOLD")
                ComboBox1.Items.Add("MODE")
                ComboBox1.Items.Add("PRINT")
                ComboBox1.Items.Add("START")
                ComboBox1.Items.Add("STOP")
                ComboBox1.Items.Add("C")
                ComboBox1.Items.Add("SIR")
                ComboBox1.Items.Add("QM")
                ComboBox1.Items.Add("Q")
                Exit Select

            Case Else
                ComboBox1.Items.Add("P")
                ComboBox1.Items.Add("SMP")
                ComboBox1.Items.Add("PRT")
                ComboBox1.Items.Add("U")
                ComboBox1.Items.Add("Z")
                ComboBox1.Items.Add("R")
                ComboBox1.Items.Add("CAL")
                ComboBox1.Items.Add("RNG")
                ComboBox1.Items.Add("Q")
        End Select
    End Sub

    ''' <summary>
    ''' WMI returns devices of one class GUID whose Name contains "(COM...)". A name such as "USB
    ''' Serial Port (COM3)" splits on "(COM" into "USB Serial Port " and "3)"; splitting the second
    ''' part on ")" yields "3". DeviceID then gets "COM3" and the list shows "COM3  USB Serial Port
    ''' ".
    ''' </summary>
    Private Sub COM1ToolStripComboBox1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles COM1ToolStripComboBox1.DropDown
        Dim objItem As Object
        Dim objCollection As Object
        Dim objWMIService As Object
        Dim strComputer As String = "."
        objWMIService = GetObject("winmgmts:\\" & strComputer & _
        "\root\cimv2")
        objCollection = objWMIService.ExecQuery( _
        "Select * from Win32_PNPEntity Where (ClassGuid = '{4D36E978-E325-11CE-BFC1-08002BE10318}') and (Name like '%(COM%)')")
        COM1ToolStripComboBox1.Items.Clear()
        DeviceID.Clear()
        Dim index As Integer
        Dim length As Int16 = 7
        index = objCollection.Count
        If index <> 0 Then
            For Each objItem In objCollection
                ' The LIKE filter in the query ensures "(COM" occurs in every Name, so strarr(1)
                ' exists.
                Dim strarr() As String = Split(objItem.Name, "(COM")
                If Len(strarr(0)) > length Then
                    length = Len(strarr(0))
                End If
                Dim strarr1() As String = Split(strarr(1), ")")
                DeviceID.Add("COM" & strarr1(0))
                COM1ToolStripComboBox1.Items.Add("COM" & strarr1(0) + "  " + strarr(0))
            Next
        End If
        ' length is the longest description seen, at least 7, so a 16-character description gives
        ' a drop-down width of (16 + 4) * 10 = 200 pixels.
        COM1ToolStripComboBox1.DropDownWidth = (length + 4) * 10
    End Sub

    ''' <summary>
    ''' After a choice, the list is replaced by the single bare name from DeviceID at the chosen
    ''' index, falling back to index 0 when nothing was selected.
    ''' </summary>
    Private Sub COM1ToolStripComboBox1_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles COM1ToolStripComboBox1.DropDownClosed
        If COM1ToolStripComboBox1.Items.Count = 0 Then
            Exit Sub
        End If
        Dim select_index As Int16
        select_index = COM1ToolStripComboBox1.SelectedIndex
        COM1ToolStripComboBox1.Items.Clear()
        If select_index < 0 Then
            select_index = 0
        End If
        COM1ToolStripComboBox1.Items.Add(DeviceID(select_index))
        COM1ToolStripComboBox1.SelectedIndex = 0
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Once "A&D" has been selected Free stays True, since nothing in this handler sets it
        ' back.
        If Free = True Then
        ElseIf ComboBox1.Text = "A&D" Then
            Free = True
        End If
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' Enter appends whatever is typed, so repeated presses add duplicates and an empty text
        ' adds an empty item.
        If e.KeyCode = Keys.Enter Then
            ComboBox1.Items.Add(ComboBox1.Text)
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Button1.Text = "Start" Then
            If COM1ToolStripComboBox1.Text = "" Then
                MsgBox("Can not Open !" & Chr(13) & "Please Check Setting of Com Port !", MsgBoxStyle.Critical)
            Else
                'Set capability of change raw Gridview
                Me.DataGridView1.ReadOnly = True

                Timer2.Start()
                SaveMySettings()

                ' DateTime ticks are 100 ns, so 10,000,000 ticks place ErrorMaskTicks one second
                ' after Start.
                ErrorMaskTicks = Now().Ticks + 10000000

                RsOpen()

                FirstClear = 1

                ' With auto-repeat on, FirstDelete is set before CheckAuto makes the first send.
                If CheckBox1.Checked Then
                    FirstDelete = True
                    CheckAuto()
                End If

                If CheckBox2.Checked Then
                    Timer6.Start()
                End If
            End If
        ElseIf Button1.Text = "Stop" Then
            StopCom()
            FlagRsScan = False

        End If


    End Sub
    Private Sub CheckAuto()
        ' CheckState And Boolean is a bitwise And on integers: Checked (1) And True (-1) gives 1,
        ' Unchecked gives 0, and a closed port (False, 0) gives 0, so the branch runs only for a
        ' checked box with an open port.
        If CheckBox1.CheckState And SerialPort1.IsOpen = True Then
            ' The text is taken as seconds: "2" gives 2000 ms, "0.5" gives 500 ms, while "0" or an
            ' empty box gives 200 ms. A negative number keeps the previous interval.
            If Validation.IsNumeric(RepeatTextBox.Text) = True Then
                If CDbl(Val(RepeatTextBox.Text)) > 0 Then
                    Timer1.Interval = 1000 * CDbl(Val(RepeatTextBox.Text))
                ElseIf CDbl(Val(RepeatTextBox.Text)) = 0 Then
                    Timer1.Interval = 200
                End If
            End If
            If RepeatTextBox.Text = "" Then
                Timer1.Interval = 200
            End If
            ' One command is sent immediately, and the timer then provides the repeats.
            SendCom()
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False

        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Toggling the box starts or stops repeating at once, but starting only happens while the
        ' port is open.
        CheckAuto()
    End Sub

    ''' <summary>
    ''' Follows the same steps as CheckAuto, except the zero or empty fallback is 300 ms and the
    ''' port is not checked for being open before sending.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        FirstDelete = True
        FirstClear = 1
        If CheckBox1.Checked = True Then
            If Validation.IsNumeric(RepeatTextBox.Text) = True Then
                If CDbl(Val(RepeatTextBox.Text)) > 0 Then
                    Timer1.Interval = 1000 * CDbl(Val(RepeatTextBox.Text))
                ElseIf CDbl(Val(RepeatTextBox.Text)) = 0 Then
                    Timer1.Interval = 300
                End If
            End If
            If RepeatTextBox.Text = "" Then
                Timer1.Interval = 300
            End If
            SendCom()
            Timer1.Start()
        Else
            SendCom()
        End If
        If CheckBox2.Checked = True Then
            Timer6.Start()
        End If
    End Sub


    ''' <summary>
    ''' The 50000 limit is checked before each send, so the send that would go past it is replaced
    ''' by StopCom and a message.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        If Class1.DataNum >= 50000 Then
            StopCom()
            MessageBox.Show("Data Overflow")
        ElseIf Me.SerialPort1.IsOpen = True Then
            SendCom()
        End If
        ' The interval is recomputed on every tick, so edits to RepeatTextBox take effect from the
        ' next tick. Here the zero or empty fallback is 100 ms, so a first wait of 200 or 300 ms
        ' is followed by 100 ms waits.
        If Validation.IsNumeric(RepeatTextBox.Text) = True Then
            If CDbl(Val(RepeatTextBox.Text)) > 0 Then
                Timer1.Interval = 1000 * CDbl(Val(RepeatTextBox.Text))
            ElseIf CDbl(Val(RepeatTextBox.Text)) = 0 Then
                Timer1.Interval = 100
            End If
        End If
        If RepeatTextBox.Text = "" Then
            Timer1.Interval = 100
        End If
    End Sub
    ''' <summary>
    ''' Kept between ticks so the blink alternates rather than restarting each tick.
    ''' </summary>
    Dim BlinkPhase As Int16
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        If SerialPort1.IsOpen = True Then
            ' BlinkPhase alternates 0 and 1 on each tick, so the icon blinks while the port is open
            ' and stays fixed once it closes.
            BlinkPhase = (BlinkPhase + 1) Mod 2
            If BlinkPhase = 0 Then
                Me.Icon = My.Resources.MISC131
            Else
                Me.Icon = My.Resources.MISC151

            End If

        Else
            ' A closed port always shows MISC131, the same icon as blink phase 0.
            Me.Icon = My.Resources.MISC131
        End If
    End Sub





End Class
