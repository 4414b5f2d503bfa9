' Runs a picture-and-word training session on a Windows Forms form: it resets its state, reads
' category names from a text file into a menu, and draws random items into numbered word and
' picture slots. Starten clears counters and flags and sends txtWort key presses to keypressed. It
' then calls LaufwerkSuchen, which sets the drive root and calls kategoriensuche to fill the
' category menu; kategoriensuche in turn calls NameEingeben to prompt for a name. Random fills the
' slots and hands off to Wort_Bild_Zuordnung. All state lives in shared form fields, so ItemIndex,
' Gegenstand and Richtigzahl mean different things depending on which method ran last.
Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code. "

    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuErgebnisÖffnen As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents mnuHintergrund As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchrift As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExitItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImpressum As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Starten hides it; NameEingeben loads Name.jpg into it only when IsWithoutPicture is False.
    ''' </summary>
    Friend WithEvents picWort As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Starten enables and shows this box and sends its KeyPress events to keypressed.
    ''' </summary>
    Friend WithEvents txtWort As System.Windows.Forms.TextBox
    Friend WithEvents txtErgebnis As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Cleared by both Starten and kategoriensuche, and hidden at the start of a session.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdButton1 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents SelectionItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectionItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectionItem1 to SelectionItem20 receive category names from Kat2.txt, one per line in file
    ''' order.
    ''' </summary>
    Friend WithEvents SelectionItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchriftFarbe As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFont As System.Windows.Forms.MenuItem

    Private components As System.ComponentModel.IContainer
#End Region

    Public Declaration As Object
    ''' <summary>
    ''' Upper bound of the slot loop in Random; it is assigned outside these methods. Values above
    ''' 30 still cause draws, but no slot stores them.
    ''' </summary>
    Private AnzahlItems As Integer
    ''' <summary>
    ''' Loop counter of Random. Because it is a field, it keeps its final value after the loop:
    ''' AnzahlItems + 1 when AnzahlItems is at least 1, e.g. 6 after five slots.
    ''' </summary>
    Private Zähler As Integer
    Private Trefferzähler As Integer
    Private Fehlergrenze As Integer
    ''' <summary>
    ''' Shared position marker. kategoriensuche uses it to count lines of Kat2.txt, while
    ''' NameEingeben and Random set it to 1 before their steps, so its value depends on which method
    ''' ran last.
    ''' </summary>
    Private ItemIndex As Integer
    Private Wortlänge As Integer
    Private Eingabelänge As Integer
    Private LoopIndex As Integer
    Private LineTotal As Integer
    Private MatchCounter As Integer
    Private Antwortzahl As Integer
    Private Pass As Integer
    Private Repeat As Integer
    Private [Step] As Integer
    Private Korrekturschritt As Integer
    Private LineIndex As Integer
    Private Fehlerzahl As Integer
    ''' <summary>
    ''' Count of right answers. Starten zeroes it, NameEingeben prompts only while it is 0, and
    ''' Random makes an extra Wort_Bild_Zuordnung call when it is above 0.
    ''' </summary>
    Private Richtigzahl As Integer
    Private Sekunden As Integer
    Private iZufallswert As Integer
    ''' <summary>
    ''' Number of lines read from Kat2.txt, including any lines past the twentieth that get no menu
    ''' item.
    ''' </summary>
    Private Kategorienmenge As Integer
    Private Weiter As Integer

    ''' <summary>
    ''' Starten and kategoriensuche both set this to "Obst".
    ''' </summary>
    Private CurrentSelection As String

    ''' <summary>
    ''' Picture belonging to the item picked by the last draw; Random copies it into the Bild slot
    ''' with the same number as the word slot.
    ''' </summary>
    Private GegenstandBild As String
    Private InhaltBild1 As String
    Private InhaltBild2 As String
    Private InhaltBild3 As String
    Private InhaltBild4 As String
    Private InhaltBild5 As String
    Private InhaltBild6 As String
    Private InhaltBild7 As String
    Private InhaltBild8 As String
    Private InhaltBild9 As String
    Private InhaltBild10 As String
    Private InhaltBild11 As String
    Private InhaltBild12 As String
    Private InhaltBild13 As String
    Private InhaltBild14 As String
    Private InhaltBild15 As String
    Private InhaltBild16 As String
    Private InhaltBild17 As String
    Private InhaltBild18 As String
    Private InhaltBild19 As String
    Private InhaltBild20 As String
    Private InhaltBild21 As String
    Private InhaltBild22 As String
    Private InhaltBild23 As String
    Private InhaltBild24 As String
    Private InhaltBild25 As String
    Private InhaltBild26 As String
    Private InhaltBild27 As String
    Private InhaltBild28 As String
    Private InhaltBild29 As String
    Private InhaltBild30 As String

    Private CurrentWord As String
    Private WeiterBild1 As String
    Private WeiterBild2 As String
    Private WeiterBild3 As String
    Private WeiterBild4 As String
    Private WeiterBild5 As String
    Private WeiterBild6 As String
    Private WeiterBild7 As String
    Private WeiterBild8 As String
    Private WeiterBild9 As String
    Private WeiterBild10 As String
    Private WeiterBild11 As String
    Private WeiterBild12 As String
    Private WeiterBild13 As String
    Private WeiterBild14 As String
    Private WeiterBild15 As String
    Private WeiterBild16 As String
    Private WeiterBild17 As String
    Private WeiterBild18 As String
    Private WeiterBild19 As String
    Private WeiterBild20 As String
    Private WeiterBild21 As String
    Private WeiterBild22 As String
    Private WeiterBild23 As String
    Private WeiterBild24 As String
    Private WeiterBild25 As String
    Private WeiterBild26 As String
    Private WeiterBild27 As String
    Private WeiterBild28 As String
    Private WeiterBild29 As String
    Private WeiterBild30 As String

    Private Bild As String
    ''' <summary>
    ''' Picture slots that Random fills in step with Gegenstand1 to Gegenstand30.
    ''' </summary>
    Private Bild1 As String
    Private Bild2 As String
    Private Bild3 As String
    Private Bild4 As String
    Private Bild5 As String
    Private Bild6 As String
    Private Bild7 As String
    Private Bild8 As String
    Private Bild9 As String
    Private Bild10 As String
    Private Bild11 As String
    Private Bild12 As String
    Private Bild13 As String
    Private Bild14 As String
    Private Bild15 As String
    Private Bild16 As String
    Private Bild17 As String
    Private Bild18 As String
    Private Bild19 As String
    Private Bild20 As String
    Private Bild21 As String
    Private Bild22 As String
    Private Bild23 As String
    Private Bild24 As String
    Private Bild25 As String
    Private Bild26 As String
    Private Bild27 As String
    Private Bild28 As String
    Private Bild29 As String
    Private Bild30 As String

    Private sound As String

    Private Fehlermeld As String
    Private Fehler As String
    ''' <summary>
    ''' Holds one draw at a time. Random clears it before each draw and copies the accepted result
    ''' into a numbered slot; NameEingeben also clears it.
    ''' </summary>
    Private Gegenstand As String
    Private Fehlertext As String
    ''' <summary>
    ''' Root prefix for every file path, e.g. "D:\" gives "D:\VTTN\B\Kat2.txt". Starten sets "C:\",
    ''' and LaufwerkSuchen then replaces it with the root of the current directory.
    ''' </summary>
    Private Laufwerk As String
    Private Test As String
    Private Vorname As String
    ''' <summary>
    ''' Last line read by kategoriensuche.
    ''' </summary>
    Private Zeile As String

    Private Inhalt1 As String
    Private Inhalt2 As String
    Private Inhalt3 As String
    Private Inhalt4 As String
    Private Inhalt5 As String
    Private Inhalt6 As String
    Private Inhalt7 As String
    Private Inhalt8 As String
    Private Inhalt9 As String
    Private Inhalt10 As String
    Private Inhalt11 As String
    Private Inhalt12 As String
    Private Inhalt13 As String
    Private Inhalt14 As String
    Private Inhalt15 As String
    Private Inhalt16 As String
    Private Inhalt17 As String
    Private Inhalt18 As String
    Private Inhalt19 As String
    Private Inhalt20 As String
    Private Inhalt21 As String
    Private Inhalt22 As String
    Private Inhalt23 As String
    Private Inhalt24 As String
    Private Inhalt25 As String
    Private Inhalt26 As String
    Private Inhalt27 As String
    Private Inhalt28 As String
    Private Inhalt29 As String
    Private Inhalt30 As String

    Private Vorrat1 As String
    Private Vorrat2 As String
    Private Vorrat3 As String
    Private Vorrat4 As String
    Private Vorrat5 As String
    Private Vorrat6 As String
    Private Vorrat7 As String
    Private Vorrat8 As String
    Private Vorrat9 As String
    Private Vorrat10 As String
    Private Vorrat11 As String
    Private Vorrat12 As String
    Private Vorrat13 As String
    Private Vorrat14 As String
    Private Vorrat15 As String
    Private Vorrat16 As String
    Private Vorrat17 As String
    Private Vorrat18 As String
    Private Vorrat19 As String
    Private Vorrat20 As String
    Private Vorrat21 As String
    Private Vorrat22 As String
    Private Vorrat23 As String
    Private Vorrat24 As String
    Private Vorrat25 As String
    Private Vorrat26 As String
    Private Vorrat27 As String
    Private Vorrat28 As String
    Private Vorrat29 As String
    Private Vorrat30 As String
    Private Vorrat31 As String
    Private Vorrat32 As String
    Private Vorrat33 As String
    Private Vorrat34 As String
    Private Vorrat35 As String
    Private Vorrat36 As String
    Private Vorrat37 As String
    Private Vorrat38 As String
    Private Vorrat39 As String

    Private Vorrat40 As String

    ''' <summary>
    ''' Word slots. Random fills 1 to 30 in draw order, Starten clears only 1 to 8, and none of the
    ''' methods here touch 31 to 40.
    ''' </summary>
    Private Gegenstand1 As String
    Private Gegenstand2 As String
    Private Gegenstand3 As String
    Private Gegenstand4 As String
    Private Gegenstand5 As String
    Private Gegenstand6 As String
    Private Gegenstand7 As String
    Private Gegenstand8 As String
    Private Gegenstand9 As String
    Private Gegenstand10 As String
    Private Gegenstand11 As String
    Private Gegenstand12 As String
    Private Gegenstand13 As String
    Private Gegenstand14 As String
    Private Gegenstand15 As String
    Private Gegenstand16 As String
    Private Gegenstand17 As String
    Private Gegenstand18 As String
    Private Gegenstand19 As String
    Private Gegenstand20 As String
    Private Gegenstand21 As String
    Private Gegenstand22 As String
    Private Gegenstand23 As String
    Private Gegenstand24 As String
    Private Gegenstand25 As String
    Private Gegenstand26 As String
    Private Gegenstand27 As String
    Private Gegenstand28 As String
    Private Gegenstand29 As String
    Private Gegenstand30 As String
    Private Gegenstand31 As String
    Private Gegenstand32 As String
    Private Gegenstand33 As String
    Private Gegenstand34 As String
    Private Gegenstand35 As String
    Private Gegenstand36 As String
    Private Gegenstand37 As String
    Private Gegenstand38 As String
    Private Gegenstand39 As String
    Private Gegenstand40 As String

    Private Level As String

    Private Sound1 As String
    Private Sound2 As String
    Private Sound3 As String
    Private Sound4 As String
    Private Sound5 As String
    Private Sound6 As String
    Private Sound7 As String
    Private Sound8 As String
    Private Sound9 As String
    Private Sound10 As String
    Private Sound11 As String
    Private Sound12 As String
    Private Sound13 As String
    Private Sound14 As String
    Private Sound15 As String
    Private Sound16 As String
    Private Sound17 As String
    Private Sound18 As String
    Private Sound19 As String
    Private Sound20 As String
    Private Sound21 As String
    Private Sound22 As String
    Private Sound23 As String
    Private Sound24 As String
    Private Sound25 As String
    Private Sound26 As String
    Private Sound27 As String
    Private Sound28 As String
    Private Sound29 As String
    Private Sound30 As String

    Private Weiter1 As String
    Private Weiter2 As String
    Private Weiter3 As String
    Private Weiter4 As String
    Private Weiter5 As String
    Private Weiter6 As String
    Private Weiter7 As String
    Private Weiter8 As String
    Private Weiter9 As String
    Private Weiter10 As String
    Private Weiter11 As String
    Private Weiter12 As String
    Private Weiter13 As String
    Private Weiter14 As String
    Private Weiter15 As String
    Private Weiter16 As String
    Private Weiter17 As String
    Private Weiter18 As String
    Private Weiter19 As String
    Private Weiter20 As String
    Private Weiter21 As String
    Private Weiter22 As String
    Private Weiter23 As String
    Private Weiter24 As String
    Private Weiter25 As String
    Private Weiter26 As String
    Private Weiter27 As String
    Private Weiter28 As String
    Private Weiter29 As String
    Private Weiter30 As String

    Private Prüf As Boolean
    Private CheckFehlertext As Boolean
    Private CheckClearA As Boolean
    Private CheckClearB As Boolean
    Private SoundCheck As Boolean
    Private Zurück As Boolean
    ''' <summary>
    ''' Exit flag for the draw loop in Random. Random sets it False, and only Zufallsverteilung1 can
    ''' end the loop, so that method has to set it True for an accepted draw.
    ''' </summary>
    Private Check As Boolean
    Private Prüfeingabe As Boolean

    Private ZahlA1 As Boolean
    Private ZahlA2 As Boolean
    Private ZahlA3 As Boolean
    Private ZahlA4 As Boolean
    Private ZahlA5 As Boolean
    Private ZahlA6 As Boolean
    Private ZahlA7 As Boolean
    Private ZahlA8 As Boolean
    Private ZahlA9 As Boolean

    Private ZahlB1 As Boolean
    Private ZahlB2 As Boolean
    Private ZahlB3 As Boolean
    Private ZahlB4 As Boolean
    Private ZahlB5 As Boolean
    Private ZahlB6 As Boolean
    Private ZahlB7 As Boolean
    Private ZahlB8 As Boolean
    Private ZahlB9 As Boolean

    Private CheckA As Boolean
    Private CheckB As Boolean
    Private Ergebnismenue As Boolean
    Private CheckErgebnis As Boolean

    Private leicht As Boolean
    Private mittel As Boolean
    Private schwer As Boolean

    Private CheckSchreibErgebnis As Boolean

    Private Checkname As Boolean
    Private Checklevel As Boolean
    Private CheckStart As Boolean

    Private Übergabe As Boolean

    ''' <summary>
    ''' While True, NameEingeben skips loading Name.jpg and only plays the spoken prompt; Starten
    ''' sets it True.
    ''' </summary>
    Private IsWithoutPicture As Boolean


    ''' <summary>
    ''' Binds to the ANSI export sndPlaySoundA of winmm.dll. Ansi marshalling converts the path to
    ''' the system code page, so characters such as the ü in the prompt file name must exist in that
    ''' code page. A nonzero result means success; the caller here ignores it.
    ''' </summary>
    Public Declare Ansi Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment, because dialogs such as OpenFileDialog and
    ''' FontDialog depend on COM.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Application.Run shows the form and runs its message loop, so Main returns only after the
        ' form closes.
        Application.Run(New WordTrainerForm)

    End Sub
    ''' <summary>
    ''' Resets score counters, flags and control state for a new session, then runs the startup
    ''' chain LaufwerkSuchen, kategoriensuche, NameEingeben. NameEingeben acts only when Richtigzahl
    ''' is 0, so zeroing Richtigzahl here is what makes the name prompt appear.
    ''' </summary>
    Public Sub Starten()
        Fehlerzahl = 0
        Richtigzahl = 0
        ListBox2.Visible = False
        ListBox1.Visible = False
        Prüfeingabe = False
        picWort.Visible = False

        MatchCounter = 1
        LineTotal = 0
        Antwortzahl = 0
        Fehlergrenze = 0

        'Laufwerk
        Korrekturschritt = 0
        ' Initial root only; the LaufwerkSuchen call at the end of this method replaces it before
        ' any file is opened.
        Laufwerk = "C:\"


        Gegenstand = ""
        Checkname = True

        'Ergebnismenü
        Ergebnismenue = False

        CheckClearA = False
        CheckClearB = False

        CheckA = True
        CheckB = True
        CheckFehlertext = False

        IsWithoutPicture = True

        ZahlA1 = True
        ZahlA2 = True
        ZahlA3 = True
        ZahlA4 = True
        ZahlA5 = True
        ZahlA6 = True
        ZahlA7 = True
        ZahlA8 = True
        ZahlA9 = True

        ZahlB1 = True
        ZahlB2 = True
        ZahlB3 = True
        ZahlB4 = True
        ZahlB5 = True
        ZahlB6 = True
        ZahlB7 = True
        ZahlB8 = True
        ZahlB9 = True

        Prüf = False
        CheckSchreibErgebnis = False

        ' Difficulty starts at the first of three levels; after this reset exactly one of leicht,
        ' mittel and schwer is True.
        leicht = True
        mittel = False
        schwer = False


        SoundCheck = True

        ItemIndex = 0
        MatchCounter = 1
        Antwortzahl = 0
        Pass = 0

        ' Only slots 1 to 8 are cleared. Random overwrites slots 1 to AnzahlItems anyway, so older
        ' values survive only in slots above both 8 and the next AnzahlItems.
        Gegenstand1 = ""
        Gegenstand2 = ""
        Gegenstand3 = ""
        Gegenstand4 = ""
        Gegenstand5 = ""
        Gegenstand6 = ""
        Gegenstand7 = ""
        Gegenstand8 = ""

        txtWort.Enabled = True
        txtWort.Visible = True

        SoundCheck = True
        CurrentSelection = "Obst"


        ListBox1.Items.Clear()

        Controls.Add(txtWort)

        AddHandler txtWort.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf keypressed)

        ' Must stay last: it sets Laufwerk, reads the category file and prompts for a name, and
        ' each of these relies on the resets above.
        LaufwerkSuchen()
    End Sub
    ''' <summary>
    ''' Fills word slots 1 to AnzahlItems with one accepted draw each, keeping each slot's picture
    ''' in step. It then starts the matching step through Wort_Bild_Zuordnung with ItemIndex 1 and
    ''' an empty result box. With AnzahlItems 0 the loop is skipped and only the matching step runs.
    ''' </summary>
    Public Sub Random()
        For Zähler = 1 To AnzahlItems
            Check = False
            Gegenstand = ""
            ' Draws are repeated until Zufallsverteilung1 sets Check to True; a rejected draw
            ' stores nothing in the slots.
            While Not Check
                Zufallsverteilung1()
            End While

            ' There is no Case Else: for Zähler above 30 the draw still happens but its result is
            ' stored nowhere.
            Select Case Zähler
                Case 1
                    Gegenstand1 = Gegenstand
                    ' GegenstandBild is copied along with Gegenstand, so a slot's word and its picture
                    ' always come from the same accepted draw.
                    Bild1 = GegenstandBild
                Case 2
                    Gegenstand2 = Gegenstand
                    Bild2 = GegenstandBild
                Case 3
                    Gegenstand3 = Gegenstand
                    Bild3 = GegenstandBild
                Case 4
                    Gegenstand4 = Gegenstand
                    Bild4 = GegenstandBild
                Case 5
                    Gegenstand5 = Gegenstand
                    Bild5 = GegenstandBild
                Case 6
                    Gegenstand6 = Gegenstand
                    Bild6 = GegenstandBild
                Case 7
                    Gegenstand7 = Gegenstand
                    Bild7 = GegenstandBild
                Case 8
                    Gegenstand8 = Gegenstand
                    Bild8 = GegenstandBild
                Case 9
                    Gegenstand9 = Gegenstand
                    Bild9 = GegenstandBild
                Case 10
                    Gegenstand10 = Gegenstand
                    Bild10 = GegenstandBild
                Case 11
                    Gegenstand11 = Gegenstand
                    Bild11 = GegenstandBild
                Case 12
                    Gegenstand12 = Gegenstand
                    Bild12 = GegenstandBild
                Case 13
                    Gegenstand13 = Gegenstand
                    Bild13 = GegenstandBild
                Case 14
                    Gegenstand14 = Gegenstand
                    Bild14 = GegenstandBild
                Case 15
                    Gegenstand15 = Gegenstand
                    Bild15 = GegenstandBild
                Case 16
                    Gegenstand16 = Gegenstand
                    Bild16 = GegenstandBild
                Case 17
                    Gegenstand17 = Gegenstand
                    Bild17 = GegenstandBild
                Case 18
                    Gegenstand18 = Gegenstand
                    Bild18 = GegenstandBild
                Case 19
                    Gegenstand19 = Gegenstand
                    Bild19 = GegenstandBild
                Case 20
                    Gegenstand20 = Gegenstand
                    Bild20 = GegenstandBild
                Case 21
                    Gegenstand21 = Gegenstand
                    Bild21 = GegenstandBild
                Case 22
                    Gegenstand22 = Gegenstand
                    Bild22 = GegenstandBild
                Case 23
                    Gegenstand23 = Gegenstand
                    Bild23 = GegenstandBild
                Case 24
                    Gegenstand24 = Gegenstand
                    Bild24 = GegenstandBild
                Case 25
                    Gegenstand25 = Gegenstand
                    Bild25 = GegenstandBild
                Case 26
                    Gegenstand26 = Gegenstand
                    Bild26 = GegenstandBild
                Case 27
                    Gegenstand27 = Gegenstand
                    Bild27 = GegenstandBild
                Case 28
                    Gegenstand28 = Gegenstand
                    Bild28 = GegenstandBild
                Case 29
                    Gegenstand29 = Gegenstand
                    Bild29 = GegenstandBild
                Case 30
                    Gegenstand30 = Gegenstand
                    Bild30 = GegenstandBild
            End Select
        Next Zähler

        ' When Richtigzahl is above 0, Wort_Bild_Zuordnung runs here and again just below, so it
        ' is called twice in total; when Richtigzahl is 0 it runs once.
        If Richtigzahl > 0 Then

            ItemIndex = 1
            txtErgebnis.Text = ""
            Wort_Bild_Zuordnung()

        End If

        ItemIndex = 1
        txtErgebnis.Text = ""
        Wort_Bild_Zuordnung()
    End Sub
    ''' <summary>
    ''' Prompts for a learner's name only at the start of a run, while no right answers have been
    ''' counted; otherwise it changes nothing.
    ''' </summary>
    Public Sub NameEingeben()
        If Richtigzahl = 0 Then

            If Not IsWithoutPicture Then
                ' The path is the drive root plus a fixed folder, e.g. "D:\" gives
                ' "D:\VTTN\Org\Name.jpg". Image.FromFile throws if the file is missing.
                picWort.Image = Image.FromFile(Laufwerk + "VTTN\Org\Name.jpg")
            End If
            ' Flag 1 is SND_ASYNC, so playback starts and the call returns at once without
            ' blocking the UI thread.
            sndPlaySound(Laufwerk + "VTTN\Org\NamenEingebenSchüler.wav", 1)
            ' Name entry starts from an empty text box with ItemIndex at 1 and Gegenstand cleared.
            CheckStart = True
            Checkname = True
            Gegenstand = ""
            ItemIndex = 1
            txtWort.Text = ""


        End If

    End Sub



    ''' <summary>
    ''' Reads Kat2.txt line by line and puts each of the first 20 lines into SelectionItem1 to
    ''' SelectionItem20 in order, making that menu item visible. Example: a three-line file sets
    ''' SelectionItem1 to SelectionItem3 and leaves Kategorienmenge at 3; an empty file sets none
    ''' and leaves 0. Menu items past the line count are not touched here. It ends by calling
    ''' NameEingeben.
    ''' </summary>
    Public Sub kategoriensuche()

        ListBox1.Items.Clear()
        ItemIndex = 0
        ' File number 1 is fixed, so FileOpen throws if number 1 is still open. A missing file
        ' also raises an exception; it is not caught here and leaves Starten.
        FileOpen(1, Laufwerk + "VTTN\B\Kat2.txt", OpenMode.Input)
        CurrentSelection = "Obst"
        ' EOF is checked before each LineInput, so an empty file reads no lines.
        Do While Not EOF(1)
            Zeile = LineInput(1)

            ' ItemIndex counts from 0, so line n goes to SelectionItem n+1. Lines from the 21st on
            ' match no case and are only counted.
            Select Case ItemIndex
                Case 0
                    SelectionItem1.Text = Zeile
                    SelectionItem1.Visible = True
                Case 1
                    SelectionItem2.Text = Zeile
                    SelectionItem2.Visible = True
                Case 2
                    SelectionItem3.Text = Zeile
                    SelectionItem3.Visible = True
                Case 3
                    SelectionItem4.Text = Zeile
                    SelectionItem4.Visible = True
                Case 4
                    SelectionItem5.Text = Zeile
                    SelectionItem5.Visible = True
                Case 5
                    SelectionItem6.Text = Zeile
                    SelectionItem6.Visible = True
                Case 6
                    SelectionItem7.Text = Zeile
                    SelectionItem7.Visible = True
                Case 7
                    SelectionItem8.Text = Zeile
                    SelectionItem8.Visible = True
                Case 8
                    SelectionItem9.Text = Zeile
                    SelectionItem9.Visible = True
                Case 9
                    SelectionItem10.Text = Zeile
                    SelectionItem10.Visible = True
                Case 10
                    SelectionItem11.Text = Zeile
                    SelectionItem11.Visible = True
                Case 11
                    SelectionItem12.Text = Zeile
                    SelectionItem12.Visible = True
                Case 12
                    SelectionItem13.Text = Zeile
                    SelectionItem13.Visible = True
                Case 13
                    SelectionItem14.Text = Zeile
                    SelectionItem14.Visible = True
                Case 14
                    SelectionItem15.Text = Zeile
                    SelectionItem15.Visible = True
                Case 15
                    SelectionItem16.Text = Zeile
                    SelectionItem16.Visible = True
                Case 16
                    SelectionItem17.Text = Zeile
                    SelectionItem17.Visible = True
                Case 17
                    SelectionItem18.Text = Zeile
                    SelectionItem18.Visible = True
                Case 18
                    SelectionItem19.Text = Zeile
                    SelectionItem19.Visible = True
                Case 19
                    SelectionItem20.Text = Zeile
                    SelectionItem20.Visible = True
            End Select
            ItemIndex = ItemIndex + 1
        Loop
        ' Closing here frees file number 1 before NameEingeben runs and before any later access
        ' uses that number.
        FileClose(1)
        ' ItemIndex now equals the number of lines read, since it grows by one per line.
        Kategorienmenge = ItemIndex

        ' NameEingeben sets ItemIndex to 1 when Richtigzahl is 0, so the line count has to be
        ' saved in Kategorienmenge before this call.
        NameEingeben()

    End Sub

    ''' <summary>
    ''' Takes the drive root from the current working directory and then starts the category load.
    ''' The first three characters give a root like "D:\" only when the directory begins with a
    ''' drive letter, e.g. "D:\Programme\VTTN" becomes "D:\".
    ''' </summary>
    Public Sub LaufwerkSuchen()

        ' CurDir returns the process working directory, which need not be the program's folder, so
        ' starting the program from another directory changes which drive is used.
        Laufwerk = CurDir()
        Laufwerk = Strings.Left(Laufwerk, 3)

        kategoriensuche()

    End Sub


End Class
