' Lets the user choose one of six OldPhone MP3 ringtones, preview it, and store its path in the
' current user's RingTone0 registry value "Sound". On load, the captions are set, the current
' ringtone is read into Label2, the combo box is filled, and the files are copied into the folder
' held in dir. Later clicks put dir in front of the chosen name. The ringtone read while kli is
' still empty is kept there, so Button3 can write it back. One shared WindowsMediaPlayer plays the
' compressed formats and is closed when the form closes.
Imports WMPLib
Public Class Form3
    Public w As WindowsMediaPlayer = New WindowsMediaPlayerClass()   'Mediaplayer Objekt erzeugen
    Public dir As String
    Private Sub Form3_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Errors are ignored so that a failing close or collect cannot stop the form from closing.
        On Error Resume Next
        w.close()
        GC.Collect()
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initsprache()
        Call regread()
        Call combo()
        ' dateien runs last but still sets dir before any button click, and Button2 and Button4
        ' depend on that value.
        Call dateien()
    End Sub

    Public Sub dateien()
        ' With Resume Next, a failed copy skips only that file, and the loop goes on to the next
        ' number.
        On Error Resume Next

        ' Rings Verzeichnis vorhanden?
        dir = "\windows\rings\"
        ' Falls back to \windows\ when the rings folder is missing, so dir always ends with a
        ' backslash.
        If System.IO.Directory.Exists(dir) = False Then
            dir = "\windows\"
        End If

        If System.IO.Directory.Exists(dir) = True Then
            ' Only the first file is checked, so if oldphone01.mp3 is there, none of the six is
            ' copied. For i = 3, Pfad & "oldphone03.mp3" is copied to dir & "oldphone03.mp3".
            If System.IO.File.Exists(dir + "oldphone01.mp3") = False Then
                Dim quelle, ziel, i
                For i = 1 To 6
                    quelle = Pfad & "oldphone0" & i & ".mp3"
                    ziel = dir & "oldphone0" & i & ".mp3"
                    System.IO.File.Copy(quelle, ziel) 'datei nach path kopieren
                Next
            End If
        End If
    End Sub

    Public Sub initsprache()
        ' When Sprache is 0, the designer captions stay; any other value switches them to English.
        If Sprache = 0 Then
            Exit Sub
        End If
        Me.Text = "Ringtones"
        Label1.Text = "Standard Ringtone:"
        Label3.Text = "New Ringtone:"
        Button2.Text = "Accept"
        Button3.Text = "Restore Standard Ringtone"
    End Sub

    Public Sub combo()
        Dim ListitemName, i
        For i = 1 To 6
            ' These items differ from the copied file names only in letter case, which Windows
            ' paths ignore.
            ListitemName = "OldPhone0" & i & ".mp3"
            ComboBox1.Items.Add(ListitemName)
        Next
    End Sub

    Public Sub regread()
        On Error Resume Next

        Dim objRegistry As Microsoft.Win32.RegistryKey
        Dim objtone
        objRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("ControlPanel\Sounds\RingTone0", False)
        ' The default "" is used when the key exists but has no Sound value.
        objtone = objRegistry.GetValue("Sound", "")
        objRegistry.Close()
        Label2.Text = objtone

        ' kli is filled only while it is empty, so later calls from Button2 do not overwrite the
        ' saved original.
        If kli = "" Then
            kli = Label2.Text
            speichern()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim datei
        datei = Label2.Text

        ' Label2 may hold a full path or a bare name. For "ring.wav", it tries ring.wav, then
        ' Windows\ring.wav, then Windows\Rings\ring.wav, and the last one is not checked.
        If System.IO.File.Exists(datei) = False Then
            datei = "Windows\" + Label2.Text
            If System.IO.File.Exists(datei) = False Then
                datei = "Windows\Rings\" + Label2.Text
            End If
        End If

        playsound(datei)
    End Sub

    Public Sub playsound(ByVal datei)
        Dim extension As String, klang As Sound
        extension = datei3(datei)
        ' Other extensions play nothing.
        If extension = "wav" Then
            klang = New Sound
            klang.Play(datei)
        ElseIf extension = "wma" Or extension = "wmv" Or extension = "mp3" Then
            w.URL = datei
            w.controls.play()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        Dim key As Microsoft.Win32.RegistryKey
        Dim reg As String
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("ControlPanel\Sounds\RingTone0", True)
        ' Because dir ends in a backslash, this gives for example "\windows\rings\OldPhone02.mp3".
        reg = dir & ComboBox1.Text
        key.SetValue("Sound", reg)
        key.Close()
        ' Reading the key again refreshes Label2 with the value just written.
        regread()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim datei
        ' This is the same path Button2 would store, so the preview matches what gets accepted.
        datei = dir + ComboBox1.Text
        playsound(datei)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim box, titel

        If Sprache = 0 Then
            box = "Die Sounddateien/Klingeltöne stammen von der Seite www.freesound.org und unterliegen der freien Lizenz: "
            box = box & "'Creative Commons Sampling Plus 1.0 License'. Sie können die Bedingungen nachlesen unter: "
            box = box & "http://creativecommons.org/licenses/sampling+/1.0/deed.de "
            box = box & "Es wurden hier Sounddateien von den Autoren: 'soundauthor1, soundauthor2, soundauthor3, Max Mustermann, soundauthor4, soundauthor5, soundauthor6' verwendet. "
            box = box & "Die WAV-Dateien wurden gekürzt und in 22 KHz, 16 Bit und in MP3 (128 kbit/s) umgewandelt. "
            titel = "Hilfe..."
        Else
            box = "The Sound files/ringtones com from www.freesound.org and are subject to the free licence: "
            box = box & "'Creative Commons Sampling Plus 1.0 License'. You can refer the conditions under: "
            box = box & "http://creativecommons.org/licenses/sampling+/1.0/deed.de "
            box = box & "The used Sound files are from following Authors: 'soundauthor1, soundauthor2, soundauthor3, Max Mustermann, soundauthor4, soundauthor5, soundauthor6' ."
            box = box & "The WAV-files are shortened and converted to 22 KHz, 16 Bit and to MP3 (128 kbit/s). "
            titel = "Help..."
        End If
        MsgBox(box, MsgBoxStyle.Information, titel)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim key As Microsoft.Win32.RegistryKey

        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("ControlPanel\Sounds\RingTone0", True)

        ' Writes back the ringtone that regread captured the first time it ran.
        key.SetValue("Sound", kli)
        key.Close()
        regread()
    End Sub
End Class
