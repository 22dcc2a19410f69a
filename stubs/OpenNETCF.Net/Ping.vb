' Stand-in for OpenNETCF's Ping, PingReply and IPStatus: hands on to the framework's own
' System.Net.NetworkInformation.Ping, whose status values it keeps.

Namespace NetworkInformation

    ''' <summary>
    ''' Only Success is named here; any other framework status passes through as an unnamed value of
    ''' this enum.
    ''' </summary>
    Public Enum IPStatus
        Success = System.Net.NetworkInformation.IPStatus.Success
    End Enum

    Public Class PingReply
        Private ReadOnly m_ipsStatus As IPStatus

        Friend Sub New(ByVal ipsStatus As IPStatus)
            m_ipsStatus = ipsStatus
        End Sub

        Public ReadOnly Property Status() As IPStatus
            Get
                Return m_ipsStatus
            End Get
        End Property

    End Class

    Public Class Ping
        Implements IDisposable

        Private ReadOnly m_pngSystem As New System.Net.NetworkInformation.Ping()

        Public Function Send(ByVal strHostNameOrAddress As String, ByVal intTimeout As Integer) As PingReply
            Return New PingReply(CType(m_pngSystem.Send(strHostNameOrAddress, intTimeout).Status, IPStatus))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_pngSystem.Dispose()
        End Sub

    End Class

End Namespace
