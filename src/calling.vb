''' <summary>
''' Asks for a Yes/No confirmation, in German or English depending on cerun501.Sprache, and then
''' dials a number as DTMF tones in one of two ways. The internal path strips separators, runs
''' Shellx with cprog.exe and passes the digits to SendKeysEx two seconds later. The speaker path
''' sends each character to DTMFDial as a code, pausing 200 ms after each tone.
''' </summary>
Module calling
  Public Declare Function DTMFDial Lib "kaisoft" (ByVal nummer As Integer) As Integer
  Public Sub dtmf_intern(ByVal nr)
      ' Any runtime error in the lines below is ignored and execution continues with the next
      ' line.
      On Error Resume Next
      nr = Replace(nr, " ", "")
      nr = Replace(nr, "+", "")
      nr = Replace(nr, "-", "")
      nr = Replace(nr, "/", "")
      nr = Replace(nr, "*", "")
      ' For example, "+49 (30) 123-45" becomes "49(30)12345", because parentheses are kept here.
      nr = Replace(nr, "#", "")
      Dim x
      If cerun501.Sprache = 0 Then
         x = MsgBox("Möchten Sie diese Nummer: " & nr & " als DTMF Ton intern wählen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "DTMF Wahl...")
      End If
      If cerun501.Sprache = 1 Then
         x = MsgBox("Would you like dial internal this number: " & nr & " as DTMF Tone?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "DTMF Call...")
      End If
      ' If Sprache is neither 0 nor 1, no box appears, so the number is dialled unasked.
      If x = MsgBoxResult.No Then
         Exit Sub
      Else
         Shellx("cprog.exe", "")
         System.Threading.Thread.Sleep(2000)
         SendKeysEx(nr)
      End If
  End Sub
  Public Sub dtmf_extern(ByVal nr)
      Dim delay
      Dim x
      If cerun501.Sprache = 0 Then
         x = MsgBox("Möchten Sie diese Nummer: " & nr & " als DTMF Ton über Lautsprecher wählen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "DTMF Wahl...")
      End If
      If cerun501.Sprache = 1 Then
         x = MsgBox("Would you like dial this number: " & nr & " as DTMF Tone via speaker?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "DTMF Call...")
      End If
      ' If no box was shown, x stays empty and is not No, so dialling proceeds.
      If x = MsgBoxResult.No Then
         Exit Sub
      Else
         nr = Replace(nr, "(", "")
         nr = Replace(nr, ")", "")
         ' For example, "+49 30" becomes "0049 30"; the space matches no case below and is
         ' skipped.
         nr = Replace(nr, "+", "00")
         delay = 200
         Dim zaehler, zeichen
         For zaehler = 1 To Len(nr)
            zeichen = LCase(Mid(nr, zaehler, 1))
            Select Case zeichen
               ' The one-character string is converted to Integer, so "7" sends code 7.
               Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9" : DTMFDial(zeichen) : System.Threading.Thread.Sleep(delay)
               Case "#" : DTMFDial(10) : System.Threading.Thread.Sleep(delay)
               Case "*" : DTMFDial(11) : System.Threading.Thread.Sleep(delay)
               Case "r" : DTMFDial(12) : System.Threading.Thread.Sleep(delay)
               Case "s" : DTMFDial(13) : System.Threading.Thread.Sleep(delay)
               ' A comma or p pauses two seconds without sending a tone.
               Case ",", "p" : System.Threading.Thread.Sleep(2000)
            End Select
         Next zaehler
      End If

  End Sub
End Module
