' Stand-in for Intermec's SmartSystem settings API (ITCSSApi, ITCSSErrors). No SmartSystem server
' runs on this machine, so every query fails with a code other than E_SS_SUCCESS.

Public Enum ITCSSErrors As UInteger
    E_SS_SUCCESS = 0
End Enum

Public Class ITCSSApi
    ' Any value but E_SS_SUCCESS: nothing answers the query here.
    Private Const NO_SMARTSYSTEM_SERVER As UInteger = 1

    Public Function [Get](ByVal strRequest As String, ByVal sbResponse As System.Text.StringBuilder, ByRef intResponseSize As Integer, ByVal intTimeout As Integer) As UInteger
        Return NO_SMARTSYSTEM_SERVER
    End Function

End Class
