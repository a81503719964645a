''' <summary>
''' A settings dialog that copies shared values into its check boxes and text box when it opens, and
''' copies them back and calls speichern when it closes, but only if ok is True then. MenuItem2 sets
''' ok True before closing and MenuItem1 sets it False, so only the first saves.
''' </summary>
Public Class Form2

    Private Sub Form2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' With On Error Resume Next, any failing assignment or save is skipped silently and the
        ' form still closes.
        On Error Resume Next
        If ok Then
            ani = CheckBox1.Checked
            snd = CheckBox2.Checked
            zur = CheckBox3.Checked
            bes = CheckBox4.Checked
            txx = TextBox1.Text
            speichern()
        End If

    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ok = True
        CheckBox1.Checked = ani
        CheckBox2.Checked = snd
        CheckBox3.Checked = zur
        CheckBox4.Checked = bes
        TextBox1.Text = txx
        initsprache()
    End Sub
    Public Sub initsprache()
        ' A Sprache of 0 keeps the designer captions; any other value switches them to English.
        If Sprache = 0 Then Return
        Me.Text = "Settings"
        CheckBox1.Text = "Animation (Rotate)"
        CheckBox4.Text = "Confirmation before call"
        CheckBox3.Text = "After call switch back:"
        Label1.Text = "after:"
        Label2.Text = "sec."
        MenuItem1.Text = "Cancel"
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Clearing ok makes the Closing handler discard all edits.
        ok = False
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ok = True
        Me.Close()
    End Sub

End Class
