' Stand-in for the device's soft keyboard component (Microsoft.WindowsCE.Forms.InputPanel). There is
' no soft keyboard here: the panel only keeps whether the program asked for it to show.
Imports System.ComponentModel

Public Class InputPanel
    Inherits Component

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property Enabled() As Boolean

End Class
