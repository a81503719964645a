' Stand-in for the device's Windows Media Player library: it names the file that it plays.
Namespace WMPLib
    Public Class WindowsMediaPlayer
        Public Property URL As String

        Public ReadOnly Property controls As WindowsMediaPlayer
            Get
                Return Me
            End Get
        End Property

        Public Sub play()
            System.Console.WriteLine("WindowsMediaPlayer plays " & URL)
        End Sub

        Public Sub close()
            URL = ""
        End Sub
    End Class

    Public Class WindowsMediaPlayerClass
        Inherits WindowsMediaPlayer
    End Class
End Namespace
