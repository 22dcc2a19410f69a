' Stand-in for the Honeywell SDK's UtilMethods (HandHeldProducts.Embedded.Utility): the device's
' serial number is the setting HHP_SERIAL_NUMBER; unset gives Nothing, which the caller takes as
' "not this kind of device".

Namespace Utility

    Public Class UtilMethods

        Public Shared Function GetSerialNumber() As String
            Return Environment.GetEnvironmentVariable("HHP_SERIAL_NUMBER")
        End Function

    End Class

End Namespace
