' Stand-in for the Honeywell SDK's Sound (HandHeldProducts.Embedded.Hardware.Sound): every sound is
' the console's beep, the only speaker here.

Namespace Hardware

    Public Class Sound

        Public Enum SoundTypes
            SND_SCAN
            SND_ERROR
        End Enum

        Public Sub Play(ByVal sndType As SoundTypes, ByVal blnWait As Boolean)
            Console.Beep()
        End Sub

    End Class

End Namespace
