Imports Microsoft.Win32
Imports Microsoft.WindowsCE.Forms

Public Class JobTests
    <Fact>
    Public Sub StartOpensThePhoneInEnglishLockedAndUpright()
        OnUi(Sub()
                 ' The screen is turned sideways before the start, so the check below shows that
                 ' starting turns it back to Angle0.
                 SystemSettings.ScreenOrientation = ScreenOrientation.Angle90
                 Dim f = Start()
                 ' Told holds the message and title of the box that Start answered; the English
                 ' text has "shareware" in lowercase and the German one has "Shareware".
                 Assert.Contains("shareware", Told)
                 ' The dial rests on frame 1 of img, the frame that every turn in the tests below
                 ' ends on.
                 Assert.Same(f.img(1), f.PictureBox1.Image)
                 Assert.Equal("Exit", f.MenuItem1.Text)
                 Assert.Equal("Menu", f.MenuItem2.Text)
                 Assert.False(f.MenuItem7.Enabled)
                 Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
                 f.Close()
                 ' Without keep, Start deletes the settings key again, so the German run is also a
                 ' first start.
                 f = Start("de")
                 Assert.Contains("Shareware", Told)
                 Assert.Equal("Beenden", f.MenuItem1.Text)
                 Assert.Equal("Menü", f.MenuItem2.Text)
                 Assert.False(f.MenuItem7.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClickingTheDialAddsDigitsAndTurnsIt()
        OnUi(Sub()
                 Dim f = Start()
                 ' One click turns the dial up through frames 2 to 4 and back to frame 1; repaints
                 ' of the same frame are counted once.
                 Assert.Equal("1 2 3 4 3 2 1", Frames(f, Sub() Dial(f, 195, 121)))
                 ' A click at this point paints no frame, so the dial doesn't turn for it.
                 Assert.Equal("", Frames(f, Sub() Dial(f, 154, 138)))
                 Dial(f, 139, 152)
                 Dial(f, 5, 5)
                 Assert.EndsWith("22 21 20 1", Frames(f, Sub() Dial(f, 118, 193)))
                 ' The 8 overlaps the call area at its lower left; the digit wins and no call starts.
                 Assert.Equal("", Output(Sub() Dial(f, 50, 165)))
                 ' The field keeps the signs in the order they were clicked, including the
                 ' non-digit signs # and *.
                 Assert.Equal("1#*08", f.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TypedDigitsLandInTheFieldAndTurnTheDial()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Focus()
                 ' Each typed digit gives its own run, from frame 1 and back to 1: for "42" the
                 ' first run climbs to frame 10 and the second only to frame 6.
                 Assert.Equal("1 2 3 4 5 6 7 8 9 10 9 8 1 2 3 4 5 6 5 4 1", Frames(f, Sub() SendKeys.SendWait("42")))
                 Assert.Equal("42", f.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub BackTakesTheLastSignOffAndClearEmptiesTheField()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "123"
                 ' Button1 removes one sign from the end, so "123" becomes "12".
                 f.Button1.PerformClick()
                 Assert.Equal("12", f.TextBox1.Text)
                 f.MenuItem3.PerformClick()
                 Assert.Equal("", f.TextBox1.Text)
                 ' Back on an empty field leaves it empty.
                 f.Button1.PerformClick()
                 Assert.Equal("", f.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CallAsksThePhoneAndComesBackAfterTheSetSeconds()
        OnUi(Sub()
                 Dim f = Start()
                 ' bes, zur and txx are set directly, without the settings form, just for this
                 ' call.
                 OldPhone.cerun501.bes = True
                 OldPhone.cerun501.zur = True
                 OldPhone.cerun501.txx = "1"
                 f.TextBox1.Text = "0301234"
                 f.TopMost = True
                 ' With bes on, Talk is asked to show its prompt; the hands-free call below, on a
                 ' first start where bes is off, passes False.
                 Assert.Contains("Phone.Talk 0301234 prompt True", Output(Sub() Dial(f, 25, 208)))
                 Assert.False(f.TopMost)
                 Assert.True(f.Timer2.Enabled)
                 ' txx is a count of seconds: "1" becomes a 1000 ms interval.
                 Assert.Equal(1000, f.Timer2.Interval)
                 Wait(1500)
                 ' After 1.5 s the one-second timer has fired and switched itself off.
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
                 ' Exactly one key reaches the form during the call, the one sent to switch the
                 ' speaker on.
                 Assert.Single(keys)
             End Sub)
    End Sub

    <Fact>
    Public Sub InternalDtmfStartsThePhoneProgramAndTypesTheNumber()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "030 123-4"
                 ' Answering No starts nothing, so no output is written.
                 Assert.Equal("", Output(Sub() Says("No", Sub() f.MenuItem10.PerformClick())))
                 ' The question shows the number with its spaces and dash removed, as "0301234".
                 Assert.Contains("0301234 ", Told)
                 Assert.Equal("030 123-4", f.TextBox1.Text)
                 ' Answering Yes starts the phone program, and the cleaned number is then typed.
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
                 ' Answering No sounds no tone.
                 Assert.Equal("", Output(Sub() Says("No", Sub() f.MenuItem11.PerformClick())))
                 Dim tones = Output(Sub() Says("Yes", Sub() f.MenuItem11.PerformClick()))
                 ' The Replace calls drop the DTMFDial prefix and join the output lines with
                 ' spaces, one number per tone, in the order of the signs.
                 Assert.Equal("0 0 4 9 10 11 12 13", tones.Replace("DTMFDial ", "").Trim().Replace(vbLf, " "))
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreShownKeptByOkOrClosingAndDroppedByCancel()
        OnUi(Sub()
                 Dim f = Start()
                 Dim shown = ""
                 Answer(Of OldPhone.Form2)(Sub(s)
                                               shown = String.Join(" ", s.CheckBox1.Checked, s.CheckBox2.Checked, s.CheckBox3.Checked, s.CheckBox4.Checked, s.TextBox1.Text)
                                               s.CheckBox3.Checked = True
                                               s.TextBox1.Text = "5"
                                               s.MenuItem2.PerformClick()
                                           End Sub, Sub() f.MenuItem4.PerformClick())
                 ' The form shows the defaults from lesen, in the order ani, snd, zur, bes, txx.
                 Assert.Equal("True True False False 10", shown)
                 Answer(Of OldPhone.Form2)(Sub(s)
                                               s.CheckBox4.Checked = True
                                               ' Closing the form without a menu choice still keeps
                                               ' the change, so bes is on after the restart.
                                               s.Close()
                                           End Sub, Sub() f.MenuItem4.PerformClick())
                 Answer(Of OldPhone.Form2)(Sub(s)
                                               s.CheckBox3.Checked = False
                                               ' MenuItem1 drops this change, so zur keeps the True
                                               ' that was set by OK.
                                               s.MenuItem1.PerformClick()
                                           End Sub, Sub() f.MenuItem4.PerformClick())
                 f.Close()
                 ' With keep the registry key survives, so the restart reads back what the
                 ' settings form stored.
                 Start(keep:=True)
                 Assert.True(OldPhone.cerun501.zur)
                 Assert.True(OldPhone.cerun501.bes)
                 Assert.Equal("5", OldPhone.cerun501.txx)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnimationSwitchedOnInSettingsLoadsTheMissingFrames()
        OnUi(Sub()
                 Start().Close()
                 ' ani is stored as off before the restart, so the form starts without the
                 ' animation frames.
                 OldPhone.cerun501.ani = False
                 OldPhone.cerun501.speichern()
                 Dim f = Start(keep:=True)
                 ' With the animation off, frames from 2 upwards are never loaded.
                 Assert.Null(f.img(2))
                 Answer(Of OldPhone.Form2)(Sub(s)
                                               s.CheckBox1.Checked = True
                                               s.MenuItem2.PerformClick()
                                           End Sub, Sub() f.MenuItem4.PerformClick())
                 ' Switching the animation on in the settings loads the missing frames, and the
                 ' dial turns as on a first start.
                 Assert.Equal("1 2 3 4 3 2 1", Frames(f, Sub() Dial(f, 195, 121)))
             End Sub)
    End Sub

    <Fact>
    Public Sub RingtonesShowsCopiesPlaysAcceptsAndRestores()
        OnUi(Sub()
                 Start()
                 IO.Directory.CreateDirectory("/windows/rings")
                 ' The old copies are removed first, so the count below shows the six files that
                 ' the form itself copies.
                 For Each old In IO.Directory.GetFiles("/windows/rings", "oldphone0*.mp3")
                     IO.File.Delete(old)
                 Next
                 IO.File.Copy(OldPhone.cerun501.Pfad & "ratter.wav", "/windows/rings/classic.wav", True)
                 ' This makes classic.wav the current ring tone that the form reads.
                 Registry.CurrentUser.CreateSubKey("ControlPanel\Sounds\RingTone0").SetValue("Sound", "\windows\rings\classic.wav")
                 Dim r As New OldPhone.Form3
                 r.Show()
                 Assert.Equal("\windows\rings\classic.wav", r.Label2.Text)
                 Assert.Equal(6, IO.Directory.GetFiles("/windows/rings", "oldphone0*.mp3").Length)
                 Assert.Equal(6, r.ComboBox1.Items.Count)
                 r.Button1.PerformClick()
                 r.ComboBox1.SelectedIndex = 2
                 ' SelectedIndex 2 is the third entry, OldPhone03.mp3, since the copies are
                 ' numbered from 01.
                 Assert.Contains("plays \windows\rings\OldPhone03.mp3", Output(Sub() r.Button4.PerformClick()))
                 ' Button2 makes the chosen tone the current one, which the label then shows.
                 r.Button2.PerformClick()
                 Assert.Equal("\windows\rings\OldPhone03.mp3", r.Label2.Text)
                 ' Button3 puts the ring tone from before back into the registry.
                 r.Button3.PerformClick()
                 Assert.Equal("\windows\rings\classic.wav", Registry.CurrentUser.OpenSubKey("ControlPanel\Sounds\RingTone0").GetValue("Sound"))
                 ' The info box names the Creative Commons license of the ring tones.
                 Assert.Contains("Creative Commons", Says("OK", Sub() r.MenuItem1.PerformClick()))
                 r.MenuItem2.PerformClick()
                 Assert.False(r.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsFourExplainingButtonsForThirtySeconds()
        OnUi(Sub()
                 Dim f = Start()
                 f.MenuItem12.PerformClick()
                 Assert.True(f.Button2.Visible And f.Button3.Visible And f.Button4.Visible And f.Button5.Visible)
                 Assert.Equal("Enter the number... | Help...", Says("OK", Sub() f.Button2.PerformClick()))
                 Assert.StartsWith("Dial plate", Says("OK", Sub() f.Button5.PerformClick()))
                 Assert.StartsWith("Call |", Says("OK", Sub() f.Button3.PerformClick()))
                 Assert.StartsWith("Call and Speaker", Says("OK", Sub() f.Button4.PerformClick()))
                 ' The help buttons stay for 30000 ms, that is 30 seconds.
                 Assert.Equal(30000, f.Timer3.Interval)
                 ' The interval is shortened so the test doesn't wait 30 seconds for the buttons
                 ' to hide.
                 f.Timer3.Interval = 100
                 Wait(300)
                 Assert.False(f.Button2.Visible Or f.Button3.Visible Or f.Button4.Visible Or f.Button5.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub InfoShowsNameAndVersion()
        OnUi(Sub()
                 Dim f = Start()
                 ' The info box joins app and "Version " & ver, so both the name and the version
                 ' appear in it.
                 Dim text = Says("OK", Sub() f.MenuItem6.PerformClick())
                 Assert.Contains("Old Phone", text)
                 Assert.Contains("1.2", text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitKeepsTheNumberForTheNextStart()
        OnUi(Sub()
                 Dim f = Start()
                 f.TextBox1.Text = "0301234"
                 ' Exit closes and disposes the form after the number has been stored.
                 f.MenuItem1.PerformClick()
                 Assert.True(f.IsDisposed)
                 ' The number survives into a start that keeps the stored settings.
                 Assert.Equal("0301234", Start(keep:=True).TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheScreenIsTurnedBackToPortrait()
        OnUi(Sub()
                 Start()
                 ' The screen is turned after the start, so this checks that the program keeps
                 ' watching the orientation and not only sets it once.
                 SystemSettings.ScreenOrientation = ScreenOrientation.Angle270
                 Wait(1500)
                 Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
             End Sub)
    End Sub

    <Fact>
    Public Sub AVgaScreenDoublesTheDial()
        OnUi(Sub()
                 Dim f = Start(width:=480)
                 ' On a 480-pixel-wide screen the point (390, 242), double the (195, 121) that
                 ' gives "1" on the normal screen, gives "1" again.
                 Dial(f, 390, 242)
                 Assert.Equal("1", f.TextBox1.Text)
             End Sub)
    End Sub
End Class
