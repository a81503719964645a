' Stand-in for the device's Microsoft.WindowsMobile.Telephony: it says which number it was asked to call.
Namespace Microsoft.WindowsMobile.Telephony
    Public Class Phone
        Public Sub Talk(ByVal number As String, ByVal showPrompt As Boolean)
            System.Console.WriteLine("Phone.Talk " & number & " prompt " & showPrompt)
        End Sub
    End Class
End Namespace
