' Stand-in for System.IO.Ports.SerialPort, with a balance at the far end of the line. Mono's
' SerialPort never raises DataReceived and there is no balance here. Compiled into the program
' only on builds outside Windows.
' The balance sits on the port named by BALANCE_PORT (default COM1), set to the line settings in
' BALANCE_SETTINGS (default "2400,Even,7": baud, parity, data bits). It answers the command Q
' with the next line of the text file named by BALANCE_DATA.
Imports System.ComponentModel
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs

        Public ReadOnly Property EventType As SerialData

        Friend Sub New(ByVal eventType As SerialData)
            Me.EventType = eventType
        End Sub
    End Class

    Public Class SerialErrorReceivedEventArgs
        Inherits EventArgs

        Public ReadOnly Property EventType As SerialError

        Friend Sub New(ByVal eventType As SerialError)
            Me.EventType = eventType
        End Sub
    End Class

    Public Class SerialPort
        Inherits Component

        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Public Event ErrorReceived(ByVal sender As Object, ByVal e As SerialErrorReceivedEventArgs)

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property DtrEnable As Boolean
        Public Property NewLine As String = vbLf
        Public Property ReadBufferSize As Integer = 4096
        Public ReadOnly Property IsOpen As Boolean

        Private ReadOnly received As New Text.StringBuilder
        Private command As String = ""
        Private nextLine As Integer

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>The port the balance is on; the only port there is.</summary>
        Public Shared ReadOnly Property BalancePort As String
            Get
                Return If(Environment.GetEnvironmentVariable("BALANCE_PORT"), "COM1")
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            If Not String.Equals(PortName, BalancePort, StringComparison.OrdinalIgnoreCase) Then
                Throw New IOException("The port '" & PortName & "' does not exist.")
            End If
            _IsOpen = True
        End Sub

        Public Sub Close()
            _IsOpen = False
            DiscardInBuffer()
            command = ""
        End Sub

        Public Sub DiscardInBuffer()
            SyncLock received
                received.Clear()
            End SyncLock
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock received
                    Return received.Length
                End SyncLock
            End Get
        End Property

        Public Function ReadExisting() As String
            SyncLock received
                Dim text As String = received.ToString()
                received.Clear()
                Return text
            End SyncLock
        End Function

        ''' <summary>Sends text to the balance, which acts on each command that a CR ends.</summary>
        Public Sub Write(ByVal text As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            command &= text.Replace(vbLf, "")
            Dim pos As Integer = command.IndexOf(vbCr)
            While pos >= 0
                Answer(command.Substring(0, pos))
                command = command.Substring(pos + 1)
                pos = command.IndexOf(vbCr)
            End While
        End Sub

        Private Sub Answer(ByVal cmd As String)
            Dim settings() As String = If(Environment.GetEnvironmentVariable("BALANCE_SETTINGS"), "2400,Even,7").Split(","c)
            Dim matches As Boolean = BaudRate = CInt(settings(0)) AndAlso
                Parity = CType([Enum].Parse(GetType(Parity), settings(1).Trim(), True), Parity) AndAlso DataBits = CInt(settings(2))
            If Not matches Then
                ' On wrong line settings the balance's characters arrive as framing errors.
                ThreadPool.QueueUserWorkItem(Sub() If IsOpen Then RaiseEvent ErrorReceived(Me, New SerialErrorReceivedEventArgs(SerialError.Frame)))
                Return
            End If
            Dim dataFile As String = Environment.GetEnvironmentVariable("BALANCE_DATA")
            If cmd <> "Q" OrElse String.IsNullOrEmpty(dataFile) OrElse Not File.Exists(dataFile) Then Return
            Dim lines() As String = File.ReadAllLines(dataFile)
            If lines.Length = 0 Then Return
            Dim reading As String = lines(nextLine Mod lines.Length)
            nextLine = (nextLine + 1) Mod lines.Length
            ThreadPool.QueueUserWorkItem(Sub()
                                             If Not IsOpen Then Return
                                             SyncLock received
                                                 received.Append(reading & vbCrLf)
                                             End SyncLock
                                             RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs(SerialData.Chars))
                                         End Sub)
        End Sub
    End Class

End Namespace
