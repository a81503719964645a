' Stand-in for the device's Microsoft.WindowsCE.Forms: the screen's orientation is only kept.
Namespace Microsoft.WindowsCE.Forms
    Public Enum ScreenOrientation
        Angle0 = 0
        Angle90 = 90
        Angle180 = 180
        Angle270 = 270
    End Enum

    Public Class SystemSettings
        Public Shared Property ScreenOrientation As ScreenOrientation
    End Class
End Namespace
