' Rotary-dial phone screen for Windows Mobile. At startup it sets the language, sizes the dial for
' the screen, reads settings and loads up to 22 dial frames. Taps on the dial image are matched
' against fixed hotspots to add digits, "#" or "*" to TextBox1, or to place a call. Digits also
' play a dial animation by stepping through the frames. Shared variables such as vga, Pfad, ani,
' snd, frei and zur carry state between these routines.
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Public Class Form1
Inherits System.Windows.Forms.Form


''' <summary>
''' Holds indexes 0 to 22, but loadpic fills only 1 to 22; frame 1 is the resting dial.
''' </summary>
Public img(22) As Image
Public gx1 As Graphics
''' <summary>
''' Order matters: display sets vga before any tap is handled, lesen runs before loadpic reads ani,
''' and TextBox1 is restored only after loadpic has cleared it.
''' </summary>
Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
app = "Old Phone"
exe = "oldphone.exe"
ver = "1.2"
Share = True
initsprache()
display()
lesen()
loadpic()
TextBox1.Text = last
ShareReg()
End Sub
Sub initsprache()
readsprache()
If Share Then MenuItem7.Enabled = False
' A Sprache of 0 keeps the designer captions; any other value switches the menus to English.
If Sprache = 0 Then Exit Sub
MenuItem1.Text = "Exit"
MenuItem2.Text = "Menu"
MenuItem3.Text = "Clear Number"
MenuItem4.Text = "Settings..."
MenuItem7.Text = "Ringtones..."
MenuItem9.Text = "Call as DTMF tone"
MenuItem10.Text = "internal"
MenuItem11.Text = "external (SPK)"
MenuItem12.Text = "Help"
End Sub

Sub display()
On Error Resume Next
' Forces portrait and stores it in oldscreen, which Timer1 uses to turn the screen back.
Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = Microsoft.WindowsCE.Forms.ScreenOrientation.Angle0
 oldscreen = Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation

PictureBox1.Width = Me.Width
' The picture is square, using the form width for both sides, and sits at the bottom of the form;
' forms 480 or more wide count as VGA.
PictureBox1.Height = Me.Width
PictureBox1.Top = Me.Height - PictureBox1.Height
PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
vga = Me.Width >= 480
TextBox1.ScrollToCaret()

End Sub
Sub loadpic()
On Error Resume Next
Dim var$
Dim scx
Dim x
Pfad = apath()
mouse(11)
 ' Works as a progress bar: after frame x loads, x bars are shown. With ani off, only frame 1
 ' loads before the loop exits.
 scx = "||||||||||||||||||||||"
For x = 1 To 22
 var$ = Pfad & "phone" & x & ".dll"
 ' Because of On Error Resume Next, a missing file leaves that entry as Nothing.
 img(x) = New Bitmap(var$)
If x = 1 Then
PictureBox1.Image = img(1) 
Me.Show()
Me.Refresh
If ani = False Then Exit For
End If
 TextBox1.Text = Mid(scx, 1, x)

 TextBox1.Refresh
Next
TextBox1.Text = ""
mouse(0)
End Sub
Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
Dim x
Dim xnr
Dim nummer
' Hit half-widths are 20 for digits, 5 for "#" and "*", and 50 for the two call buttons. Index 14
' is never used.
Dim xx = 20
Dim bn = 5
Dim bn2 = 50
 xnr = -1
Dim anz = 14
Dim n_x(anz)
Dim n_y(anz)

' Centres are for a 240-wide dial and are doubled on VGA. For example, digit 1 is at (195,121), so
' a tap at (200,130) falls within 20 and gives xnr = 1; on VGA the centre is (390,242).
n_x(0) = 118
n_y(0) = 193
n_x(1) = 195
n_y(1) = 121
n_x(2) = 187
n_y(2) = 82
n_x(3) = 160
n_y(3) = 53
n_x(4) = 123
n_y(4) = 44
n_x(5) = 85
n_y(5) = 52
n_x(6) = 57
n_y(6) = 79
n_x(7) = 46
n_y(7) = 118
n_x(8) = 55
n_y(8) = 155
n_x(9) = 80
n_y(9) = 182
n_x(10) = 154
n_y(10) = 138
n_x(11) = 139
n_y(11) = 152
n_x(12) = 25
n_y(12) = 208
n_x(13) = 214
n_y(13) = 211

If vga = True Then
For x = 0 To anz
n_x(x) = n_x(x) * 2
n_y(x) = n_y(x) * 2
Next
End If
For x = 0 To 9
If _
(e.X > n_x(x) - xx) And _
(e.X < n_x(x) + xx) And _
(e.Y > n_y(x) - xx) And _
(e.Y < n_y(x) + xx) Then
xnr = x
Exit For
End If
Next
' "#" and "*" are matched only if no digit matched, and the call areas only if neither did.
For x = 10 To 11
If _
(e.X > n_x(x) - bn) And _
(e.X < n_x(x) + bn) And _
(e.Y > n_y(x) - bn) And _
(e.Y < n_y(x) + bn) And xnr = -1 Then
xnr = x
Exit For
End If
Next
For x = 12 To anz - 1
If _
(e.X > n_x(x) - bn2) And _
(e.X < n_x(x) + bn2) And _
(e.Y > n_y(x) - bn2) And _
(e.Y < n_y(x) + bn2) And xnr = -1 Then
xnr = x
Exit For
End If
Next
' Both symbols reset xnr to -1, so they are added to the text without running the dial animation.
nummer = xnr.ToString
If xnr = 10 Then
nummer = "#"
xnr = -1
End If
If xnr = 11 Then
nummer = "*"
xnr = -1
End If

' Index 12 calls without the speaker and 13 with it; both return before any text is added.
If xnr = 12 Then
frei = False
anrufen()
Exit Sub
End If
If xnr = 13 Then
frei = True
anrufen()
Exit Sub
End If

' A miss leaves nummer as "-1", which this test keeps out of the number.
If xnr >= 0 Or nummer = "#" Or nummer = "*" Then
TextBox1.Text = TextBox1.Text & nummer
End If

If xnr = -1 Then Exit Sub

drehscheibe(xnr)

End Sub
''' <summary>
''' Sends the form back, then dials TextBox1 with bes. If zur is set, Timer2 brings the form forward
''' after txx seconds.
''' </summary>
Sub anrufen()
hinten(Me)
Dim ph As New Microsoft.WindowsMobile.Telephony.Phone
ph.Talk(TextBox1.Text, bes)


If frei = True Then
freisprechen()
End If
If zur = True Then
Timer2.Interval = CInt(txx) * 1000
Timer2.Enabled = True
End If

End Sub
''' <summary>
''' Draws frame 4 over the current picture, with white as the transparent colour key.
''' </summary>
Sub drehscheibe2(ByVal n)
On Error Resume Next
Dim x
Dim ii = 2 + (n * 2)
If n = 0 Then ii = 22

Dim clsSound As New Sound

Dim imgAttr As New System.Drawing.Imaging.ImageAttributes
imgAttr.SetColorKey(Color.FromArgb(255, 255, 255), Color.FromArgb(255, 255, 255))

Dim bmp = PictureBox1.Image

gx1 = Graphics.FromImage(bmp)
For x = 4 To 4
gx1.DrawImage(img(x), _
New Rectangle(0, 0, img(x).Width, img(x).Height), _
0, 0, _
img(x).Width, img(x).Height, _
GraphicsUnit.Pixel, _
imgAttr)
PictureBox1.Refresh()
Next

End Sub
Sub drehscheibe(ByVal n)
On Error Resume Next
Dim x
' For example, n = 3 gives ii = 8: frames 1 to 8 play, there is a 300 ms pause, then 8, 7 and 6
' play before the dial returns to frame 1. Digit 0 uses the full 22 frames.
Dim ii = 2 + (n * 2)
If n = 0 Then ii = 22
Dim clsSound As New Sound
If snd = True Then clsSound.Play(Pfad & "ratter.wav")
If ani = False Then Exit Sub
For x = 1 To ii
PictureBox1.Image = img(x)
PictureBox1.Refresh
Next
Thread.Sleep(300)
For x = ii To ii - 2 Step -1
PictureBox1.Image = img(x)
PictureBox1.Refresh
Next
PictureBox1.Image = img(1)
PictureBox1.Refresh
If snd = True Then clsSound.stopx()
End Sub

Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
On Error Resume Next
' Drops the last character. On empty text Mid raises an error, which is ignored, so the text stays
' empty.
TextBox1.Text = Mid(TextBox1.Text, 1, Len(TextBox1.Text) - 1)


End Sub

Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
TextBox1.Text = ""

End Sub

Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
' Saves the current number so the next start can restore it into TextBox1.
last = TextBox1.Text
speichern()
Me.Close()

End Sub

Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
Programminfo()
End Sub

Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
On Error Resume Next
' Counts nn from 0 to txx and restores the saved orientation if the screen has been rotated.
nn = nn + 1
If nn > CInt(txx) Then nn = 0
If Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation <> oldscreen Then
Microsoft.WindowsCE.Forms.SystemSettings.ScreenOrientation = oldscreen
End If
End Sub

Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
Dim xnr = -1
' Hardware number keys only play the dial animation; they do not add digits to the number.
If e.KeyCode = Keys.D0 Then xnr = 0
If e.KeyCode = Keys.D1 Then xnr = 1
If e.KeyCode = Keys.D2 Then xnr = 2
If e.KeyCode = Keys.D3 Then xnr = 3
If e.KeyCode = Keys.D4 Then xnr = 4
If e.KeyCode = Keys.D5 Then xnr = 5
If e.KeyCode = Keys.D6 Then xnr = 6
If e.KeyCode = Keys.D7 Then xnr = 7
If e.KeyCode = Keys.D8 Then xnr = 8
If e.KeyCode = Keys.D9 Then xnr = 9
If xnr >= 0 Then
drehscheibe(xnr)
End If


End Sub

Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
On Error Resume Next
Dim frm2 As New Form2
frm2.ShowDialog()
' After settings close, reloads the frames if animation is now on and frame 2 has no usable width.
If ani = True And img(2).Width <= 0 Then
Call loadpic()
End If

End Sub

Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
' Fires once, then sends the form back after a brief bring-to-front.
Timer2.Enabled = False
vorne(Me)
hinten(Me)
Me.Focus()

End Sub

Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
Me.Refresh
Call movebutton(Button2, 20, 20)
Call movebutton(Button3, 100, 50)
Call movebutton(Button4, 25, 200)


End Sub
Sub movebutton(ByVal button As System.Windows.Forms.Button, ByVal zx As Integer, ByVal zy As Integer)
On Error Resume Next
button.Visible = True


Dim px
Dim py
Dim x
Dim y
Dim sy

py = button.Location.Y - sy
px = button.Location.X - sx

' Moves the button left by 10 pixels per step until it reaches zx, with y computed from a circle
' of radius py.
For x = button.Location.X To zx Step -10
y = Math.Sqrt(py ^ 2 - x ^ 2)

TextBox1.Text = x & " " & y
button.Left = x
button.Top = y

Me.Refresh


Next
End Sub

Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
dtmf_intern(TextBox1.Text)

End Sub

Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
dtmf_extern(TextBox1.Text)

End Sub

Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
Dim frmr As New Form3
frmr.ShowDialog
End Sub

Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
' Help shows four overlay buttons, and Timer3 hides them all on its first tick. Each button opens
' msgx with its own index.
Button2.Visible = True
Button3.Visible = True
Button4.Visible = True
Button5.Visible = True
Timer3.Enabled = True
End Sub

Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
Timer3.Enabled = False
Button2.Visible = False
Button3.Visible = False
Button4.Visible = False
Button5.Visible = False


End Sub

Sub msgx(ByVal index)
Dim msg
Dim title
' Sprache 0 shows German text and any other value English. An index outside 1 to 4 leaves msg
' empty.
If Sprache = 0 Then
If index = 1 Then msg = "Eingabe der Nummer..."
If index = 2 Then msg = "Wählscheibe zum Wählen der Nummern."
If index = 3 Then msg = "Anrufen"
If index = 4 Then msg = "Anrufen und Freisprechen"
title = "Hilfe..."
Else
If index = 1 Then msg = "Enter the number..."
If index = 2 Then msg = "Dial plate for dialing numbers."
If index = 3 Then msg = "Call"
If index = 4 Then msg = "Call and Speaker On (Hands free)"
title = "Help..."
End If

MsgBox(msg, MsgBoxStyle.MsgBoxHelp, title)

End Sub
Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
msgx(1)

End Sub

Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
msgx(2)

End Sub

Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
msgx(3)

End Sub

Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
msgx(4)

End Sub


End Class
