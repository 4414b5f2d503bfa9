Imports System.IO
Imports Xunit

''' <summary>The learner's session: name, answers, rounds, topics, levels and pictures.</summary>
Public Class SitzungTests
    ''' <summary>
    ''' The ten words of the Obst topic; the first round after a login asks one of them.
    ''' </summary>
    Private Shared ReadOnly Obst As String() = {"Ananas", "Apfel", "Apfelsine", "Aprikose", "Banane", "Birne", "Kirsche", "Kiwi", "Weintrauben", "Zitrone"}

    <Fact>
    Public Sub Name_NeuerLernerBeginntLeichtMitObst()
        ' No drive C: at all, the usual case: Dir finds nothing at its first call.
        If Directory.Exists("/C:") Then Directory.Delete("/C:")
        ' With no C: folder, no saved learner is found, so the list starts with the name, leicht
        ' and the date.
        Using Form = Angemeldet("Neu")
            Assert.Equal({"Neu", "leicht", DateString}, Form.ListBox1.Items.Cast(Of String)().Take(3))
            ' The fifth entry is empty; the fourth is not checked.
            Assert.Equal("", Form.ListBox1.Items(4))
            Assert.Contains(Feld(Form, "Gegenstand"), Obst)
        End Using
    End Sub

    <Fact>
    Public Sub Name_WiederkehrenderLernerBehaeltSeinLevelAuchHinterEinerAnderenDatei()
        ' Saved learners are kept in the C: folder under the root, with the quoted name followed
        ' by the level.
        Directory.CreateDirectory("/C:")
        File.WriteAllLines("/C:/Anna.txt", {"""Anna""", """mittel"""})
        File.WriteAllLines("/C:/Bert.txt", {"""Bert""", """schwer"""})
        Try
            ' Whichever of the two Dir lists first, the other is found by a later Dir().
            Using Form = Angemeldet("Anna")
                ' The level from the file's second line becomes the list's second entry.
                Assert.Equal("mittel", Form.ListBox1.Items(1))
                ' The field named after that level is set to True.
                Assert.True(Feld(Form, "mittel"))
            End Using
            Using Form = Angemeldet("Bert")
                Assert.Equal("schwer", Form.ListBox1.Items(1))
                Assert.True(Feld(Form, "schwer"))
            End Using
        Finally
            ' The files are deleted before the folder because Directory.Delete needs an empty
            ' folder; removing everything keeps the new-learner test seeing no C: folder.
            File.Delete("/C:/Anna.txt")
            File.Delete("/C:/Bert.txt")
            Directory.Delete("/C:")
        End Try
    End Sub

    <Fact>
    Public Sub Antwort_RichtigFalschUndLeer()
        Using Form = Angemeldet("Lea")
            Dim Wort = Feld(Form, "Gegenstand")
            ' An empty Enter does nothing: the same word stays asked and the button stays hidden.
            Eingabe(Form, "")
            Assert.Equal(Wort, Feld(Form, "Gegenstand"))
            Assert.False(Form.cmdButton1.Visible)
            Eingabe(Form, Wort)
            Assert.Equal(Wort & " ist richtig.", Form.cmdButton1.Text)
            Form.cmdButton1.PerformClick()
            Wort = Feld(Form, "Gegenstand")
            ' A wrong answer shows the right word, "nicht" and the typed text.
            Eingabe(Form, "Quatsch")
            Assert.Equal(Wort & " nicht Quatsch", Form.cmdButton1.Text)
            ' AccessibleName carries the same text, so a screen reader announces it.
            Assert.Equal(Wort & " nicht Quatsch", Form.cmdButton1.AccessibleName)
            ' The next word's running line logs the word asked before it.
            Form.cmdButton1.PerformClick()
            ' For example, with Kiwi asked and Quatsch typed, the line reads "Quatsch Kiwi Kiwi,
            ' ".
            Assert.Equal("Quatsch " & Wort & " " & Wort & ", ", Form.txtErgebnis.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Runde_EndetMitErgebnisUndDerNaechsteKlickBeginntEineNeue()
        Using Form = Angemeldet("Max")
            Dim Antworten = Runde(Form)
            ' Str puts a space before a non-negative number, so 10 answers give " 10 von  10
            ' richtig!", with two spaces after von.
            Dim Ergebnis = Str(Antworten) & " von " & Str(Antworten) & " richtig!"
            Assert.Equal(Ergebnis, Form.cmdButton1.Text)
            ' The score is also added to the list.
            Assert.Contains(Ergebnis, Form.ListBox1.Items.Cast(Of String)())
            Form.cmdButton1.PerformClick()
            ' The next click starts a new round: the button hides and another Obst word is asked.
            Assert.False(Form.cmdButton1.Visible)
            Assert.Contains(Feld(Form, "Gegenstand"), Obst)
        End Using
    End Sub

    <Fact>
    Public Sub Thema_ZahlenGibtEineRundeAusAllenZahlwoertern()
        Using Form = Angemeldet("Ida")
            ' After this click, the round is made of number words.
            Form.SelectionItem9.PerformClick()
            ' Gegenstand1 to Gegenstand9 hold the round's words; sorting them makes the check
            ' independent of the order in which they were shuffled.
            Dim Runde = Enumerable.Range(1, 9).Select(Function(i) CStr(Feld(Form, "Gegenstand" & i))).OrderBy(Function(w) w)
            Assert.Equal({"acht", "drei", "eins", "fünf", "neun", "sechs", "sieben", "vier", "zwei"}, Runde)
            ' The word asked first is the one in Gegenstand1.
            Assert.Equal(Feld(Form, "Gegenstand1"), Feld(Form, "Gegenstand"))
        End Using
    End Sub

    <Fact>
    Public Sub Level_SchwerPrueftSchonDasErsteWortBeimTippen()
        Using Form = Angemeldet("Tom")
            ' This switches to the schwer level.
            Form.MenuItem7.PerformClick()
            Dim Wort As String = Feld(Form, "Gegenstand")
            ' Setting Text one letter at a time fires the text check on each change, with no
            ' Enter; only the complete word shows "ist richtig".
            For Laenge = 1 To Wort.Length
                Form.txtWort.Text = Wort.Substring(0, Laenge)
            Next
            Assert.Equal(Wort & " ist richtig.", Form.cmdButton1.Text)
            Form.cmdButton1.PerformClick()
            Wort = Feld(Form, "Gegenstand")
            ' At this level a single wrong character is judged straight away.
            Form.txtWort.Text = "#"
            Assert.Equal(Wort & " nicht #", Form.cmdButton1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Level_LeichtNimmtDenFalschenBuchstabenZurueckOhneKorrekturNicht()
        Using Form = Angemeldet("Uta")
            Form.MenuItem5.PerformClick()
            Form.txtWort.Text = "#"
            ' The wrong letter is taken back out of the box, and the error count goes up by one.
            Assert.Equal("", Form.txtWort.Text)
            Assert.Equal(1, Feld(Form, "Fehlerzahl"))
            Assert.Equal("leicht", Form.cmdButton1.Text)
            ' With the correction turned off, the wrong letter stays in the box and the error
            ' count stays at 1.
            Form.MenuItem20.PerformClick()
            Form.txtWort.Text = "#"
            Assert.Equal("#", Form.txtWort.Text)
            Assert.Equal(1, Feld(Form, "Fehlerzahl"))
        End Using
    End Sub

    <Fact>
    Public Sub MitBild_LaedtDasBildDesNaechstenWortes()
        Using Form = Angemeldet("Pia")
            ' Pictures are turned on; the next word's picture is loaded when the button is
            ' clicked.
            Form.MenuItem21.PerformClick()
            Dim Vorher = Form.picWort.Image
            Eingabe(Form, Feld(Form, "Gegenstand"))
            Form.cmdButton1.PerformClick()
            ' The picture path is built from the \VTTN\B\ folder, the topic, the word and .jpg,
            ' with backslashes as separators.
            Assert.Equal("/VTTN\B\Obst\" & Feld(Form, "Gegenstand") & ".jpg", Feld(Form, "Bild2"))
            Assert.NotSame(Vorher, Form.picWort.Image)
            Assert.True(Form.picWort.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Kontrolle_BlendetDieListeStattDesBildesEinUndAus()
        Using Form = Angemeldet("Eva")
            ' This entry shows the list in place of the picture; MenuItem14 switches back.
            Form.MenuItem12.PerformClick()
            Assert.True(Form.ListBox1.Visible)
            Assert.False(Form.picWort.Visible)
            Form.MenuItem14.PerformClick()
            Assert.False(Form.ListBox1.Visible)
            Assert.True(Form.picWort.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Impressum_ZeigtEineMeldung()
        Using Form = Gezeigt()
            ' The notice opens as its own window, which MitDialog finds and closes.
            Assert.True(MitDialog(Form, Sub() Form.mnuImpressum.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub Beenden_SchliesstDasFenster()
        ' No Using here, because the exit entry disposes the form itself, which the assertion
        ' checks.
        Dim Form = Gezeigt()
        Form.mnuExitItem.PerformClick()
        Assert.True(Form.IsDisposed)
    End Sub
End Class
