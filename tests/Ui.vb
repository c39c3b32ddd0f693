Imports System.Threading

' The tests share the program's settings and its module-level values, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a thread of its own, as the program's UI thread: My.Forms keeps one main form
''' per thread, so each test gets a new main form, made and shown as the program makes it.
''' </summary>
Module Ui

    Public Sub Run(ByVal body As Action(Of main))
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    ' Each test starts from the default settings.
                                    Dim settings = WindowsApplication1.My.MySettings.Default
                                    For Each p As Configuration.SettingsProperty In settings.Properties
                                        settings(p.Name) = Convert.ChangeType(p.DefaultValue, p.PropertyType, Globalization.CultureInfo.InvariantCulture)
                                    Next
                                    ' Module-level values start as in a new process.
                                    Class1.DataNum = 0
                                    Class1.OpForm_F = 0
                                    Dim f As main = WindowsApplication1.My.MyProject.Forms.main
                                    f.Show()
                                    Pump(0.2)
                                    Try
                                        body(f)
                                    Finally
                                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            open.Dispose()
                                        Next
                                    End Try
                                Catch ex As Exception
                                    failure = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("The test did not end; a window may be waiting for an answer.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the form handle its messages and timers for the given seconds.</summary>
    Public Sub Pump(ByVal seconds As Double)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ''' <summary>Pumps until the condition holds, for at most the given seconds.</summary>
    Public Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>Answers the next window of the given type as a user would, once it is shown (and ready, where asked).</summary>
    Public Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing)
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  Dim shown As T = Application.OpenForms.OfType(Of T).LastOrDefault(Function(x) x.Visible AndAlso (ready Is Nothing OrElse ready(x)))
                                  If shown Is Nothing Then Return
                                  poll.Dispose()
                                  answer(shown)
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>Raises a control's event through its own On... method, as a key press or a drop-down does.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Types one key into a box: its KeyPress handlers run, and the character goes in unless handled.</summary>
    Public Sub TypeKey(ByVal box As TextBox, ByVal key As Char)
        Dim e As New KeyPressEventArgs(key)
        Raise(box, "OnKeyPress", e)
        If Not e.Handled AndAlso key <> vbCr AndAlso key <> ControlChars.Back Then box.Text &= key
    End Sub

    ''' <summary>The text of a message box: Mono's draws it, so it is read from the form's own fields.</summary>
    Public Function MessageText(ByVal box As Form) As String
        Return String.Join(" ", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(box))))
    End Function

    ''' <summary>Points the balance stand-in at a data file of the test's own, and sets its line settings.</summary>
    Public Sub Balance(ByVal settings As String, ParamArray readings() As String)
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(path, readings)
        Environment.SetEnvironmentVariable("BALANCE_DATA", path)
        Environment.SetEnvironmentVariable("BALANCE_SETTINGS", settings)
        Environment.SetEnvironmentVariable("BALANCE_PORT", "COM1")
    End Sub

    ''' <summary>Writes readings in the form Data Save writes, with the given separator, and returns the file's path.</summary>
    Public Function CsvFile(ByVal separator As String, ByVal extension As String, ParamArray values() As String) As String
        Dim path As String = IO.Path.ChangeExtension(IO.Path.GetTempFileName(), extension)
        Dim lines As New List(Of String) From {String.Join(separator, {"No.", "Date", "Time", "Header", "Data", "Unit"})}
        For i As Integer = 0 To values.Length - 1
            lines.Add(String.Join(separator, {CStr(i + 1), "2026-12-15", "12:00:" & (i * 2).ToString("00"), "ST", values(i), "g"}))
        Next
        lines.Add(String.Join(separator, {"Axis", "4", "0", "180", "-5", "50", "1", "9", "0", "1", "1"}))
        lines.Add("Date" & separator & "2026-12-15 12:00:00")
        lines.Add("Memo" & separator & "Batch 7")
        IO.File.WriteAllLines(path, lines)
        Return path
    End Function

    ''' <summary>Drops a file on the chart, as a user drags it from a file manager.</summary>
    Public Sub Drop(ByVal f As main, ByVal path As String)
        Raise(f.Chart1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Answers the edit dialog with the given text, by OK or by Cancel.</summary>
    Public Sub AnswerEdit(ByVal text As String, Optional ByVal ok As Boolean = True)
        WhenShown(Of OpForm)(Sub(d)
                                 d.TextBox1.Text = text
                                 If ok Then d.Button1.PerformClick() Else d.Button2.PerformClick()
                             End Sub)
    End Sub

    ''' <summary>Answers the next message box with the button of the given text; returns what it said through said.</summary>
    Public Sub AnswerMessage(ByVal button As String, Optional ByVal said As Action(Of String) = Nothing)
        WhenShown(Of Form)(Sub(box)
                               said?.Invoke(MessageText(box))
                               box.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                           End Sub, Function(box) box.GetType().Name = "MessageBoxForm")
    End Sub

    ''' <summary>Answers the next file dialog of Mono's by typing the path and pressing Open or Save.</summary>
    Public Sub AnswerFileDialog(ByVal dialog As FileDialog, ByVal path As String)
        WhenShown(Of Form)(Sub(box)
                               Field(Of ComboBox)(dialog, "fileNameComboBox").Text = path
                               Field(Of Button)(dialog, "openSaveButton").PerformClick()
                           End Sub, Function(box) box.GetType().Name = "DialogForm")
    End Sub

    Public Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim type As Type = owner.GetType()
        Do Until type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing
            type = type.BaseType
        Loop
        Return CType(type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner), T)
    End Function

    ''' <summary>Starts the balance, sends the command once and stops, leaving one unsaved reading.</summary>
    Public Sub LogOneReading(ByVal f As main)
        Balance("2400,Even,7", "ST,+00012.34  g")
        f.Button1.PerformClick()
        Pump(0.6)
        f.Button6.PerformClick()
        Assert.True(PumpUntil(Function() f.DataSet1.Tables("Table1").Rows.Count = 2))
        f.Button1.PerformClick()
    End Sub

End Module
