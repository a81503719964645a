Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Starts the program and acts on its windows as a user would.
Module Helpers
    Public Const Box = "MessageBoxForm"
    ' The message and title of the last message box answered.
    Public Told As String
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ui As Threading.Thread

    ' Runs test on the one thread that all windows live on, as the program's own thread.
    Sub OnUi(ByVal test As Action)
        If ui Is Nothing Then
            ui = New Threading.Thread(Sub()
                                          For Each a In work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub) With {.IsBackground = True}
            ui.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        work.Add(Sub()
                     Try
                         test()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each frm In Application.OpenForms.Cast(Of Form)().ToList()
                             frm.Close()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' A first start (no settings stored) unless keep is set, in the given language, with the message
    ' box at the start answered.
    Function Start(Optional ByVal language As String = "en", Optional ByVal keep As Boolean = False, Optional ByVal width As Integer = 0) As OldPhone.Form1
        If Not keep Then Registry.CurrentUser.DeleteSubKeyTree("Software\Old Phone", False)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        Dim f As New OldPhone.Form1
        If width > 0 Then f.Width = width
        Answer(Of Form)(Sub(b) Click(b, "OK"), Sub() f.Show(), Box)
        ' The window manager puts the new window in front, where typed keys reach it.
        f.Activate()
        Dim until = Now.AddSeconds(5)
        While Form.ActiveForm IsNot f AndAlso Now < until
            Wait(50)
        End While
        Return f
    End Function

    ' Runs act; while it runs, the first window of type T (or of the named type) that opens is handed to handle.
    Sub Answer(Of T As Form)(ByVal handle As Action(Of T), ByVal act As Action, Optional ByVal type As String = Nothing)
        Dim done = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each frm In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not done AndAlso frm.GetType().Name = If(type, GetType(T).Name) AndAlso frm.Visible Then
                                           done = True
                                           handle(DirectCast(frm, T))
                                       End If
                                   Next
                               End Sub
        timer.Start()
        act()
        timer.Dispose()
    End Sub

    ' Keeps the message and title of a message box, then clicks its button with the given text.
    Sub Click(ByVal frm As Form, ByVal button As String)
        Told = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm) & " | " & frm.Text
        frm.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Sub

    ' What a message box says while act runs, answered with the given button.
    Function Says(ByVal button As String, ByVal act As Action) As String
        Told = ""
        Answer(Of Form)(Sub(b) Click(b, button), act, Box)
        Return Told
    End Function

    ' A mouse click on the dial at a point of the picture box.
    Sub Dial(ByVal f As OldPhone.Form1, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ' The frames that the picture box shows while act runs; a repaint of the frame just shown, which
    ' the window system may ask for at any time, is counted once.
    Function Frames(ByVal f As OldPhone.Form1, ByVal act As Action) As String
        Dim shown As New List(Of Integer)
        Dim paint As PaintEventHandler = Sub()
                                             Dim frame = Array.IndexOf(f.img, f.PictureBox1.Image)
                                             If shown.Count = 0 OrElse shown.Last() <> frame Then shown.Add(frame)
                                         End Sub
        AddHandler f.PictureBox1.Paint, paint
        act()
        RemoveHandler f.PictureBox1.Paint, paint
        Return String.Join(" ", shown)
    End Function

    Sub Wait(ByVal ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    ' What the program and the device's stand-ins write to standard output while act runs.
    Function Output(ByVal act As Action) As String
        Dim file = IO.Path.GetTempFileName()
        Dim saved = dup(1)
        Using s = IO.File.OpenWrite(file)
            dup2(s.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
        End Using
        Try
            act()
            Console.Out.Flush()
        Finally
            dup2(saved, 1)
        End Try
        Return IO.File.ReadAllText(file)
    End Function
End Module
