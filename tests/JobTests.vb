Imports Microsoft.WindowsCE.Forms

Public Class JobTests
    <Fact>
    Public Sub StartOpensThePhoneInEnglishLockedAndUpright()
        OnUi(Sub()
                 SystemSettings.ScreenOrientation = ScreenOrientation.Angle90
                 Dim f = Start()
                 Assert.Contains("shareware", Told)
                 Assert.Same(f.img(1), f.PictureBox1.Image)
                 Assert.Equal("Exit", f.MenuItem1.Text)
                 Assert.Equal("Menu", f.MenuItem2.Text)
                 Assert.False(f.MenuItem7.Enabled)
                 Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClickingTheDialAddsDigitsAndTurnsIt()
        OnUi(Sub()
                 Dim f = Start()
                 Assert.Equal("1 2 3 4 4 3 2 1", Frames(f, Sub() Dial(f, 195, 121)))
                 Assert.Equal("", Frames(f, Sub() Dial(f, 154, 138)))
                 Dial(f, 139, 152)
                 Dial(f, 5, 5)
                 Assert.EndsWith("22 22 21 20 1", Frames(f, Sub() Dial(f, 118, 193)))
                 Assert.Equal("1#*0", f.TextBox1.Text)
             End Sub)
    End Sub
End Class
