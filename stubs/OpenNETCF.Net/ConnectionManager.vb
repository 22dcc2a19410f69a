' Stand-in for OpenNETCF's ConnectionManager and ConnectionStatus. This machine's network is always
' up: the status is Connected until the program asks to disconnect, and Connect makes it Connected
' again.

<Flags()> _
Public Enum ConnectionStatus
    Disconnected = 0
    Connected = 1
    AuthenticationFailed = 2
    ConnectionCanceled = 4
    ConnectionDisabled = 8
    ConnectionFailed = 16
    ConnectionLinkFailed = 32
    ExclusiveConflict = 64
    NoPathToDestination = 128
    NoResources = 256
    PhoneOff = 512
    Suspended = 1024
End Enum

Public Class ConnectionManager
    Private m_csStatus As ConnectionStatus = ConnectionStatus.Connected

    Public ReadOnly Property Status() As ConnectionStatus
        Get
            Return m_csStatus
        End Get
    End Property

    Public Sub Connect(ByVal blnExclusive As Boolean)
        m_csStatus = ConnectionStatus.Connected
    End Sub

    Public Sub RequestDisconnect()
        m_csStatus = ConnectionStatus.Disconnected
    End Sub

End Class
