Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the word list for the topic in CurrentSelection, builds one picture path per word,
    ''' hides the start button and then calls Random. Slots past AnzahlItems are not cleared. After
    ''' a 21-word topic, choosing a 10-word one leaves slots 11 to 21 holding the old words, and the
    ''' loop below never reads them.
    ''' </summary>
    Sub SucheInhalte()
        ' Each topic string must match the caller's text exactly, because it is also used
        ' unchanged as the picture folder name. "Speisen + Getränke" therefore needs a folder with
        ' that exact name, spaces and plus sign included. If no topic matches, AnzahlItems keeps
        ' its previous value. On a first call that value is 0, so no paths are built.
        If CurrentSelection = "Obst" Then
            ' Each word becomes a file name as written, so umlauts and ß must match the picture
            ' files on disk.
            CategoryName1 = "Ananas"
            CategoryName2 = "Apfel"
            CategoryName3 = "Apfelsine"
            CategoryName4 = "Aprikose"
            CategoryName5 = "Banane"
            CategoryName6 = "Birne"
            CategoryName7 = "Kirsche"
            CategoryName8 = "Kiwi"
            CategoryName9 = "Weintrauben"
            CategoryName10 = "Zitrone"
            ' AnzahlItems must equal the number of slots filled above. A higher value builds paths
            ' from leftover or empty slots, and a lower one drops words from the round.
            AnzahlItems = 10
        End If
        If CurrentSelection = "Farben" Then
            CategoryName1 = "blau"
            CategoryName2 = "braun"
            CategoryName3 = "gelb"
            CategoryName4 = "grün"
            CategoryName5 = "lila"
            CategoryName6 = "orange"
            CategoryName7 = "rosa"
            CategoryName8 = "rot"
            CategoryName9 = "schwarz"
            CategoryName10 = "weiß"
            AnzahlItems = 10
        End If
        ' This is the longest list at 21 words. The slots go up to 30, so a topic can grow to 30
        ' words before the Select below stops matching indexes.
        If CurrentSelection = "Tiere" Then
            CategoryName1 = "Adler"
            CategoryName2 = "Affe"
            CategoryName3 = "Bär"
            CategoryName4 = "Büffel"
            CategoryName5 = "Elefant"
            CategoryName6 = "Ente"
            CategoryName7 = "Fisch"
            CategoryName8 = "Gans"
            CategoryName9 = "Giraffe"
            CategoryName10 = "Kuh"
            CategoryName11 = "Lama"
            CategoryName12 = "Affe"
            CategoryName13 = "Murmeltier"
            CategoryName14 = "Nashorn"
            CategoryName15 = "Pferd"
            CategoryName16 = "Schaf"
            CategoryName17 = "Schmetterling"
            CategoryName18 = "Schwein"
            CategoryName19 = "Seestern"
            CategoryName20 = "Spinne"
            CategoryName21 = "Tiger"
            AnzahlItems = 21
        End If
        If CurrentSelection = "Computer" Then
            CategoryName1 = "CD"
            CategoryName2 = "Diskette"
            CategoryName3 = "Monitor"
            CategoryName4 = "Tastatur"
            AnzahlItems = 4
        End If
        If CurrentSelection = "Haushalt" Then
            CategoryName1 = "Bad"
            CategoryName2 = "Bügeleisen"
            CategoryName3 = "Eimer"
            CategoryName4 = "Gießkanne"
            CategoryName5 = "Glühlampe"
            CategoryName6 = "Küchenmaschine"
            CategoryName7 = "Schlafzimmer"
            CategoryName8 = "Toaster"
            CategoryName9 = "Uhr"
            CategoryName10 = "Werkzeug"
            CategoryName11 = "Wohnzimmer"
            AnzahlItems = 11
        End If
        If CurrentSelection = "Gemüse" Then
            CategoryName1 = "Erbsen"
            CategoryName2 = "Gurken"
            CategoryName3 = "Kohl"
            CategoryName4 = "Kürbis"
            CategoryName5 = "Pilze"
            CategoryName6 = "Tomaten"
            CategoryName7 = "Zucchini"
            CategoryName8 = "Zwiebeln"
            AnzahlItems = 8
        End If
        If CurrentSelection = "Blumen" Then
            CategoryName1 = "Gerbera"
            CategoryName2 = "Gänseblümchen"
            CategoryName3 = "Lilien"
            CategoryName4 = "Magnolie"
            CategoryName5 = "Margeriten"
            CategoryName6 = "Rose"
            CategoryName7 = "Seerose"
            CategoryName8 = "Sonnenblumen"
            AnzahlItems = 8
        End If
        If CurrentSelection = "Speisen + Getränke" Then
            CategoryName1 = "Bier"
            CategoryName2 = "Brot"
            CategoryName3 = "Cola"
            CategoryName4 = "Ei"
            CategoryName5 = "Eis"
            CategoryName6 = "Ingwer"
            CategoryName7 = "Milch"
            CategoryName8 = "Orangensaft"
            CategoryName9 = "Spiegelei"
            CategoryName10 = "Tee"
            CategoryName11 = "Wein"
            CategoryName12 = "Wurst"
            CategoryName13 = "Zwiebeln"
            AnzahlItems = 13
        End If
        If CurrentSelection = "Zahlen" Then
            CategoryName1 = "eins"
            CategoryName2 = "zwei"
            CategoryName3 = "drei"
            CategoryName4 = "vier"
            CategoryName5 = "fünf"
            CategoryName6 = "sechs"
            CategoryName7 = "sieben"
            CategoryName8 = "acht"
            CategoryName9 = "neun"
            AnzahlItems = 9
        End If

        ' The loop index is zero-based and the slots are one-based: Case n reads slot n + 1. For
        ' "Computer" (4 words), indexes 0 to 3 fill PicturePool1 to PicturePool4. Because
        ' ItemIndex is a field, it holds AnzahlItems once the loop ends, for example 4.
        For ItemIndex = 0 To AnzahlItems - 1
            Select Case ItemIndex
                Case 0
                    ' The label is copied before the empty check, so a blank word still overwrites
                    ' the label from an earlier topic.
                    GroupLabel1 = CategoryName1
                    ' An empty word gets no path, and its PicturePool slot keeps whatever value it
                    ' held before.
                    If CategoryName1 = "" Then Continue For
                    ' Laufwerk is concatenated with no separator, so it must end in a backslash.
                    ' With topic "Obst" and word "Apfel", the path becomes Laufwerk +
                    ' "VTTN\B\Obst\Apfel.jpg".
                    PicturePool1 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName1 + ".jpg"
                Case 1
                    GroupLabel2 = CategoryName2
                    If CategoryName2 = "" Then Continue For
                    PicturePool2 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName2 + ".jpg"
                Case 2
                    GroupLabel3 = CategoryName3
                    If CategoryName3 = "" Then Continue For
                    PicturePool3 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName3 + ".jpg"
                Case 3
                    GroupLabel4 = CategoryName4
                    If CategoryName4 = "" Then Continue For
                    PicturePool4 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName4 + ".jpg"
                Case 4
                    GroupLabel5 = CategoryName5
                    If CategoryName5 = "" Then Continue For
                    PicturePool5 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName5 + ".jpg"
                Case 5
                    GroupLabel6 = CategoryName6
                    If CategoryName6 = "" Then Continue For
                    PicturePool6 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName6 + ".jpg"
                Case 6
                    GroupLabel7 = CategoryName7
                    If CategoryName7 = "" Then Continue For
                    PicturePool7 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName7 + ".jpg"
                Case 7
                    GroupLabel8 = CategoryName8
                    If CategoryName8 = "" Then Continue For
                    PicturePool8 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName8 + ".jpg"
                Case 8
                    GroupLabel9 = CategoryName9
                    If CategoryName9 = "" Then Continue For
                    PicturePool9 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName9 + ".jpg"
                Case 9
                    GroupLabel10 = CategoryName10
                    If CategoryName10 = "" Then Continue For
                    PicturePool10 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName10 + ".jpg"
                Case 10
                    GroupLabel11 = CategoryName11
                    If CategoryName11 = "" Then Continue For
                    PicturePool11 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName11 + ".jpg"
                Case 11
                    GroupLabel12 = CategoryName12
                    If CategoryName12 = "" Then Continue For
                    PicturePool12 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName12 + ".jpg"
                Case 12
                    GroupLabel13 = CategoryName13
                    If CategoryName13 = "" Then Continue For
                    PicturePool13 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName13 + ".jpg"
                Case 13
                    GroupLabel14 = CategoryName14
                    If CategoryName14 = "" Then Continue For
                    PicturePool14 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName14 + ".jpg"
                Case 14
                    GroupLabel15 = CategoryName15
                    If CategoryName15 = "" Then Continue For
                    PicturePool15 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName15 + ".jpg"
                Case 15
                    GroupLabel16 = CategoryName16
                    If CategoryName16 = "" Then Continue For
                    PicturePool16 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName16 + ".jpg"
                Case 16
                    GroupLabel17 = CategoryName17
                    If CategoryName17 = "" Then Continue For
                    PicturePool17 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName17 + ".jpg"
                Case 17
                    GroupLabel18 = CategoryName18
                    If CategoryName18 = "" Then Continue For
                    PicturePool18 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName18 + ".jpg"
                Case 18
                    GroupLabel19 = CategoryName19
                    If CategoryName19 = "" Then Continue For
                    PicturePool19 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName19 + ".jpg"
                Case 19
                    GroupLabel20 = CategoryName20
                    If CategoryName20 = "" Then Continue For
                    PicturePool20 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName20 + ".jpg"
                Case 20
                    GroupLabel21 = CategoryName21
                    If CategoryName21 = "" Then Continue For
                    PicturePool21 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName21 + ".jpg"
                Case 21
                    GroupLabel22 = CategoryName22
                    If CategoryName22 = "" Then Continue For
                    PicturePool22 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName22 + ".jpg"
                Case 22
                    GroupLabel23 = CategoryName23
                    If CategoryName23 = "" Then Continue For
                    PicturePool23 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName23 + ".jpg"
                Case 23
                    GroupLabel24 = CategoryName24
                    If CategoryName24 = "" Then Continue For
                    PicturePool24 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName24 + ".jpg"
                Case 24
                    GroupLabel25 = CategoryName25
                    If CategoryName25 = "" Then Continue For
                    PicturePool25 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName25 + ".jpg"
                Case 25
                    GroupLabel26 = CategoryName26
                    If CategoryName26 = "" Then Continue For
                    PicturePool26 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName26 + ".jpg"
                Case 26
                    GroupLabel27 = CategoryName27
                    If CategoryName27 = "" Then Continue For
                    PicturePool27 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName27 + ".jpg"
                Case 27
                    GroupLabel28 = CategoryName28
                    If CategoryName28 = "" Then Continue For
                    PicturePool28 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName28 + ".jpg"
                Case 28
                    GroupLabel29 = GroupName29
                    If GroupName29 = "" Then Continue For
                    PicturePool29 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + GroupName29 + ".jpg"
                Case 29
                    GroupLabel30 = CategoryName30
                    If CategoryName30 = "" Then Continue For
                    PicturePool30 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + CategoryName30 + ".jpg"
            End Select
        Next
        ' These two calls run only after the loop, so every slot below AnzahlItems has been
        ' refreshed before Random is called. They also run when no topic matched.
        cmdButton1.Hide()
        Random()
    End Sub
End Class
