Imports System.Runtime.InteropServices

Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region " Deklarationen "
#End Region
#Region "Auto Gen"
#End Region

#Region " Wort_Bild_Zuordnung "
    ''' <summary>
    ''' Shows the item that matches ItemIndex, plays its sound and adds to the running result text.
    ''' ItemIndex is only read here, never advanced, so the caller must set it before each call.
    ''' </summary>
    Public Sub Wort_Bild_Zuordnung()

        ' The box is shown and focused first, so typing goes straight into it even while the sound
        ' and picture load.
        txtWort.Show()
        txtWort.Focus()

        ' The per-item state is cleared on every call, so each word starts with fresh attempt
        ' counts.
        Checkname = False
        ' Clearing Checkname above lets CheckEingabe test input again, since it only checks while
        ' Checkname is False. CheckEingabe adds one to LineTotal per mismatched input and calls
        ' Fehlermeldung once LineTotal passes Fehlergrenze, so zeroing it gives the new word the
        ' full allowance. With mittel (Fehlergrenze 3), the fourth mismatch on this word is the
        ' first to reach Fehlermeldung.
        LineTotal = 0
        ' At 0, the next mismatch in CheckEingabe takes the first correction step, which only
        ' removes the last typed letter. If this were left at 1 from the previous word, the first
        ' mismatch on this word would instead replace the input with a prefix of the new
        ' Gegenstand.
        Korrekturschritt = 0

        ' The reset runs before the result line is written. Because ItemIndex is 0 afterwards, the
        ' block below also runs in the same call, with txtWort already emptied.
        If ItemIndex = AnzahlItems Then
            'Wordauswertung nach eingabe der 10 Wörter:
            txtWort.Text = ""
            ' Setting 0 rather than 1 makes both the index-0 log block and the item-1 block below
            ' run in this same call, so a new round opens on Gegenstand1. With AnzahlItems = 10, a
            ' call with ItemIndex 10 lands here, and the block for index 10 further down is not
            ' reached in that call.
            ItemIndex = 0
            ' CheckEingabe itself adds one to Fehlerzahl for each miss that gets a correction
            ' step, but not for a miss that goes to Fehlermeldung. Zeroing it here starts that
            ' count afresh for the next round.
            Fehlerzahl = 0
            CheckFehlertext = False
            ' Ergebnis is called after the counters are reset and before the line below is
            ' appended.
            Ergebnis()
        End If


        ' Index 0 adds an entry of the form " word - typed text", while the later indices add "
        ' word, ". With Gegenstand "Ball" and an empty box, the entry is " Ball - ".
        If ItemIndex = 0 Then
            ' At index 0, Gegenstand still holds the word set by the previous call, because the
            ' switch to Gegenstand1 only happens in the block below. This entry therefore names
            ' the word that was shown before this call.
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & " - " & txtWort.Text
            ' Once the running line exceeds 70 characters, it moves into ListBox1 and the box
            ' starts empty. Each list entry is therefore over 70 characters, and the unfinished
            ' tail stays in txtErgebnis. For example, a 68-character line plus " Ball, " makes 75
            ' characters and is moved.
            If Len(txtErgebnis.Text) > 70 Then
                ' When PrüfName has run, ListBox1 starts with its header entries (name, level,
                ' date, time and an empty separator), and each moved line is added after them.
                ListBox1.Items.Add(txtErgebnis.Text)
                ' Clearing right after the move means moved text is never added to the list twice.
                ' Only text appended after this point waits for the next move.
                txtErgebnis.Text = ""

            End If
        End If

        ' Indices 0 and 1 show item 1 here. Any index from 2 to 30 shows its own item in its block
        ' below, after logging the word asked before it. An index above 30 matches no block.
        If ItemIndex <= 1 Then
            ' Index 1 writes nothing to txtErgebnis, since only index 0 logs in the " - " form and
            ' the comma form starts at index 2. Both indices then show the same Gegenstand1 and
            ' Bild1.
            Gegenstand = Gegenstand1
            ' The sound path joins Laufwerk, the fixed folder VTTN\S\, CurrentSelection and the
            ' word, with nothing between Laufwerk and VTTN, so Laufwerk needs its own trailing
            ' backslash. Laufwerk "D:\", CurrentSelection "Tiere" and Gegenstand "Ball" give
            ' D:\VTTN\S\Tiere\Ball.wav.
            If SoundCheck = True Then
                ' Flag 1 is SND_ASYNC, so the call returns at once. A later call replaces a sound
                ' that is still playing. A missing file plays the system default sound rather
                ' than raising an error.
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            ' With IsWithoutPicture True, picWort keeps whatever image it showed before, so the
            ' picture on screen may belong to an earlier item while the new word is asked.
            If IsWithoutPicture = False Then
                ' Image.FromFile throws if the path is missing or is not an image. The file stays
                ' locked while the image is in use.
                picWort.Image = Image.FromFile(Bild1)
            End If
            ' CheckEingabe compares input only while its length is at most Wortlänge, and it calls
            ' AnzeigeA when the length equals it, so this must be set for the new word before
            ' typing is checked. For "Ball", the fourth typed character triggers AnzeigeA.
            Wortlänge = Len(Gegenstand)
            ' Focus is set once more at the end of each item block, so txtWort holds it when the
            ' call returns after the picture has changed.
            txtWort.Focus()
        End If


        ' The blocks for 2 to 30 all follow the same steps: log, wrap, switch the word, play the
        ' sound, load the picture, set Wortlänge. None of them changes ItemIndex, so at most one
        ' block runs per call.
        If ItemIndex = 2 Then
            ' This is appended before Gegenstand is switched below. The text added is whatever
            ' Gegenstand holds at this point.
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            ' The test is strictly greater than 70, so a line of exactly 70 characters stays in
            ' txtErgebnis until the next append pushes it over.
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""

            End If
            ' The switch must follow the log line, because the sound path, the picture and
            ' Wortlänge all use the new value.
            Gegenstand = Gegenstand2
            ' SoundCheck and IsWithoutPicture are read anew on every call, so changing either
            ' between words takes effect with the next item.
            If SoundCheck = True Then
                ' This is asynchronous as in item 1 and stops a sound that is still playing.
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                ' The previous image is simply replaced in picWort.
                picWort.Image = Image.FromFile(Bild2)
            End If
            ' Wortlänge is the length of the word; for "Ball" it is 4. Len returns 0 for a word
            ' that is Nothing.
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If


        ' If the caller steps by one, the word logged here is Gegenstand2, set by the previous
        ' call with index 2. After a skipped index, it is whichever word was shown last.
        If ItemIndex = 3 Then
            ' txtErgebnis also collects each mismatched input from CheckEingabe, so asked and
            ' typed words are mixed. Typing "Bx" for "Ball" and then calling with the next index
            ' leaves " Bx,  Ball, ", with two spaces between the entries.
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            ' Each block reads its own pair of numbered fields, GegenstandN and BildN, so an item
            ' beyond 30 needs new fields and a new block. The sound file name comes from the word
            ' itself, not from BildN.
            Gegenstand = Gegenstand3
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                ' Bild3 is passed whole to Image.FromFile, while the sound path is built from
                ' Laufwerk and CurrentSelection, so the picture and the sound file need not sit in
                ' the same folder.
                picWort.Image = Image.FromFile(Bild3)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 4 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand4
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild4)
            End If
            ' Len counts every character, spaces included, so for a word with a trailing space
            ' CheckEingabe only calls AnzeigeA once that space has been typed as well.
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 5 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand5
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild5)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()

        End If

        If ItemIndex = 6 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            ' Gegenstand is the only word CheckEingabe compares against. The numbered fields such
            ' as Gegenstand6 are only read in this method and are not changed here.
            Gegenstand = Gegenstand6
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild6)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 7 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand7
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                ' Image.FromFile throws before the next line runs. On a missing file, Gegenstand
                ' is therefore already switched while Wortlänge still holds the previous word's
                ' length.
                picWort.Image = Image.FromFile(Bild7)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 8 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand8
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild8)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 9 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand9
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild9)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        ' With AnzahlItems = 10, this block never runs, because a call with index 10 is turned
        ' into 0 by the reset at the top. Each block here runs only when its index is not equal to
        ' AnzahlItems.
        If ItemIndex = 10 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand10
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild10)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 11 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand11
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild11)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        ' Blocks 2 to 30 differ only in the numbered fields they read. A change to one step, such
        ' as the sound path, has to be made in every block, or the items will behave differently.
        If ItemIndex = 12 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand12
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild12)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 13 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand13
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild13)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 14 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand14
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild14)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 15 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand15
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild15)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 16 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand16
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild16)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 17 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand17
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild17)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 18 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand18
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild18)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 19 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand19
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild19)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 20 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            ' A single appended entry can itself push the line far past 70. The whole line,
            ' including that entry, then moves as one list item.
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand20
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild20)
            End If
            ' If Gegenstand20 is empty, Wortlänge is 0. CheckEingabe then neither checks typed
            ' letters nor calls AnzeigeA, since any typed letter gives an Eingabelänge above 0.
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 21 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand21
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild21)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 22 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand22
            If SoundCheck = True Then
                ' The sound for the new word starts before its picture loads. Because the call is
                ' asynchronous, the sound can still be playing when the method returns.
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild22)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 23 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand23
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild23)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 24 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand24
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild24)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 25 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand25
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild25)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 26 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand26
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild26)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 27 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand27
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild27)
            End If
            Wortlänge = Len(Gegenstand)
            ' The box is not cleared here, since txtWort is only emptied in the reset at the top.
            ' Any text left from the previous word stays until other code changes it.
            txtWort.Focus()
        End If

        If ItemIndex = 28 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand28
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild28)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        If ItemIndex = 29 Then
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            Gegenstand = Gegenstand29
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild29)
            End If
            Wortlänge = Len(Gegenstand)
            txtWort.Focus()
        End If

        ' 30 is the highest index with a block. Items beyond Gegenstand30 and Bild30 have no
        ' storage.
        If ItemIndex = 30 Then
            ' When the caller counts up by one to AnzahlItems and AnzahlItems is 30 or less, this
            ' block is never reached, because the index equal to AnzahlItems is reset to 0 at the
            ' top.
            txtErgebnis.Text = txtErgebnis.Text & " " & Gegenstand & ", "
            If Len(txtErgebnis.Text) > 70 Then
                ListBox1.Items.Add(txtErgebnis.Text)
                txtErgebnis.Text = ""
            End If
            ' The word set here is logged only by the index-0 block of a later call, because no
            ' block above 30 appends the previous word.
            Gegenstand = Gegenstand30
            If SoundCheck = True Then
                sndPlaySound(Laufwerk & "VTTN\S\" & CurrentSelection & "\" & Gegenstand & ".wav", 1)
            End If
            If IsWithoutPicture = False Then
                picWort.Image = Image.FromFile(Bild30)
            End If
            Wortlänge = Len(Gegenstand)
            ' For an index above 30 no block runs, so focus then comes only from the call at the
            ' top of the method. The per-item counters are still cleared in that case.
            txtWort.Focus()
        End If

    End Sub
#End Region

End Class
