Imports VB = Microsoft.VisualBasic

Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Handlers 5 to 20 all repeat the same steps, so a change to one must be made in all of them.
    ''' </summary>
    Public Sub mnuAuswahl5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem5.Click

        CurrentSelection = SelectionItem5.Text
        ' Set to True for every menu pick, whichever word was chosen.
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        ' The chosen word is stored and shown on the button before SucheInhalte runs.
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem6.Click

        CurrentSelection = SelectionItem6.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem7.Click

        CurrentSelection = SelectionItem7.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem8.Click

        CurrentSelection = SelectionItem8.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem9.Click

        CurrentSelection = SelectionItem9.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem10.Click

        CurrentSelection = SelectionItem10.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem11.Click

        CurrentSelection = SelectionItem11.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem12.Click

        CurrentSelection = SelectionItem12.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem13.Click

        CurrentSelection = SelectionItem13.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem14.Click

        CurrentSelection = SelectionItem14.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem15.Click

        CurrentSelection = SelectionItem15.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem16.Click

        CurrentSelection = SelectionItem16.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem17.Click

        CurrentSelection = SelectionItem17.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem18.Click

        CurrentSelection = SelectionItem18.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem19.Click

        CurrentSelection = SelectionItem19.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub mnuAuswahl20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionItem20.Click

        CurrentSelection = SelectionItem20.Text
        CheckErgebnis = True 'Der User hat die richtige Ubersetzung gewählt
        cmdButton1.Text = CurrentSelection
        cmdButton1.Focus()
        SucheInhalte()

    End Sub

    Private Sub frmWortVTTN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' CurDir() returns the process working directory, which can differ from the program folder
        ' when started from a shortcut or another folder.
        ' Keeps the first three characters, including the trailing backslash, so file paths are
        ' appended directly. Example: "D:\Apps\Trainer" gives "D:\". A path without a drive
        ' letter, such as "\\server\share", gives "\\s".
        Laufwerk = VB.Left(CurDir(), 3)

        ' Image.FromFile throws if the file is missing, and the file stays locked while the image
        ' is in use.
        picWort.Image = Image.FromFile(Laufwerk & "VTTN\Org\Start.jpg")
        ListBox2.Visible = False

        ' Plays whatever the SoundCheck setting is, because this runs before any menu choice can
        ' change it.
        sndPlaySound(Laufwerk & "VTTN\Org\Intro.wav", 1)

    End Sub

    Private Sub mnuFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFont.Click
        ' The dialog result is not checked. On Cancel, Font keeps its prior value, so both
        ' controls get the font they already had.
        FontDialog1.ShowDialog()
        ' The button and the text box always get the same font.
        cmdButton1.Font = FontDialog1.Font
        txtWort.Font = FontDialog1.Font
    End Sub

    Public Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click

        ' Only sets the flag. Nothing here plays or stops a sound.
        SoundCheck = True

    End Sub

    Public Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click

        ' Only clears the flag. The intro sound started in Load keeps playing.
        SoundCheck = False

    End Sub

    Private Sub picWort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWort.Click

    End Sub

    Public Sub Passwort()

        ' The entered text is stored in the sound field. On Cancel, InputBox returns an empty
        ' string, and that counts as a non-matching entry.
        sound = InputBox("Passwort", "Bitte geben Sie das Passwort ein.")

        If sound <> "smile107" Then

            Starten()

        End If


    End Sub

End Class
