' Partial form class for a vocabulary trainer that draws a random item, checks the learner's
' typing against it letter by letter, and loads the learner's saved level. Zufallsverteilung1
' fills Gegenstand and GegenstandBild from one of thirty numbered Inhalt slots and clears that
' slot's Vorrat so it is not drawn again. CheckEingabe compares each prefix of txtWort with
' Gegenstand, counts misses against a limit set by the difficulty flags, and calls AnzeigeA once
' the input reaches Wortlänge. The Enter key also calls AnzeigeA. PrüfName first sets leicht,
' mittel and schwer from the saved file or a default, then calls SucheInhalte, so the difficulty
' is known before the checks begin.
Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposes the designer's components container only on an explicit dispose (disposing True),
    ''' not during finalization. The base form then releases its own handles in both cases.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
#Region " Worte "
    Sub Zufallsverteilung1() 'Begriff ziehen
        ' Randomize with no argument reseeds from the system timer on every call, so the sequence
        ' differs from run to run.
        Randomize()
        ' Rnd returns a value in [0, 1), so the result lies in 1..AnzahlItems. For example, with
        ' AnzahlItems = 30 and Rnd = 0.5 the value is Int(15) + 1 = 16, and with Rnd = 0.999 it is
        ' Int(29.97) + 1 = 30. A value above 30 matches no slot below, leaving Gegenstand and
        ' Check unchanged.
        iZufallswert = Int(AnzahlItems * Rnd()) + 1
        ' The Gegenstand = "" test makes the draw a no-op while an item is still pending, so a
        ' caller must clear Gegenstand before drawing again. If it is not empty, Check keeps
        ' whatever value it had before.
        If iZufallswert = 1 And Gegenstand = "" Then
            If Vorrat1 = "" Then
                ' An empty Vorrat marks a slot that was already drawn. Check = False tells the
                ' caller that this draw produced nothing.
                Check = False
            End If
            If Vorrat1 <> "" Then
                ' Clearing Vorrat1 takes the slot out of later draws, so each item is shown at
                ' most once.
                Gegenstand = Inhalt1 : GegenstandBild = InhaltBild1 : Vorrat1 = "" : Check = True
            End If

        End If
        ' Slots 2 to 30 repeat the slot 1 pattern with their own Vorrat, Inhalt and InhaltBild
        ' fields. Slots 3, 13 and 23 set GegenstandBild before Gegenstand, but the result is the
        ' same.
        If iZufallswert = 2 And Gegenstand = "" Then
            If Vorrat2 = "" Then
                Check = False
            End If
            If Vorrat2 <> "" Then
                Gegenstand = Inhalt2 : GegenstandBild = InhaltBild2 : Vorrat2 = "" : Check = True
            End If
        End If
        If iZufallswert = 3 And Gegenstand = "" Then
            If Vorrat3 = "" Then
                Check = False
            End If
            If Vorrat3 <> "" Then
                GegenstandBild = InhaltBild3 : Gegenstand = Inhalt3 : Vorrat3 = "" : Check = True
            End If
        End If
        If iZufallswert = 4 And Gegenstand = "" Then
            If Vorrat4 = "" Then
                Check = False
            End If
            If Vorrat4 <> "" Then
                Gegenstand = Inhalt4 : GegenstandBild = InhaltBild4 : Vorrat4 = "" : Check = True
            End If
        End If
        If iZufallswert = 5 And Gegenstand = "" Then
            If Vorrat5 = "" Then
                Check = False
            End If
            If Vorrat5 <> "" Then
                Gegenstand = Inhalt5 : GegenstandBild = InhaltBild5 : Vorrat5 = "" : Check = True
            End If
        End If
        If iZufallswert = 6 And Gegenstand = "" Then
            If Vorrat6 = "" Then
                Check = False
            End If
            If Vorrat6 <> "" Then
                Gegenstand = Inhalt6 : GegenstandBild = InhaltBild6 : Vorrat6 = "" : Check = True
            End If
        End If
        If iZufallswert = 7 And Gegenstand = "" Then
            If Vorrat7 = "" Then
                Check = False
            End If
            If Vorrat7 <> "" Then
                Gegenstand = Inhalt7 : GegenstandBild = InhaltBild7 : Vorrat7 = "" : Check = True
            End If
        End If
        If iZufallswert = 8 And Gegenstand = "" Then
            If Vorrat8 = "" Then
                Check = False
            End If
            If Vorrat8 <> "" Then
                Gegenstand = Inhalt8 : GegenstandBild = InhaltBild8 : Vorrat8 = "" : Check = True
            End If
        End If
        If iZufallswert = 9 And Gegenstand = "" Then
            If Vorrat9 = "" Then
                Check = False
            End If
            If Vorrat9 <> "" Then
                Gegenstand = Inhalt9 : GegenstandBild = InhaltBild9 : Vorrat9 = "" : Check = True
            End If
        End If
        If iZufallswert = 10 And Gegenstand = "" Then
            If Vorrat10 = "" Then
                Check = False
            End If
            If Vorrat10 <> "" Then
                Gegenstand = Inhalt10 : GegenstandBild = InhaltBild10 : Vorrat10 = "" : Check = True
            End If
        End If
        If iZufallswert = 11 And Gegenstand = "" Then
            If Vorrat11 = "" Then
                Check = False
            End If
            If Vorrat11 <> "" Then
                Gegenstand = Inhalt11 : GegenstandBild = InhaltBild11 : Vorrat11 = "" : Check = True
            End If
        End If
        If iZufallswert = 12 And Gegenstand = "" Then
            If Vorrat12 = "" Then
                Check = False
            End If
            If Vorrat12 <> "" Then
                Gegenstand = Inhalt12 : GegenstandBild = InhaltBild12 : Vorrat12 = "" : Check = True
            End If
        End If
        If iZufallswert = 13 And Gegenstand = "" Then
            If Vorrat13 = "" Then
                Check = False
            End If
            If Vorrat13 <> "" Then
                GegenstandBild = InhaltBild13 : Gegenstand = Inhalt13 : Vorrat13 = "" : Check = True
            End If
        End If
        If iZufallswert = 14 And Gegenstand = "" Then
            If Vorrat14 = "" Then
                Check = False
            End If
            If Vorrat14 <> "" Then
                Gegenstand = Inhalt14 : GegenstandBild = InhaltBild14 : Vorrat14 = "" : Check = True
            End If
        End If
        If iZufallswert = 15 And Gegenstand = "" Then
            If Vorrat15 = "" Then
                Check = False
            End If
            If Vorrat15 <> "" Then
                Gegenstand = Inhalt15 : GegenstandBild = InhaltBild15 : Vorrat15 = "" : Check = True
            End If
        End If
        If iZufallswert = 16 And Gegenstand = "" Then
            If Vorrat16 = "" Then
                Check = False
            End If
            If Vorrat16 <> "" Then
                Gegenstand = Inhalt16 : GegenstandBild = InhaltBild16 : Vorrat16 = "" : Check = True
            End If
        End If
        If iZufallswert = 17 And Gegenstand = "" Then
            If Vorrat17 = "" Then
                Check = False
            End If
            If Vorrat17 <> "" Then
                Gegenstand = Inhalt17 : GegenstandBild = InhaltBild17 : Vorrat17 = "" : Check = True
            End If
        End If
        If iZufallswert = 18 And Gegenstand = "" Then
            If Vorrat18 = "" Then
                Check = False
            End If
            If Vorrat18 <> "" Then
                Gegenstand = Inhalt18 : GegenstandBild = InhaltBild18 : Vorrat18 = "" : Check = True
            End If
        End If
        If iZufallswert = 19 And Gegenstand = "" Then
            If Vorrat19 = "" Then
                Check = False
            End If
            If Vorrat19 <> "" Then
                Gegenstand = Inhalt19 : GegenstandBild = InhaltBild19 : Vorrat19 = "" : Check = True
            End If
        End If
        If iZufallswert = 20 And Gegenstand = "" Then
            If Vorrat20 = "" Then
                Check = False
            End If
            If Vorrat20 <> "" Then
                Gegenstand = Inhalt20 : GegenstandBild = InhaltBild20 : Vorrat20 = "" : Check = True
            End If
        End If
        If iZufallswert = 21 And Gegenstand = "" Then
            If Vorrat21 = "" Then
                Check = False
            End If
            If Vorrat21 <> "" Then
                Gegenstand = Inhalt21 : GegenstandBild = InhaltBild21 : Vorrat21 = "" : Check = True
            End If
        End If
        If iZufallswert = 22 And Gegenstand = "" Then
            If Vorrat22 = "" Then
                Check = False
            End If
            If Vorrat22 <> "" Then
                Gegenstand = Inhalt22 : GegenstandBild = InhaltBild22 : Vorrat22 = "" : Check = True
            End If
        End If
        If iZufallswert = 23 And Gegenstand = "" Then
            If Vorrat23 = "" Then
                Check = False
            End If
            If Vorrat23 <> "" Then
                GegenstandBild = InhaltBild23 : Gegenstand = Inhalt23 : Vorrat23 = "" : Check = True
            End If
        End If
        If iZufallswert = 24 And Gegenstand = "" Then
            If Vorrat24 = "" Then
                Check = False
            End If
            If Vorrat24 <> "" Then
                Gegenstand = Inhalt24 : GegenstandBild = InhaltBild24 : Vorrat24 = "" : Check = True
            End If
        End If
        If iZufallswert = 25 And Gegenstand = "" Then
            If Vorrat25 = "" Then
                Check = False
            End If
            If Vorrat25 <> "" Then
                Gegenstand = Inhalt25 : GegenstandBild = InhaltBild25 : Vorrat25 = "" : Check = True
            End If
        End If
        If iZufallswert = 26 And Gegenstand = "" Then
            If Vorrat26 = "" Then
                Check = False
            End If
            If Vorrat26 <> "" Then
                Gegenstand = Inhalt26 : GegenstandBild = InhaltBild26 : Vorrat26 = "" : Check = True
            End If
        End If
        If iZufallswert = 27 And Gegenstand = "" Then
            If Vorrat27 = "" Then
                Check = False
            End If
            If Vorrat27 <> "" Then
                Gegenstand = Inhalt27 : GegenstandBild = InhaltBild27 : Vorrat27 = "" : Check = True
            End If
        End If
        If iZufallswert = 28 And Gegenstand = "" Then
            If Vorrat28 = "" Then
                Check = False
            End If
            If Vorrat28 <> "" Then
                Gegenstand = Inhalt28 : GegenstandBild = InhaltBild28 : Vorrat28 = "" : Check = True
            End If
        End If
        If iZufallswert = 29 And Gegenstand = "" Then
            If Vorrat29 = "" Then
                Check = False
            End If
            If Vorrat29 <> "" Then
                Gegenstand = Inhalt29 : GegenstandBild = InhaltBild29 : Vorrat29 = "" : Check = True
            End If
        End If
        If iZufallswert = 30 And Gegenstand = "" Then
            If Vorrat30 = "" Then
                Check = False
            End If
            If Vorrat30 <> "" Then
                Gegenstand = Inhalt30 : GegenstandBild = InhaltBild30 : Vorrat30 = "" : Check = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only a carriage return acts here. Other keys fall through, so the character still reaches
    ''' the text box.
    ''' </summary>
    Sub txtWort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter submits the current word.
        If e.KeyChar = ControlChars.Cr Then
            AnzeigeA()
        End If

    End Sub
    ''' <summary>
    ''' Runs only while Prüfeingabe is True and Checkname is False. If none of leicht, mittel or
    ''' schwer is True, Fehlergrenze keeps its previous value.
    ''' </summary>
    Sub CheckEingabe()
        If Prüfeingabe = True Then
            If Checkname = False Then

                If leicht = True Then
                    Fehlergrenze = 6
                End If
                If mittel = True Then
                    Fehlergrenze = 3
                End If
                If schwer = True Then
                    Fehlergrenze = 0
                End If
                ' The check uses a prefix. For Gegenstand "Haus", the input "Ha" compares with
                ' Left("Haus", 2) = "Ha" and passes, while "Hb" fails. Input longer than Wortlänge
                ' skips the whole mismatch check.
                Eingabelänge = Len(txtWort.Text)
                If Eingabelänge <= Wortlänge Then
                    If Microsoft.VisualBasic.Left(Gegenstand, Eingabelänge) <> txtWort.Text Then
                        ' LineTotal counts every wrong prefix of the current item, including ones
                        ' the trainer has already corrected, and is compared with Fehlergrenze
                        ' below.
                        LineTotal = LineTotal + 1
                        Übergabe = True
                        ' Each wrong attempt is added to the running error line, followed by a
                        ' comma.
                        txtErgebnis.Text = txtErgebnis.Text & " " & txtWort.Text & ", "
                        ' Once the error line passes 70 characters it moves into ListBox1 as one
                        ' entry and a new line starts, which keeps txtErgebnis short.
                        If Len(txtErgebnis.Text) > 70 Then
                            ListBox1.Items.Add(txtErgebnis.Text)
                            txtErgebnis.Text = ""
                        End If
                        ' Fehlergrenze is the number of mismatches allowed before Fehlermeldung. With
                        ' schwer, Fehlergrenze is 0, so the first mismatch makes LineTotal 1 and goes
                        ' straight to the error branch.
                        If LineTotal <= Fehlergrenze Then
                            ' A second miss shows the correct prefix of the same length. For
                            ' example, "Hc" against "Haus" becomes "Ha", and the caret moves to
                            ' the end of the restored prefix.
                            If Korrekturschritt = 1 Then
                                ' The order of the three Korrekturschritt checks matters. On a second miss
                                ' this block sets 2, the block for 0 is then skipped, and the
                                ' check for 2 resets the cycle to 0 in the same call. If the block
                                ' for 0 came first, one miss would run through two steps.
                                Korrekturschritt = 2
                                ' Passing 1 to sndPlaySound plays the sound asynchronously, so
                                ' checking continues while it plays. The path starts at Laufwerk.
                                sndPlaySound(Laufwerk & "VTTN\Org\Ding.wav", 1)
                                Fehlerzahl = Fehlerzahl + 1
                                txtWort.Text = Microsoft.VisualBasic.Left(Gegenstand, Eingabelänge)
                                txtWort.SelectionStart = Eingabelänge
                            End If
                            ' A first miss drops the last typed character, so "Hb" becomes "H" and
                            ' the learner can retry that letter.
                            If Korrekturschritt = 0 Then
                                Korrekturschritt = 1
                                sndPlaySound(Laufwerk & "VTTN\Org\Ding.wav", 1)
                                Fehlerzahl = Fehlerzahl + 1
                                txtWort.Text = Microsoft.VisualBasic.Left(txtWort.Text, Eingabelänge - 1)
                                If Zähler = txtWort.Text.Length Then
                                    Microsoft.VisualBasic.Left(Gegenstand, Eingabelänge)
                                End If
                                ' Zähler keeps the length left after trimming, for comparison on
                                ' the next first-step miss.
                                Zähler = txtWort.Text.Length
                                txtWort.SelectionStart = Eingabelänge
                            End If
                            ' This resets the cycle, so the next miss starts again with the trim
                            ' step.
                            If Korrekturschritt = 2 Then
                                Korrekturschritt = 0
                            End If
                        Else

                            ' Past the limit the trainer makes no more corrections and hands over
                            ' to Fehlermeldung. For example, with mittel (limit 3) the fourth miss
                            ' on an item lands here.
                            sndPlaySound(Laufwerk & "VTTN\Org\Ding.wav", 1)
                            Fehlermeldung()
                        End If
                    End If
                End If
                ' Reaching the full word length ends the attempt through AnzeigeA, whether or not
                ' the last prefix matched.
                If Eingabelänge = Wortlänge Then AnzeigeA()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores the learner's name and level from a text file named after the form and adds the
    ''' date and time to ListBox1, before SucheInhalte runs. The answer counters are reset first so
    ''' a new session starts from zero.
    ''' </summary>
    Sub PrüfName()
        Dim Name As Object
        Richtigzahl = 0
        Antwortzahl = 0
        ' Dir with a pattern returns the first matching file name, and each later Dir() call
        ' returns the next one. An empty string means there are no more matches, so an empty
        ' first result ends the search at Fertig before Dir() is called.
        Name = Dir("C:\*.txt")
        ListBox1.Items.Clear()
        ' A file is read only when a directory entry equals the form's Name plus ".txt". Any other
        ' .txt files in the folder are skipped as the listing goes on.
        If Name = Me.Name & ".txt" Then
            FileOpen(1, "C:\" & Me.Name & ".txt", OpenMode.Input, Microsoft.VisualBasic.OpenAccess.Default)
            ' At most two lines are read: the first holds the name and the second the level, which
            ' is picked up later through SelectedIndex = 1.
            For ItemIndex = 1 To 2
                If EOF(1) = False Then
                    'Ausgabe von Vokabeln
                    Zeile = LineInput(1)
                    ' These two lines remove the first and last character of each line, so a
                    ' stored line such as "mittel" wrapped in quote marks becomes mittel.
                    Zeile = Microsoft.VisualBasic.Left(Zeile, Len(Zeile) - 1)
                    Zeile = Microsoft.VisualBasic.Right(Zeile, Len(Zeile) - 1)
                    ListBox1.Items.Add(Zeile)
                End If
            Next
            FileClose(1)
            ' After a match, the jump to Fertig still goes on through the rest of the directory
            ' listing until Dir returns an empty name.
            GoTo Fertig
        End If
        If Name = "" Then GoTo Fertig
' Each pass fetches the next match. The loop ends only when Name is empty at the Fertig test.
VErgleich:
        Name = Dir()
        If Name = Me.Name & ".txt" Then
            FileOpen(1, "C:\" & Me.Name & ".txt", OpenMode.Input, Microsoft.VisualBasic.OpenAccess.Default)
            For ItemIndex = 1 To 2
                If EOF(1) = False Then
                    'Ausgabe von Vokabeln
                    Zeile = LineInput(1)
                    Zeile = Microsoft.VisualBasic.Left(Zeile, Len(Zeile) - 1)
                    Zeile = Microsoft.VisualBasic.Right(Zeile, Len(Zeile) - 1)
                    ListBox1.Items.Add(Zeile)
                End If
            Next
            FileClose(1)
        End If
Fertig:
        If Name <> "" Then GoTo VErgleich
        ' With no saved file, the list gets the form's name and "leicht" as defaults, so index 1
        ' below still holds a level.
        If ListBox1.Items.Count = 0 Then
            ListBox1.Items.Add(Me.Name)
            ListBox1.Items.Add("leicht")
            leicht = True
            mittel = False
            schwer = False
        End If
        ' Date and time are added after the name and level, so they sit at indexes 2 and 3 and do
        ' not affect the level chosen from index 1.
        ListBox1.Items.Add(DateString)
        ListBox1.Items.Add(TimeString)
        ' Index 1 is the level line. A value other than leicht, mittel or schwer matches none of
        ' the three tests and leaves the flags as they were.
        ListBox1.SelectedIndex = 1
        Level = ListBox1.SelectedItem
        If Level = "leicht" Then
            leicht = True
            mittel = False
            schwer = False
        End If
        If Level = "mittel" Then
            leicht = False
            mittel = True
            schwer = False
        End If
        If Level = "schwer" Then
            leicht = False
            mittel = False
            schwer = True
        End If
        ' The empty entry and ItemIndex = 1 set up ListBox1 and the item counter for SucheInhalte,
        ' which runs last.
        ListBox1.Items.Add("")
        ItemIndex = 1
        SucheInhalte()
    End Sub
#End Region
End Class
