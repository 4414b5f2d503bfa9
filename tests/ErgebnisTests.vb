Imports System.IO
Imports Xunit

''' <summary>Results and the other menu entries: Speichern, Öffnen, Drucken, Format and Neue Inhalte.</summary>
Public Class ErgebnisTests
    ''' <summary>
    ''' Returns the path of a learner's result file in the Org folder after deleting any file
    ''' already there, so each test starts without leftovers from an earlier run; File.Delete does
    ''' nothing when the file is absent.
    ''' </summary>
    Private Shared Function Datei(ByVal Name As String) As String
        Dim Pfad = "/LANLEREX/Org/" & Name & ".txt"
        File.Delete(Pfad)
        Return Pfad
    End Function

    <Fact>
    Public Sub Speichern_SchreibtDieListeUndBehaeltBeimZweitenMalDieErste()
        Dim Pfad = Datei("Sina")
        ' The seeded quoted line must turn up exactly once after saving, which shows the old
        ' content reaches the saved file through the list and is not written twice.
        File.WriteAllLines(Pfad, {"""alt"""})
        Using Form = Angemeldet("Sina")
            Assert.True(Form.MenuItem10.Enabled)
            ' Saved during the round, the word being asked is still the one checked.
            Form.MenuItem10.PerformClick()
            Dim Wort = Feld(Form, "Gegenstand")
            Eingabe(Form, Wort)
            Assert.Equal(Wort & " ist richtig.", Form.cmdButton1.Text)
            Form.cmdButton1.PerformClick()
            Runde(Form)
            Form.MenuItem10.PerformClick()
            Dim Erste = File.ReadAllLines(Pfad)
            ' The file must hold exactly the list entries, in list order, each wrapped in double
            ' quotes.
            Assert.Equal(Form.ListBox1.Items.Cast(Of String)().Select(Function(z) """" & z & """"), Erste)
            ' The score shown on the button after the round must be among the saved lines.
            Assert.Contains("""" & Form.cmdButton1.Text & """", Erste)
            Assert.Single(Erste, """alt""")
            Form.MenuItem10.PerformClick()
            ' A second save leaves the first save's lines as they are and adds just one quoted
            ' empty line.
            Assert.Equal(Erste.Concat({""""""}), File.ReadAllLines(Pfad))
        End Using
    End Sub

    <Fact>
    Public Sub Oeffnen_FuelltDieListeMitDerGespeichertenDatei()
        Dim Pfad = Datei("Olaf")
        ' The file is in the same quoted form that saving writes: name, level, an empty entry and
        ' the score.
        File.WriteAllLines(Pfad, {"""Olaf""", """schwer""", """""", """ 3 von  4 richtig!"""})
        Using Form = Angemeldet("Olaf")
            Form.mnuErgebnisÖffnen.PerformClick()
            ' Öffnen strips the quotes and replaces the whole list with the file's lines.
            Assert.Equal({"Olaf", "schwer", "", " 3 von  4 richtig!"}, Form.ListBox1.Items.Cast(Of String)())
            ' The & marks the letter f as the menu entry's access key.
            Assert.Equal("Ö&ffnen", Form.MenuItem8.MenuItems(3).Text)
            ' Saved after Öffnen, the file is not read into the list a second time.
            Form.MenuItem10.PerformClick()
            ' Only the quoted empty line is added to the four lines already in the file.
            Assert.Equal({"""Olaf""", """schwer""", """""", """ 3 von  4 richtig!""", """"""}, File.ReadAllLines(Pfad))
        End Using
        ' A learner who has never saved keeps the list.
        Datei("Nele")
        Using Form = Angemeldet("Nele")
            ' ToList copies the entries, so the later comparison is not affected by changes to the
            ' list.
            Dim Liste = Form.ListBox1.Items.Cast(Of String)().ToList()
            Form.mnuErgebnisÖffnen.PerformClick()
            Assert.Equal(Liste, Form.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub Drucken_SchreibtDieDateiUndDruecktJedeZeile()
        ' Printed PDFs are expected in the PDF folder under HOME; files already there are recorded
        ' so that only a file created by this print counts.
        Dim Ablage = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' An absent folder counts as holding no earlier files.
        Dim Vorher = If(Directory.Exists(Ablage), Directory.GetFiles(Ablage, "*.pdf"), {})
        Dim Pfad = Datei("Dora")
        File.WriteAllLines(Pfad, {"""alt"""})
        Using Form = Angemeldet("Dora")
            Assert.True(Form.MenuItem11.Enabled)
            ' Printing also writes the list to the learner's file, in the same quoted form as
            ' saving.
            Form.MenuItem11.PerformClick()
            Assert.Equal(Form.ListBox1.Items.Cast(Of String)().Select(Function(z) """" & z & """"), File.ReadAllLines(Pfad))
            Assert.Contains("""alt""", File.ReadAllLines(Pfad))
            ' Printed during the round, the word being asked is still the one checked.
            Dim Wort = Feld(Form, "Gegenstand")
            Eingabe(Form, Wort)
            Assert.Equal(Wort & " ist richtig.", Form.cmdButton1.Text)
        End Using
        Dim Neu As String = Nothing
        ' Polls up to 60 times at half-second intervals, about 30 seconds in all, for a PDF that
        ' was not there before.
        For Versuch = 1 To 60
            If Directory.Exists(Ablage) Then Neu = Directory.GetFiles(Ablage, "*.pdf").Except(Vorher).FirstOrDefault()
            If Neu IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(Neu)
        ' The extra second gives the PDF writer time to finish the file before it is read.
        Threading.Thread.Sleep(1000)
        ' With "-" as its output, pdftotext writes the PDF's text to standard output, which is
        ' read here; the path is quoted in case it holds spaces.
        Dim Text = Process.Start(New ProcessStartInfo("pdftotext", """" & Neu & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.Contains("Dora", Text)
        Assert.Contains("leicht", Text)
        ' The printout must carry the learner name, the level and the date in DateString form.
        Assert.Contains(DateString, Text)
    End Sub

    <Fact>
    Public Sub Hintergrund_SetztDieGewaehlteFarbe()
        Using Form = Gezeigt()
            Assert.True(Form.mnuHintergrund.Visible)
            ' The colour is set before the click because the dialog is then closed without a
            ' choice, and the form takes whatever Color the dialog already holds.
            Form.ColorDialog1.Color = Color.DarkBlue
            Assert.True(MitDialog(Form, Sub() Form.mnuHintergrund.PerformClick()))
            ' One chosen colour goes to the form, the button and the word box alike.
            Assert.Equal(Color.DarkBlue, Form.BackColor)
            Assert.Equal(Color.DarkBlue, Form.cmdButton1.BackColor)
            Assert.Equal(Color.DarkBlue, Form.txtWort.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Schrift_ZeichenUndFarbeGeltenFuerKnopfUndWort()
        Using Form = Gezeigt()
            Dim Schrift As New Font("Arial", 20)
            Form.FontDialog1.Font = Schrift
            Assert.True(MitDialog(Form, Sub() Form.mnuFont.PerformClick()))
            ' Font equality compares the font's family, size and style, not the object.
            Assert.Equal(Schrift, Form.cmdButton1.Font)
            Assert.Equal(Schrift, Form.txtWort.Font)
            ' The same colour dialog serves for the font colour.
            Form.ColorDialog1.Color = Color.Orange
            Assert.True(MitDialog(Form, Sub() Form.mnuSchriftFarbe.PerformClick()))
            Assert.Equal(Color.Orange, Form.cmdButton1.ForeColor)
            Assert.Equal(Color.Orange, Form.txtWort.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub NeueInhalte_FalschesPasswortBeginntNeuUndExportiertNichts()
        Using Form = Angemeldet("Nora")
            Assert.True(Form.MenuItem19.Enabled)
            ' Closing the password dialog without an entry counts as a wrong password.
            Assert.True(MitDialog(Form, Sub() Form.MenuItem19.PerformClick()))
            Assert.Empty(Form.ListBox2.Items)
            Assert.Empty(Form.ListBox1.Items)
            ' Checkname is True again, so the next Enter is taken as a learner name, as at a fresh
            ' start.
            Assert.True(Feld(Form, "Checkname"))
            ' Nothing is exported to the A: folder.
            Assert.False(File.Exists("/A:/Kategorien und Inhalte.txt"))
        End Using
    End Sub
End Class
