' Stand-in for the WMI moniker that main's port list asks with GetObject("winmgmts:..."): there
' is no COM or WMI here. Its query lists the ports that the SerialPort stand-in has.
Public Module Wmi

    Public Class WmiEntity
        Public Property Name As String
    End Class

    Public Class WmiService
        Public Function ExecQuery(ByVal query As String) As List(Of WmiEntity)
            Return New List(Of WmiEntity) From {New WmiEntity With {.Name = "Communications Port (" & System.IO.Ports.SerialPort.BalancePort & ")"}}
        End Function
    End Class

    Public Function GetObject(ByVal pathName As String) As Object
        Return New WmiService
    End Function

End Module
