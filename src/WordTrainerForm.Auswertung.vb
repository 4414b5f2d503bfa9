' Scores typed answers for a word-and-picture trainer whose words and pictures sit in thirty
' numbered slots, and keeps a results list for each learner. On Enter, keypressed logs the answer
' and calls AnzeigeA, which compares the text with the slot at ItemIndex and passes control to
' Applaus or Fehlermeldung. Both of these advance ItemIndex, update the shared counters and call
' Ergebnis once ItemIndex passes AnzahlItems. Ergebnis resets ItemIndex to 1, refills the pictures
' and Vorrat fields from the Inhalt fields, blanks the words, posts the score and may raise the
' level. The save and print handlers write ListBox1 to a text file named after Me.Name, and the
' open and print handlers read it back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class WordTrainerForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Only the slot whose number equals ItemIndex is compared, as an exact string match with the
	''' typed text. A match goes to Applaus, which clears txtWort, so the final test finds the box
	''' empty and no error follows. A non-empty text that matched nothing goes to Fehlermeldung, and
	''' so does any text when ItemIndex is outside 1 to 30. An empty text scores nothing unless the
	''' current slot is empty too.
	''' </summary>
	Public Sub AnzeigeA()
		' Example: with ItemIndex 3, only the third test can match, and only if the text equals
		' Gegenstand3.
		If ItemIndex = 1 And txtWort.Text = Gegenstand1 Then
			Applaus()
		End If
		If ItemIndex = 2 And txtWort.Text = Gegenstand2 Then
			Applaus()
		End If
		If ItemIndex = 3 And txtWort.Text = Gegenstand3 Then
			Applaus()
		End If
		If ItemIndex = 4 And txtWort.Text = Gegenstand4 Then
			Applaus()
		End If
		If ItemIndex = 5 And txtWort.Text = Gegenstand5 Then
			Applaus()
		End If
		If ItemIndex = 6 And txtWort.Text = Gegenstand6 Then
			Applaus()
		End If
		If ItemIndex = 7 And txtWort.Text = Gegenstand7 Then
			Applaus()
		End If
		If ItemIndex = 8 And txtWort.Text = Gegenstand8 Then
			Applaus()
		End If
		If ItemIndex = 9 And txtWort.Text = Gegenstand9 Then
			Applaus()
		End If
		If ItemIndex = 10 And txtWort.Text = Gegenstand10 Then
			Applaus()
		End If
		If ItemIndex = 11 And txtWort.Text = Gegenstand11 Then
			Applaus()
		End If
		If ItemIndex = 12 And txtWort.Text = Gegenstand12 Then
			Applaus()
		End If
		If ItemIndex = 13 And txtWort.Text = Gegenstand13 Then
			Applaus()
		End If
		If ItemIndex = 14 And txtWort.Text = Gegenstand14 Then
			Applaus()
		End If
		If ItemIndex = 15 And txtWort.Text = Gegenstand15 Then
			Applaus()
		End If
		If ItemIndex = 16 And txtWort.Text = Gegenstand16 Then
			Applaus()
		End If
		If ItemIndex = 17 And txtWort.Text = Gegenstand17 Then
			Applaus()
		End If
		If ItemIndex = 18 And txtWort.Text = Gegenstand18 Then
			Applaus()
		End If
		If ItemIndex = 19 And txtWort.Text = Gegenstand19 Then
			Applaus()
		End If
		If ItemIndex = 20 And txtWort.Text = Gegenstand20 Then
			Applaus()
		End If
		If ItemIndex = 21 And txtWort.Text = Gegenstand21 Then
			Applaus()
		End If
		If ItemIndex = 22 And txtWort.Text = Gegenstand22 Then
			Applaus()
		End If
		If ItemIndex = 23 And txtWort.Text = Gegenstand23 Then
			Applaus()
		End If
		If ItemIndex = 24 And txtWort.Text = Gegenstand24 Then
			Applaus()
		End If
		If ItemIndex = 25 And txtWort.Text = Gegenstand25 Then
			Applaus()
		End If
		If ItemIndex = 26 And txtWort.Text = Gegenstand26 Then
			Applaus()
		End If
		If ItemIndex = 27 And txtWort.Text = Gegenstand27 Then
			Applaus()
		End If
		If ItemIndex = 28 And txtWort.Text = Gegenstand28 Then
			Applaus()
		End If
		If ItemIndex = 29 And txtWort.Text = Gegenstand29 Then
			Applaus()
		End If
		If ItemIndex = 30 And txtWort.Text = Gegenstand30 Then
			Applaus()
		End If
		
		If txtWort.Text <> "" Then
			Fehlermeldung()
		End If
	End Sub
	
	''' <summary>
	''' Records a correct answer. Both counters rise, ItemIndex moves on so the next slot is asked,
	''' and Fehlerzahl starts again at 0. The feedback appears in green-yellow on cmdButton1, which
	''' takes focus while the answer box is hidden.
	''' </summary>
	Public Sub Applaus()
		Prüf = True
		Richtigzahl = Richtigzahl + 1
		Antwortzahl = Antwortzahl + 1
		ItemIndex = ItemIndex + 1
		cmdButton1.ForeColor = Color.GreenYellow
		cmdButton1.Show()
		cmdButton1.Text = txtWort.Text & " " & "ist richtig."
		Randomize()
		' Rnd returns a value in [0,1), so the result is 1, 2 or 3. For example, Rnd 0.7 gives
		' Int(3.1) = 3 and plays the third praise sound.
		iZufallswert = Int((3 * Rnd()) + 1)
		txtWort.Hide()
		Fehlerzahl = 0
		' Clearing the box fires txtWort_TextChanged and so CheckEingabe. It also makes the final
		' test in AnzeigeA skip Fehlermeldung.
		txtWort.Text = ""
		If iZufallswert = 1 Then
			' Flag 1 starts the sound asynchronously, so this method goes on without waiting for
			' the sound to end.
			Call sndPlaySound(Laufwerk & "LANLEREX\Org\Lob1.wav", 1)
		End If
		If iZufallswert = 2 Then
			Call sndPlaySound(Laufwerk & "LANLEREX\Org\Lob2.wav", 1)
		End If
		If iZufallswert = 3 Then
			Call sndPlaySound(Laufwerk & "LANLEREX\Org\Lob3.wav", 1)
		End If
		' With AnzahlItems 10, the tenth answer leaves ItemIndex at 11 and ends the round.
		' Ergebnis then replaces the praise text on the button with the score.
		If ItemIndex = AnzahlItems + 1 Then
			Ergebnis()
		End If
		cmdButton1.Focus()
	End Sub
	
	''' <summary>
	''' Records a wrong answer. Antwortzahl and ItemIndex rise but Richtigzahl does not, so the
	''' round moves past this word. The button turns red and shows Gegenstand, "nicht" and the typed
	''' word.
	''' </summary>
	Public Sub Fehlermeldung()
		Prüf = True
		Fehlerzahl = 0
		cmdButton1.ForeColor = Color.Red
		cmdButton1.Show()
		ItemIndex = ItemIndex + 1
		Antwortzahl = Antwortzahl + 1
		' The typed text is read here, before the box is cleared a few steps below.
		cmdButton1.Text = Gegenstand & " " & "nicht" & " " & txtWort.Text
		cmdButton1.AccessibleName = Gegenstand & " " & "nicht" & " " & txtWort.Text
		txtWort.Hide()
		txtWort.Text = ""
		Randomize()
		iZufallswert = Int((3 * Rnd()) + 1)
		If iZufallswert = 1 Then
			' Flag 0 plays the error sound synchronously, so the round-end check below runs only
			' after the sound has finished.
			Call sndPlaySound(Laufwerk & "LANLEREX\Org\Fehler1.wav", 0)
		End If
		If iZufallswert = 2 Then
			Call sndPlaySound(Laufwerk & "LANLEREX\Org\Fehler2.wav", 0)
		End If
		If iZufallswert = 3 Then
			Call sndPlaySound(Laufwerk & "LANLEREX\Org\Fehler3.wav", 0)
		End If
		If ItemIndex = AnzahlItems + 1 Then
			Ergebnis()
		End If
		' The button's text still names the typed word, or shows the score once Ergebnis has ended
		' the round.
		cmdButton1.AccessibleName = cmdButton1.Text
		cmdButton1.Focus()
	End Sub
	
	''' <summary>
	''' Fills the slots from the Weiter fields. Slots 1 to Weiter are first blanked, then filled
	''' from Weiter1 onward and WeiterBild1 onward, while slots above Weiter keep their values. A
	''' Weiter of 0 runs neither loop, and numbers above 30 match no Case.
	''' </summary>
	Public Sub Wiederholung()
		' The shared ItemIndex serves as the loop counter, which is why it is set back to 1 once
		' both loops end.
		For ItemIndex = 1 To Weiter
			Select Case ItemIndex
				Case 1
					Gegenstand1 = ""
					Bild1 = ""
				Case 2
					Gegenstand2 = ""
					Bild2 = ""
				Case 3
					Gegenstand3 = ""
					Bild3 = ""
				Case 4
					Gegenstand4 = ""
					Bild4 = ""
				Case 5
					Gegenstand5 = ""
					Bild5 = ""
				Case 6
					Gegenstand6 = ""
					Bild6 = ""
				Case 7
					Gegenstand7 = ""
					Bild7 = ""
				Case 8
					Gegenstand8 = ""
					Bild8 = ""
				Case 9
					Gegenstand9 = ""
					Bild9 = ""
				Case 10
					Gegenstand10 = ""
					Bild10 = ""
				Case 11
					Gegenstand11 = ""
					Bild11 = ""
				Case 12
					Gegenstand12 = ""
					Bild12 = ""
				Case 13
					Gegenstand13 = ""
					Bild13 = ""
				Case 14
					Gegenstand14 = ""
					Bild14 = ""
				Case 15
					Gegenstand15 = ""
					Bild15 = ""
				Case 16
					Gegenstand16 = ""
					Bild16 = ""
				Case 17
					Gegenstand17 = ""
					Bild17 = ""
				Case 18
					Gegenstand18 = ""
					Bild18 = ""
				Case 19
					Gegenstand19 = ""
					Bild19 = ""
				Case 20
					Gegenstand20 = ""
					Bild20 = ""
				Case 21
					Gegenstand21 = ""
					Bild21 = ""
				Case 22
					Gegenstand22 = ""
					Bild22 = ""
				Case 23
					Gegenstand23 = ""
					Bild23 = ""
				Case 24
					Gegenstand24 = ""
					Bild24 = ""
				Case 25
					Gegenstand25 = ""
					Bild25 = ""
				Case 26
					Gegenstand26 = ""
					Bild26 = ""
				Case 27
					Gegenstand27 = ""
					Bild27 = ""
				Case 28
					Gegenstand28 = ""
					Bild28 = ""
				Case 29
					Gegenstand29 = ""
					Bild29 = ""
				Case 30
					Gegenstand30 = ""
					Bild30 = ""
			End Select
		Next ItemIndex
		For ItemIndex = 1 To Weiter
			Select Case ItemIndex
				Case 1
					Gegenstand1 = Weiter1
					Bild1 = WeiterBild1
				Case 2
					Gegenstand2 = Weiter2
					Bild2 = WeiterBild2
				Case 3
					Gegenstand3 = Weiter3
					Bild3 = WeiterBild3
				Case 4
					Gegenstand4 = Weiter4
					Bild4 = WeiterBild4
				Case 5
					Gegenstand5 = Weiter5
					Bild5 = WeiterBild5
				Case 6
					Gegenstand6 = Weiter6
					Bild6 = WeiterBild6
				Case 7
					Gegenstand7 = Weiter7
					Bild7 = WeiterBild7
				Case 8
					Gegenstand8 = Weiter8
					Bild8 = WeiterBild8
				Case 9
					Gegenstand9 = Weiter9
					Bild9 = WeiterBild9
				Case 10
					Gegenstand10 = Weiter10
					Bild10 = WeiterBild10
				Case 11
					Gegenstand11 = Weiter11
					Bild11 = WeiterBild11
				Case 12
					Gegenstand12 = Weiter12
					Bild12 = WeiterBild12
				Case 13
					Gegenstand13 = Weiter13
					Bild13 = WeiterBild13
				Case 14
					Gegenstand14 = Weiter14
					Bild14 = WeiterBild14
				Case 15
					Gegenstand15 = Weiter15
					Bild15 = WeiterBild15
				Case 16
					Gegenstand16 = Weiter16
					Bild16 = WeiterBild16
				Case 17
					Gegenstand17 = Weiter17
					Bild17 = WeiterBild17
				Case 18
					Gegenstand18 = Weiter18
					Bild18 = WeiterBild18
				Case 19
					Gegenstand19 = Weiter19
					Bild19 = WeiterBild19
				Case 20
					Gegenstand20 = Weiter20
					Bild20 = WeiterBild20
				Case 21
					Gegenstand21 = Weiter21
					Bild21 = WeiterBild21
				Case 22
					Gegenstand22 = Weiter22
					Bild22 = WeiterBild22
				Case 23
					Gegenstand23 = Weiter23
					Bild23 = WeiterBild23
				Case 24
					Gegenstand24 = Weiter24
					Bild24 = WeiterBild24
				Case 25
					Gegenstand25 = Weiter25
					Bild25 = WeiterBild25
				Case 26
					Gegenstand26 = Weiter26
					Bild26 = WeiterBild26
				Case 27
					Gegenstand27 = Weiter27
					Bild27 = WeiterBild27
				Case 28
					Gegenstand28 = Weiter28
					Bild28 = WeiterBild28
				Case 29
					Gegenstand29 = Weiter29
					Bild29 = WeiterBild29
				Case 30
					Gegenstand30 = Weiter30
					Bild30 = WeiterBild30
			End Select
		Next ItemIndex
		' Weiter returns to 0, so a repeated call without new Weiter values changes no slot.
		Weiter = 0
		ItemIndex = 1
		txtWort.Focus()
		Wort_Bild_Zuordnung()
	End Sub
	
	''' <summary>
	''' Ends a round. Pass counts finished rounds, the button's accessible name becomes Start, and
	''' ItemIndex goes back to 1 for the next round. Words are blanked, while pictures and Vorrat
	''' fields are copied from the Inhalt fields. Richtigzahl and Antwortzahl are not reset here, so
	''' the score is a running total.
	''' </summary>
	Public Sub Ergebnis()
		CheckErgebnis = True
		cmdButton1.Show()
		cmdButton1.AccessibleName = "Start"
		Pass = Pass + 1
		ItemIndex = 1
		Vorrat1 = Inhalt1
		Vorrat2 = Inhalt2
		Vorrat3 = Inhalt3
		Vorrat4 = Inhalt4
		Vorrat5 = Inhalt5
		Vorrat6 = Inhalt6
		Vorrat7 = Inhalt7
		Vorrat8 = Inhalt8
		Vorrat9 = Inhalt9
		Vorrat10 = Inhalt10
		Vorrat11 = Inhalt11
		Vorrat12 = Inhalt12
		Vorrat13 = Inhalt13
		Vorrat14 = Inhalt14
		Vorrat15 = Inhalt15
		Vorrat16 = Inhalt16
		Vorrat17 = Inhalt17
		Vorrat18 = Inhalt18
		Vorrat19 = Inhalt19
		Vorrat20 = Inhalt20
		Vorrat21 = Inhalt21
		Vorrat22 = Inhalt22
		Vorrat23 = Inhalt23
		Vorrat24 = Inhalt24
		Vorrat25 = Inhalt25
		Vorrat26 = Inhalt26
		Vorrat27 = Inhalt27
		Vorrat28 = Inhalt28
		Vorrat29 = Inhalt29
		Vorrat30 = Inhalt30
		
		Gegenstand1 = ""
		Gegenstand2 = ""
		Gegenstand3 = ""
		Gegenstand4 = ""
		Gegenstand5 = ""
		Gegenstand6 = ""
		Gegenstand7 = ""
		Gegenstand8 = ""
		Gegenstand9 = ""
		Gegenstand10 = ""
		Gegenstand11 = ""
		Gegenstand12 = ""
		Gegenstand13 = ""
		Gegenstand14 = ""
		Gegenstand15 = ""
		Gegenstand16 = ""
		Gegenstand17 = ""
		Gegenstand18 = ""
		Gegenstand19 = ""
		Gegenstand20 = ""
		Gegenstand21 = ""
		Gegenstand22 = ""
		Gegenstand23 = ""
		Gegenstand24 = ""
		Gegenstand25 = ""
		Gegenstand26 = ""
		Gegenstand27 = ""
		Gegenstand28 = ""
		Gegenstand29 = ""
		Gegenstand30 = ""
		
		Bild1 = InhaltBild1
		Bild2 = InhaltBild2
		Bild3 = InhaltBild3
		Bild4 = InhaltBild4
		Bild5 = InhaltBild5
		Bild6 = InhaltBild6
		Bild7 = InhaltBild7
		Bild8 = InhaltBild8
		Bild9 = InhaltBild9
		Bild10 = InhaltBild10
		Bild11 = InhaltBild11
		Bild12 = InhaltBild12
		Bild13 = InhaltBild13
		Bild14 = InhaltBild14
		Bild15 = InhaltBild15
		Bild16 = InhaltBild16
		Bild17 = InhaltBild17
		Bild18 = InhaltBild18
		Bild19 = InhaltBild19
		Bild20 = InhaltBild20
		Bild21 = InhaltBild21
		Bild22 = InhaltBild22
		Bild23 = InhaltBild23
		Bild24 = InhaltBild24
		Bild25 = InhaltBild25
		Bild26 = InhaltBild26
		Bild27 = InhaltBild27
		Bild28 = InhaltBild28
		Bild29 = InhaltBild29
		Bild30 = InhaltBild30
		
		' Str puts a leading space before positive numbers, so 7 right out of 10 reads " 7 von  10
		' richtig!". The same text also goes to the accessible name and the list.
		cmdButton1.Text = Str(Richtigzahl) & " " & "von" & " " & Str(Antwortzahl) & " " & "richtig!"
		cmdButton1.AccessibleName = Str(Richtigzahl) & " " & "von" & " " & Str(Antwortzahl) & " " & "richtig!"
		' The pending answer line gets Gegenstand added and is logged, followed by the score and
		' the current time.
		txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand
		ListBox1.Items.Add(txtErgebnis.Text)
		txtErgebnis.Text = ""
		ListBox1.Items.Add(Str(Richtigzahl) & " " & "von" & " " & Str(Antwortzahl) & " " & "richtig!")
		ListBox1.Items.Add(TimeString)
		
		' The level rises only after more than 16 rounds and while Pass / Richtigzahl is under 2.
		' For example, Pass 17 with Richtigzahl 9 gives 1.89 and steps up, but with 8 it gives
		' 2.125 and does not. The test repeats each round, so leicht can reach schwer in two
		' rounds, and schwer stays.
		If Pass > 16 AndAlso Pass / Richtigzahl < 2 Then
			If leicht = True Then
				leicht = False
				mittel = True
				' The new level name is inserted at position 1 near the top of the list and is
				' also appended with the time.
				ListBox1.Items.Insert(1, "mittel")
				ListBox1.Items.Add("mittel" & " " & TimeString)
			ElseIf mittel = True Then
				mittel = False
				schwer = True
				ListBox1.Items.Insert(1, "schwer")
				ListBox1.Items.Add("schwer" & " " & TimeString)
			End If
		End If
		
		cmdButton1.Focus()
	End Sub
	
	''' <summary>
	''' Makes leicht the only active level and logs it: the name at position 1, then any pending
	''' txtErgebnis line, then the name with the time. The name is also shown on the button.
	''' </summary>
	Sub mnuleicht_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
            Prüfeingabe = True
            leicht = True
            mittel = False
            schwer = False
            ListBox1.Items.Insert(1, "leicht")
            ListBox1.Items.Add(txtErgebnis.Text)
            txtErgebnis.Text = ""
            ListBox1.Items.Add("leicht" & " " & TimeString)
            cmdButton1.Text = "leicht"
            Checklevel = True
            cmdButton1.Show()
            cmdButton1.Focus()
	End Sub
	
	''' <summary>
	''' Works like the leicht handler, with mittel as the only active level.
	''' </summary>
	Sub mnumittel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
            Prüfeingabe = True
            mittel = True
            leicht = False
            schwer = False
            ListBox1.Items.Insert(1, "mittel")
            ListBox1.Items.Add(txtErgebnis.Text)
            txtErgebnis.Text = ""
            ListBox1.Items.Add("mittel" & " " & TimeString)
            cmdButton1.Text = "mittel"
            Checklevel = True
            cmdButton1.Show()
            cmdButton1.Focus()
	End Sub
	
	''' <summary>
	''' Works like the leicht handler, with schwer as the only active level.
	''' </summary>
	Sub mnuSchwer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
            Prüfeingabe = True
            schwer = True
            leicht = False
            mittel = False
            ListBox1.Items.Insert(1, "schwer")
            ListBox1.Items.Add(txtErgebnis.Text)
            txtErgebnis.Text = ""
            ListBox1.Items.Add("schwer" & " " & TimeString)
            cmdButton1.Text = "schwer"
            Checklevel = True
            cmdButton1.Show()
            cmdButton1.Focus()
	End Sub
	
	Sub txtErgebnis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtErgebnis.TextChanged
            ' Every change hides the box, so txtErgebnis stays out of sight while it holds the
            ' line being logged.
            txtErgebnis.Visible = False
	End Sub
	
	''' <summary>
	''' Writes ListBox1 to the learner's file, whose name comes from Me.Name as set in keypressed. A
	''' blank line is added first to separate this session's entries.
	''' </summary>
	Sub mnuErgebnisSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
            ListBox1.Items.Add("")
            ' A first save finds no learner's file and has nothing to keep. Otherwise its old lines
            ' are appended after the current entries, so the rewrite below keeps earlier results.
            ' After a save or Öffnen the list holds them already, and they are not read again.
            If Not CheckSchreibErgebnis AndAlso IO.File.Exists(Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt") Then
                FileOpen(1, Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt", OpenMode.Input)
                While Not EOF(1)
                    Zeile = LineInput(1)
                    ' WriteLine stores each line inside double quotes. Cutting the last character
                    ' and then the first one removes the quotes again.
                    Zeile = VB.Left(Zeile, Len(Zeile) - 1)
                    Zeile = VB.Right(Zeile, Len(Zeile) - 1)
                    ListBox1.Items.Add(Zeile)
                End While
                FileClose(1)
            End If
            ' OpenMode.Output recreates the file, so everything that should be kept must already
            ' be in the list at this point.
            FileOpen(1, Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt", OpenMode.Output)
            ' LineIndex counts the lines, so the word being asked (ItemIndex) stays. Reading
            ' through SelectedIndex leaves the last entry selected.
            For LineIndex = 0 To ListBox1.Items.Count - 1
                ListBox1.SelectedIndex = LineIndex
                Zeile = ListBox1.SelectedItem
                WriteLine(1, Zeile)
            Next LineIndex
            FileClose(1)
            CheckSchreibErgebnis = True
	End Sub
	
	''' <summary>
	''' This replaces the whole list with the learner's saved file, so a later save does not
	''' read it again.
	''' </summary>
	Public Sub mnuErgebnisÖffnen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuErgebnisÖffnen.Click
            ' A learner who has never saved has no file, and the list stays as it is.
            If Not IO.File.Exists(Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt") Then Exit Sub
            ListBox1.Items.Clear()
            FileOpen(1, Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt", OpenMode.Input)
            While Not EOF(1)
                Zeile = LineInput(1)
                ' The same quote stripping is used as in the save handler.
                Zeile = VB.Left(Zeile, Len(Zeile) - 1)
                Zeile = VB.Right(Zeile, Len(Zeile) - 1)
                ListBox1.Items.Add(Zeile)
            End While
            FileClose(1)
            CheckSchreibErgebnis = True
	End Sub
	
	Sub mnuErgebnisEinblenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
            ' The result list and the word picture take turns on the form: showing one hides the
            ' other.
            picWort.Hide()
            ListBox1.Visible = True
            ListBox1.Show()
	End Sub
	
	Sub mnuErgebnisAusblenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
            ' This reverses the display handler, bringing the word picture back.
            ListBox1.Visible = False
            ListBox1.Hide()
            picWort.Show()
	End Sub
	
	''' <summary>
	''' The page handler prints from the file and not from the list, so the file is brought up to
	''' date first. Before that, the pending txtErgebnis line is added to the list.
	''' </summary>
	Sub mnuDruckErgebnis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
            ListBox1.Items.Add(txtErgebnis.Text)
            ' Until the list holds the learner's saved results, Speichern adds them and writes the
            ' file; after that the list alone is written.
            If Not CheckSchreibErgebnis Then
                mnuErgebnisSpeichern_Click(sender, e)
            Else
                FileOpen(1, Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt", OpenMode.Output)
                For LineIndex = 0 To ListBox1.Items.Count - 1
                    ListBox1.SelectedIndex = LineIndex
                    Zeile = ListBox1.SelectedItem
                    WriteLine(1, Zeile)
                Next LineIndex
                FileClose(1)
            End If
            ' Print raises PrintPage, which draws the file just written.
            PrintDocument1.Print()
	End Sub
	
	Sub mnuSchrift_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSchrift.Click
            ' The dialog's font is applied to both the button and the answer box once the dialog
            ' closes.
            FontDialog1.ShowDialog()
            cmdButton1.Font = FontDialog1.Font
            txtWort.Font = FontDialog1.Font
	End Sub
	
	Sub mnuHintergrund_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHintergrund.Click
            ' The chosen colour becomes the background of the form, the button and the answer box
            ' alike.
            ColorDialog1.ShowDialog()
            Me.BackColor = ColorDialog1.Color
            cmdButton1.BackColor = ColorDialog1.Color
            txtWort.BackColor = ColorDialog1.Color
	End Sub
	
	Sub mnuImpressum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpressum.Click
            MsgBox("Dieses Programm wurde von Syrarex Selnerix im Jahr 2005 erstellt." & " " & "Falls Sie Fragen oder Anmerkungen haben, können Sie eine E-Mail an Syrarex-Selnerix@gmx.de schicken.")
	End Sub
	
	Sub mnuExitItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExitItem.Click
		Application.Exit()
	End Sub
	
	Sub txtWort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWort.TextChanged
            ' Every text change runs CheckEingabe, including the clearing done by Applaus,
            ' Fehlermeldung and keypressed.
            CheckEingabe()
	End Sub
	
	Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
            ' Each file line is drawn at x 100, 20 pixels below the one before. Since LineIndex
            ' starts at 1, the first line sits at y 70 (1 * 20 + 50), the second at y 90.
            FileOpen(1, Laufwerk + "LANLEREX\Org\" + Me.Name + ".txt", OpenMode.Input)
            LineIndex = 1
            Dim Schrift As New Font("Arial", 12, System.Drawing.FontStyle.Regular)
            While Not EOF(1)
                Zeile = LineInput(1)
                Zeile = VB.Left(Zeile, Len(Zeile) - 1)
                Zeile = VB.Right(Zeile, Len(Zeile) - 1)
                e.Graphics.DrawString(Zeile, Schrift, Brushes.Black, 100, LineIndex * 20 + 50)

                LineIndex = LineIndex + 1
            End While
            FileClose(1)
            Schrift.Dispose()
	End Sub
	
	''' <summary>
	''' Acts only on the Enter key. While Checkname is set, the typed text becomes Me.Name, which
	''' names the results file, and the round is set to start at slot 1 before PrüfName runs.
	''' Otherwise the answer is scored.
	''' </summary>
	Sub keypressed(ByVal o As Object, ByVal e As KeyPressEventArgs)
		If e.KeyChar = ControlChars.Cr Then
			If Checkname = True Then
                            Me.Name = txtWort.Text
                            txtWort.Text = ""
                            ItemIndex = 1
                            cmdButton1.Hide()
                            txtErgebnis.Text = ""
                            PrüfName()
			Else
                            ' The answer is logged before scoring, because Applaus or
                            ' Fehlermeldung clears txtWort.
                            txtErgebnis.Text = txtWort.Text & " " & Gegenstand
                            ListBox1.Items.Add(txtErgebnis.Text)
                            AnzeigeA()
			End If
		End If
	End Sub
	
	Sub mnuSchriftFarbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSchriftFarbe.Click
            ColorDialog1.ShowDialog()
            ' This colour holds until the next answer, when Applaus or Fehlermeldung sets the
            ' button text to green-yellow or red.
            cmdButton1.ForeColor = ColorDialog1.Color
            txtWort.ForeColor = ColorDialog1.Color
	End Sub
	
	''' <summary>
	''' Takes the menu item's text as CurrentSelection, shows it on the button and sets
	''' CheckErgebnis before SucheInhalte runs.
	''' </summary>
	Sub mnuAuswahl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectionItem1.Click
		CurrentSelection = SelectionItem1.Text
		CheckErgebnis = True
		cmdButton1.Text = CurrentSelection
		cmdButton1.Focus()
		Call SucheInhalte()
	End Sub
	
	''' <summary>
	''' Same as the first selection handler, but for SelectionItem2.
	''' </summary>
	Sub mnuAuswahl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectionItem2.Click
		CurrentSelection = SelectionItem2.Text
		CheckErgebnis = True
		cmdButton1.Text = CurrentSelection
		cmdButton1.Focus()
		Call SucheInhalte()
	End Sub
	
	''' <summary>
	''' Same as the first selection handler, but for SelectionItem3.
	''' </summary>
	Sub mnuAuswahl3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectionItem3.Click
		CurrentSelection = SelectionItem3.Text
		CheckErgebnis = True
		cmdButton1.Text = CurrentSelection
		cmdButton1.Focus()
		Call SucheInhalte()
	End Sub
	
	''' <summary>
	''' Same as the first selection handler, but for SelectionItem4.
	''' </summary>
	Sub mnuAuswahl4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectionItem4.Click
		CurrentSelection = SelectionItem4.Text
		CheckErgebnis = True
		cmdButton1.Text = CurrentSelection
		cmdButton1.Focus()
		Call SucheInhalte()
	End Sub
End Class
