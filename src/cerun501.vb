''' <summary>
''' Holds the state and helpers that the program's forms share: the program name, version, shareware
''' flag, language, program folder and the stored settings. lesen loads seven settings from the
''' current user's registry key named after app, and speichern writes the same seven back, so app
''' has to be set before either runs. Programminfo and ShareReg pick their text from Sprache, so
''' readsprache has to run before them. The other helpers start processes, type keys into the window
''' in front, set the wait cursor and move a form in front of or behind other windows.
''' </summary>
Module cerun501
    ''' <summary>
    ''' app names the registry key under Software and is the title of the shareware box; ver is
    ''' shown with it in both boxes.
    ''' </summary>
    Public app, exe, ver As String
    Public Share As Boolean
    ' 0 is German, 1 is English.
    Public Sprache As Integer
    ' The program's own folder, ending in its separator.
    Public Pfad As String
    ' The settings that lesen reads and speichern writes.
    Public ani, snd, zur, bes As Boolean
    ''' <summary>
    ''' txx, last and kli are kept as strings; when nothing is stored, lesen gives txx "10" and the
    ''' other two an empty string.
    ''' </summary>
    Public txx, last, kli As String
    Public frei, ok, vga As Boolean
    Public nn, sx As Integer
    Public oldscreen As Microsoft.WindowsCE.Forms.ScreenOrientation

    Public Sub readsprache()
        ' Any culture whose two-letter language code is "de", such as de-DE or de-CH, gets German;
        ' every other language falls back to English.
        If System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de" Then
            Sprache = 0
        Else
            Sprache = 1
        End If
    End Sub

    Public Function apath() As String
        ' GetDirectoryName drops the file name from the assembly's full path, and the separator is
        ' added back so a file name can be appended directly.
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & System.IO.Path.DirectorySeparatorChar
    End Function

    Public Sub mouse(ByVal n)
        ' n is untyped, so the comparison is late-bound; only 11 shows the wait cursor, and any
        ' other value restores the default one.
        If n = 11 Then
            Cursor.Current = Cursors.WaitCursor
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Public Sub Programminfo()
        If Sprache = 0 Then
            MsgBox(app & vbCrLf & "Version " & ver, MsgBoxStyle.Information, "Programminfo")
        Else
            MsgBox(app & vbCrLf & "Version " & ver, MsgBoxStyle.Information, "Program info")
        End If
    End Sub

    Public Sub ShareReg()
        ' With Share off, nothing is shown.
        If Not Share Then Exit Sub
        If Sprache = 0 Then
            MsgBox("Dies ist die Shareware-Version von " & app & " " & ver & ".", MsgBoxStyle.Information, app)
        Else
            MsgBox("This is the shareware version of " & app & " " & ver & ".", MsgBoxStyle.Information, app)
        End If
    End Sub

    Public Sub Shellx(ByVal datei, ByVal args)
        ' Process.Start returns once the process is launched; it does not wait for the program to
        ' end.
        System.Diagnostics.Process.Start(datei, args)
    End Sub

    Public Sub SendKeysEx(ByVal text)
        ' Lets the window that has come to the front take over before it is typed into.
        Application.DoEvents()
        SendKeys.SendWait(text)
    End Sub

    Public Sub vorne(ByVal frm As Form)
        frm.TopMost = True
    End Sub

    Public Sub hinten(ByVal frm As Form)
        frm.TopMost = False
    End Sub

    ' The text after the last dot: "mp3" for "\windows\rings\OldPhone01.mp3".
    Public Function datei3(ByVal datei) As String
        ' With no dot in the name, InStrRev gives 0 and Mid starts at 1, so "readme" comes back
        ' whole.
        Return Mid(datei, InStrRev(datei, ".") + 1)
    End Function

    ' Switches the speakerphone on with the phone's speakerphone key (VK_TSPEAKERPHONE_TOGGLE, F16).
    Public Sub freisprechen()
        SendKeysEx("{F16}")
    End Sub

    Public Sub lesen()
        ' CreateSubKey opens the key or creates an empty one, so on a first start every GetValue
        ' falls back to its default: ani and snd on, zur and bes off.
        Dim key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & app)
        ani = key.GetValue("ani", True)
        snd = key.GetValue("snd", True)
        zur = key.GetValue("zur", False)
        bes = key.GetValue("bes", False)
        txx = key.GetValue("txx", "10")
        last = key.GetValue("last", "")
        kli = key.GetValue("kli", "")
        key.Close()
    End Sub

    Public Sub speichern()
        ' The same seven names that lesen reads are written, so the next lesen returns exactly
        ' what was saved here.
        Dim key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & app)
        key.SetValue("ani", ani)
        key.SetValue("snd", snd)
        key.SetValue("zur", zur)
        key.SetValue("bes", bes)
        key.SetValue("txx", txx)
        key.SetValue("last", last)
        key.SetValue("kli", kli)
        key.Close()
    End Sub
End Module
