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

    <Fact>
    Public Sub TypedDigitsLandInTheFieldAndTurnTheDial()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Focus()
                 Assert.Equal("1 2 3 4 5 6 7 8 9 10 10 9 8 1 1 2 3 4 5 6 6 5 4 1", Frames(f, Sub() SendKeys.SendWait("42")))
                 Assert.Equal("42", f.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub BackTakesTheLastSignOffAndClearEmptiesTheField()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "123"
                 f.Button1.PerformClick()
                 Assert.Equal("12", f.TextBox1.Text)
                 f.MenuItem3.PerformClick()
                 Assert.Equal("", f.TextBox1.Text)
                 f.Button1.PerformClick()
                 Assert.Equal("", f.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CallAsksThePhoneAndComesBackAfterTheSetSeconds()
        OnUi(Sub()
                 Dim f = Start()
                 OldPhone.cerun501.bes = True
                 OldPhone.cerun501.zur = True
                 OldPhone.cerun501.txx = "1"
                 f.TextBox1.Text = "0301234"
                 f.TopMost = True
                 Assert.Contains("Phone.Talk 0301234 prompt True", Output(Sub() Dial(f, 25, 208)))
                 Assert.False(f.TopMost)
                 Assert.True(f.Timer2.Enabled)
                 Assert.Equal(1000, f.Timer2.Interval)
                 Wait(1500)
                 Assert.False(f.Timer2.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub HandsFreeCallSwitchesTheSpeakerOn()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "0301234"
                 Dim keys As New List(Of Keys)
                 AddHandler f.KeyDown, Sub(s, e) keys.Add(e.KeyCode)
                 Assert.Contains("Phone.Talk 0301234 prompt False", Output(Sub() Dial(f, 214, 211)))
                 Assert.Single(keys)
             End Sub)
    End Sub

    <Fact>
    Public Sub InternalDtmfStartsThePhoneProgramAndTypesTheNumber()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "030 123-4"
                 Assert.Equal("", Output(Sub() Says("No", Sub() f.MenuItem10.PerformClick())))
                 Assert.Contains("0301234 ", Told)
                 Assert.Equal("030 123-4", f.TextBox1.Text)
                 Assert.Contains("cprog started", Output(Sub() Says("Yes", Sub() f.MenuItem10.PerformClick())))
                 ' The stand-in has no window, so the keys reach the window in front, whose field is selected.
                 Assert.Equal("0301234", f.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExternalDtmfSoundsOneToneASign()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "+4 (9)#*RsX"
                 Assert.Equal("", Output(Sub() Says("No", Sub() f.MenuItem11.PerformClick())))
                 Dim tones = Output(Sub() Says("Yes", Sub() f.MenuItem11.PerformClick()))
                 Assert.Equal("0 0 4 9 10 11 12 13", tones.Replace("DTMFDial ", "").Trim().Replace(vbLf, " "))
             End Sub)
    End Sub
End Class
