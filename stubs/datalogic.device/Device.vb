' Stand-in for the Datalogic device SDK's Device. This machine is no Datalogic device: its serial
' number is empty, which the caller takes as "not this kind of device".

Public Class Device
    Implements IDisposable

    Public Sub GetSerialNumber(ByRef strSerialNumber As String)
        strSerialNumber = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
