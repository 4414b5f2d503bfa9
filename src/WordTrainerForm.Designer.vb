Option Explicit On 

Imports System
Imports System.ComponentModel


Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> Public Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.picWort = New System.Windows.Forms.PictureBox
        Me.txtWort = New System.Windows.Forms.TextBox
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuExitItem = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.SelectionItem1 = New System.Windows.Forms.MenuItem
        Me.SelectionItem2 = New System.Windows.Forms.MenuItem
        Me.SelectionItem3 = New System.Windows.Forms.MenuItem
        Me.SelectionItem4 = New System.Windows.Forms.MenuItem
        Me.SelectionItem5 = New System.Windows.Forms.MenuItem
        Me.SelectionItem6 = New System.Windows.Forms.MenuItem
        Me.SelectionItem7 = New System.Windows.Forms.MenuItem
        Me.SelectionItem8 = New System.Windows.Forms.MenuItem
        Me.SelectionItem9 = New System.Windows.Forms.MenuItem
        Me.SelectionItem10 = New System.Windows.Forms.MenuItem
        Me.SelectionItem11 = New System.Windows.Forms.MenuItem
        Me.SelectionItem12 = New System.Windows.Forms.MenuItem
        Me.SelectionItem13 = New System.Windows.Forms.MenuItem
        Me.SelectionItem14 = New System.Windows.Forms.MenuItem
        Me.SelectionItem15 = New System.Windows.Forms.MenuItem
        Me.SelectionItem16 = New System.Windows.Forms.MenuItem
        Me.SelectionItem17 = New System.Windows.Forms.MenuItem
        Me.SelectionItem18 = New System.Windows.Forms.MenuItem
        Me.SelectionItem19 = New System.Windows.Forms.MenuItem
        Me.SelectionItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuErgebnisÖffnen = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHintergrund = New System.Windows.Forms.MenuItem
        Me.mnuSchrift = New System.Windows.Forms.MenuItem
        Me.mnuFont = New System.Windows.Forms.MenuItem
        Me.mnuSchriftFarbe = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.mnuImpressum = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.txtErgebnis = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.cmdButton1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'picWort
        '
        Me.picWort.AccessibleRole = System.Windows.Forms.AccessibleRole.Graphic
        Me.picWort.BackColor = System.Drawing.Color.Transparent
        Me.picWort.Location = New System.Drawing.Point(120, 24)
        Me.picWort.Name = "picWort"
        Me.picWort.Size = New System.Drawing.Size(664, 424)
        Me.picWort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picWort.TabIndex = 0
        Me.picWort.TabStop = False
        '
        'txtWort
        '
        Me.txtWort.BackColor = System.Drawing.SystemColors.WindowText
        Me.txtWort.Font = New System.Drawing.Font("Arial Black", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWort.ForeColor = System.Drawing.Color.White
        Me.txtWort.Location = New System.Drawing.Point(128, 480)
        Me.txtWort.Name = "txtWort"
        Me.txtWort.Size = New System.Drawing.Size(688, 60)
        Me.txtWort.TabIndex = 1
        Me.txtWort.Text = ""
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem17, Me.MenuItem4, Me.MenuItem8, Me.MenuItem2, Me.MenuItem15, Me.mnuImpressum, Me.MenuItem19, Me.MenuItem13, Me.MenuItem9})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExitItem})
        Me.MenuItem1.Text = "&Datei"
        '
        'mnuExitItem
        '
        Me.mnuExitItem.Index = 0
        Me.mnuExitItem.Text = "&Beenden"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 1
        Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SelectionItem1, Me.SelectionItem2, Me.SelectionItem3, Me.SelectionItem4, Me.SelectionItem5, Me.SelectionItem6, Me.SelectionItem7, Me.SelectionItem8, Me.SelectionItem9, Me.SelectionItem10, Me.SelectionItem11, Me.SelectionItem12, Me.SelectionItem13, Me.SelectionItem14, Me.SelectionItem15, Me.SelectionItem16, Me.SelectionItem17, Me.SelectionItem18, Me.SelectionItem19, Me.SelectionItem20})
        Me.MenuItem17.Text = "&Auswahl"
        '
        'SelectionItem1
        '
        Me.SelectionItem1.Index = 0
        Me.SelectionItem1.Text = ""
        Me.SelectionItem1.Visible = False
        '
        'SelectionItem2
        '
        Me.SelectionItem2.Index = 1
        Me.SelectionItem2.Text = ""
        Me.SelectionItem2.Visible = False
        '
        'SelectionItem3
        '
        Me.SelectionItem3.Index = 2
        Me.SelectionItem3.Text = ""
        Me.SelectionItem3.Visible = False
        '
        'SelectionItem4
        '
        Me.SelectionItem4.Index = 3
        Me.SelectionItem4.Text = ""
        Me.SelectionItem4.Visible = False
        '
        'SelectionItem5
        '
        Me.SelectionItem5.Index = 4
        Me.SelectionItem5.Text = ""
        Me.SelectionItem5.Visible = False
        '
        'SelectionItem6
        '
        Me.SelectionItem6.Index = 5
        Me.SelectionItem6.Text = ""
        Me.SelectionItem6.Visible = False
        '
        'SelectionItem7
        '
        Me.SelectionItem7.Index = 6
        Me.SelectionItem7.Text = ""
        Me.SelectionItem7.Visible = False
        '
        'SelectionItem8
        '
        Me.SelectionItem8.Index = 7
        Me.SelectionItem8.Text = ""
        Me.SelectionItem8.Visible = False
        '
        'SelectionItem9
        '
        Me.SelectionItem9.Index = 8
        Me.SelectionItem9.Text = ""
        Me.SelectionItem9.Visible = False
        '
        'SelectionItem10
        '
        Me.SelectionItem10.Index = 9
        Me.SelectionItem10.Text = ""
        Me.SelectionItem10.Visible = False
        '
        'SelectionItem11
        '
        Me.SelectionItem11.Index = 10
        Me.SelectionItem11.Text = ""
        Me.SelectionItem11.Visible = False
        '
        'SelectionItem12
        '
        Me.SelectionItem12.Index = 11
        Me.SelectionItem12.Text = ""
        Me.SelectionItem12.Visible = False
        '
        'SelectionItem13
        '
        Me.SelectionItem13.Index = 12
        Me.SelectionItem13.Text = ""
        Me.SelectionItem13.Visible = False
        '
        'SelectionItem14
        '
        Me.SelectionItem14.Index = 13
        Me.SelectionItem14.Text = ""
        Me.SelectionItem14.Visible = False
        '
        'SelectionItem15
        '
        Me.SelectionItem15.Index = 14
        Me.SelectionItem15.Text = ""
        Me.SelectionItem15.Visible = False
        '
        'SelectionItem16
        '
        Me.SelectionItem16.Index = 15
        Me.SelectionItem16.Text = ""
        Me.SelectionItem16.Visible = False
        '
        'SelectionItem17
        '
        Me.SelectionItem17.Index = 16
        Me.SelectionItem17.Text = ""
        Me.SelectionItem17.Visible = False
        '
        'SelectionItem18
        '
        Me.SelectionItem18.Index = 17
        Me.SelectionItem18.Text = ""
        Me.SelectionItem18.Visible = False
        '
        'SelectionItem19
        '
        Me.SelectionItem19.Index = 18
        Me.SelectionItem19.Text = ""
        Me.SelectionItem19.Visible = False
        '
        'SelectionItem20
        '
        Me.SelectionItem20.Index = 19
        Me.SelectionItem20.Text = ""
        Me.SelectionItem20.Visible = False
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem20})
        Me.MenuItem4.Text = "&Level"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "&leicht"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "&mittel"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "&schwer"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 3
        Me.MenuItem20.Text = "&ohne Korrektur"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem10, Me.MenuItem11, Me.mnuErgebnisÖffnen})
        Me.MenuItem8.Text = "&Ergebnisse"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem14})
        Me.MenuItem3.Text = "&Kontrolle"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.Text = "&Einblenden"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "&Ausblenden"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "&Speichern"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "&Drucken"
        '
        'mnuErgebnisÖffnen
        '
        Me.mnuErgebnisÖffnen.Index = 3
        Me.mnuErgebnisÖffnen.Text = "Ö&ffnen"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHintergrund, Me.mnuSchrift, Me.MenuItem21})
        Me.MenuItem2.Text = "Forma&t"
        '
        'mnuHintergrund
        '
        Me.mnuHintergrund.Index = 0
        Me.mnuHintergrund.Text = "&Hintergrund"
        '
        'mnuSchrift
        '
        Me.mnuSchrift.Index = 1
        Me.mnuSchrift.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFont, Me.mnuSchriftFarbe})
        Me.mnuSchrift.Text = "Schrif&t"
        '
        'mnuFont
        '
        Me.mnuFont.Index = 0
        Me.mnuFont.Text = "&Zeichen"
        '
        'mnuSchriftFarbe
        '
        Me.mnuSchriftFarbe.Index = 1
        Me.mnuSchriftFarbe.Text = "&Farbe"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 2
        Me.MenuItem21.Text = "&mit Bild"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 5
        Me.MenuItem15.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16, Me.MenuItem18})
        Me.MenuItem15.Text = "&Sound"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 0
        Me.MenuItem16.Text = "&Ein"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "&Aus"
        '
        'mnuImpressum
        '
        Me.mnuImpressum.Index = 6
        Me.mnuImpressum.Text = "&Impressum"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 7
        Me.MenuItem19.Text = "Neue Inhalte einfüge"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 8
        Me.MenuItem13.Text = ""
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 9
        Me.MenuItem9.Text = ""
        '
        'txtErgebnis
        '
        Me.txtErgebnis.AcceptsReturn = True
        Me.txtErgebnis.Location = New System.Drawing.Point(256, 104)
        Me.txtErgebnis.Multiline = True
        Me.txtErgebnis.Name = "txtErgebnis"
        Me.txtErgebnis.Size = New System.Drawing.Size(48, 40)
        Me.txtErgebnis.TabIndex = 2
        Me.txtErgebnis.Text = ""
        Me.txtErgebnis.Visible = False
        '
        'Timer1
        '
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Zeile"
        '
        'ListBox1
        '
        Me.ListBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.List
        Me.ListBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ListBox1.Location = New System.Drawing.Point(144, 32)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(440, 316)
        Me.ListBox1.TabIndex = 3
        '
        'PrintDocument2
        '
        '
        'ListBox2
        '
        Me.ListBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.List
        Me.ListBox2.Location = New System.Drawing.Point(208, 40)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.ScrollAlwaysVisible = True
        Me.ListBox2.Size = New System.Drawing.Size(352, 342)
        Me.ListBox2.TabIndex = 4
        Me.ListBox2.Visible = False
        '
        'cmdButton1
        '
        Me.cmdButton1.AccessibleName = "Start-Button / Dieses Programm wurde von A. Muster 2006 geschrieben. Keine Haftu" & _
            "ng f"
        Me.cmdButton1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdButton1.ForeColor = System.Drawing.Color.Yellow
        Me.cmdButton1.Location = New System.Drawing.Point(0, 472)
        Me.cmdButton1.Name = "cmdButton1"
        Me.cmdButton1.Size = New System.Drawing.Size(960, 96)
        Me.cmdButton1.TabIndex = 0
        Me.cmdButton1.Text = "Start"
        Me.cmdButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WordTrainerForm
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(976, 617)
        Me.Controls.Add(Me.cmdButton1)
        Me.Controls.Add(Me.txtWort)
        Me.Controls.Add(Me.txtErgebnis)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.picWort)
        Me.Controls.Add(Me.ListBox1)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "WordTrainerForm"
        Me.Text = "Wortschatz"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
