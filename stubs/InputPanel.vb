' Stand-in for the Windows CE soft keyboard (InputPanel). The forms' designers add it as a
' component; turning it on or off only keeps the setting, since a PC has a real keyboard.
Imports System.ComponentModel

Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
    End Class

End Namespace
