' Builds a word list for the chosen category and an image path for each word, then hides a button
' and calls Random. SucheInhalte compares CurrentSelection against fixed category names and writes
' the matching words into the numbered Inhalt fields and their count into AnzahlItems. A loop then
' copies each of the first AnzahlItems words into the matching Vorrat field. For each non-empty
' word it also builds the matching InhaltBild path from Laufwerk, the category and the word. State
' passes only through form fields, so CurrentSelection and Laufwerk must be set before the call.
Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slots past the chosen category's count are neither cleared nor overwritten. After switching
    ''' from Tiere (21 words) to Obst (10 words), Inhalt11 to Inhalt21 and the matching Vorrat and
    ''' InhaltBild fields still hold Tiere values; only the first AnzahlItems slots belong to the
    ''' current selection.
    ''' </summary>
    Sub SucheInhalte()
        ' The category tests are separate If blocks, not an ElseIf chain, but each compares
        ' against a different literal, so at most one block runs. If none matches, AnzahlItems and
        ' the Inhalt slots keep their values from the previous call, and the loop rebuilds paths
        ' from those old words under the new category name.
        If CurrentSelection = "Obst" Then
            Inhalt1 = "Ananas"
            Inhalt2 = "Apfel"
            Inhalt3 = "Apfelsine"
            Inhalt4 = "Aprikose"
            Inhalt5 = "Banane"
            Inhalt6 = "Birne"
            Inhalt7 = "Kirsche"
            Inhalt8 = "Kiwi"
            Inhalt9 = "Weintrauben"
            Inhalt10 = "Zitrone"
            ' AnzahlItems is set by hand and must equal the number of slots assigned in the same
            ' block. A larger count makes the loop read slots this block did not set, and a
            ' smaller one leaves words out of Vorrat and InhaltBild.
            AnzahlItems = 10
        End If
        If CurrentSelection = "Farben" Then
            Inhalt1 = "blau"
            Inhalt2 = "braun"
            Inhalt3 = "gelb"
            Inhalt4 = "grün"
            Inhalt5 = "lila"
            Inhalt6 = "orange"
            Inhalt7 = "rosa"
            Inhalt8 = "rot"
            Inhalt9 = "schwarz"
            Inhalt10 = "weiß"
            AnzahlItems = 10
        End If
        If CurrentSelection = "Tiere" Then
            Inhalt1 = "Adler"
            Inhalt2 = "Affe"
            Inhalt3 = "Bär"
            Inhalt4 = "Büffel"
            Inhalt5 = "Elefant"
            Inhalt6 = "Ente"
            Inhalt7 = "Fisch"
            Inhalt8 = "Gans"
            Inhalt9 = "Giraffe"
            Inhalt10 = "Kuh"
            Inhalt11 = "Lama"
            Inhalt12 = "Affe"
            Inhalt13 = "Murmeltier"
            Inhalt14 = "Nashorn"
            Inhalt15 = "Pferd"
            Inhalt16 = "Schaf"
            Inhalt17 = "Schmetterling"
            Inhalt18 = "Schwein"
            Inhalt19 = "Seestern"
            Inhalt20 = "Spinne"
            Inhalt21 = "Tiger"
            ' Tiere is the longest list, so the loop runs indexes 0 to 20 and Case 20 is the
            ' highest case these categories reach. Cases 21 to 29 run only for a count above 21. A
            ' count above 30 would produce indexes with no matching Case, and those slots would
            ' stay unset.
            AnzahlItems = 21
        End If
        If CurrentSelection = "Computer" Then
            Inhalt1 = "CD"
            Inhalt2 = "Diskette"
            Inhalt3 = "Monitor"
            Inhalt4 = "Tastatur"
            AnzahlItems = 4
        End If
        If CurrentSelection = "Haushalt" Then
            Inhalt1 = "Bad"
            Inhalt2 = "Bügeleisen"
            Inhalt3 = "Eimer"
            Inhalt4 = "Gießkanne"
            Inhalt5 = "Glühlampe"
            Inhalt6 = "Küchenmaschine"
            Inhalt7 = "Schlafzimmer"
            Inhalt8 = "Toaster"
            Inhalt9 = "Uhr"
            Inhalt10 = "Werkzeug"
            Inhalt11 = "Wohnzimmer"
            AnzahlItems = 11
        End If
        If CurrentSelection = "Gemüse" Then
            Inhalt1 = "Erbsen"
            Inhalt2 = "Gurken"
            Inhalt3 = "Kohl"
            Inhalt4 = "Kürbis"
            Inhalt5 = "Pilze"
            Inhalt6 = "Tomaten"
            Inhalt7 = "Zucchini"
            Inhalt8 = "Zwiebeln"
            AnzahlItems = 8
        End If
        If CurrentSelection = "Blumen" Then
            Inhalt1 = "Gerbera"
            Inhalt2 = "Gänseblümchen"
            Inhalt3 = "Lilien"
            Inhalt4 = "Magnolie"
            Inhalt5 = "Margeriten"
            Inhalt6 = "Rose"
            Inhalt7 = "Seerose"
            Inhalt8 = "Sonnenblumen"
            AnzahlItems = 8
        End If
        ' The category name is used verbatim as a folder name in the image paths, spaces and plus
        ' sign included, so these words resolve under Laufwerk followed by VTTN\B\Speisen +
        ' Getränke\.
        If CurrentSelection = "Speisen + Getränke" Then
            Inhalt1 = "Bier"
            Inhalt2 = "Brot"
            Inhalt3 = "Cola"
            Inhalt4 = "Ei"
            Inhalt5 = "Eis"
            Inhalt6 = "Ingwer"
            Inhalt7 = "Milch"
            Inhalt8 = "Orangensaft"
            Inhalt9 = "Spiegelei"
            Inhalt10 = "Tee"
            Inhalt11 = "Wein"
            Inhalt12 = "Wurst"
            ' Zwiebeln also appears under Gemüse, but the category is part of the path, so the two
            ' entries map to different files: VTTN\B\Gemüse\Zwiebeln.jpg and VTTN\B\Speisen +
            ' Getränke\Zwiebeln.jpg.
            Inhalt13 = "Zwiebeln"
            AnzahlItems = 13
        End If
        If CurrentSelection = "Zahlen" Then
            Inhalt1 = "eins"
            Inhalt2 = "zwei"
            Inhalt3 = "drei"
            Inhalt4 = "vier"
            Inhalt5 = "fünf"
            Inhalt6 = "sechs"
            Inhalt7 = "sieben"
            Inhalt8 = "acht"
            Inhalt9 = "neun"
            AnzahlItems = 9
        End If

        ' The loop index is zero-based and the slots are one-based: Case n reads slot n + 1. For
        ' "Computer" (4 words), indexes 0 to 3 fill InhaltBild1 to InhaltBild4. Because
        ' ItemIndex is a field, it holds AnzahlItems once the loop ends, for example 4.
        For ItemIndex = 0 To AnzahlItems - 1
            ' Each Case pairs index n with the fields numbered n + 1, and the thirty Cases differ
            ' only in that number, so a change to the path format or the copy step must be
            ' repeated in every one of them.
            Select Case ItemIndex
                Case 0
                    ' The Vorrat copy happens before the empty check, so an empty word still
                    ' copies an empty string into its Vorrat field even though its InhaltBild slot
                    ' is skipped.
                    Vorrat1 = Inhalt1
                    ' An empty word gets no path, and its InhaltBild slot keeps whatever value it
                    ' held before.
                    If Inhalt1 = "" Then Continue For
                    ' For Obst, Inhalt1 is Ananas, so the result is Laufwerk followed by
                    ' VTTN\B\Obst\Ananas.jpg. No separator is inserted after Laufwerk, so the
                    ' joined text is a well-formed path only if Laufwerk already ends with one.
                    InhaltBild1 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt1 + ".jpg"
                Case 1
                    Vorrat2 = Inhalt2
                    If Inhalt2 = "" Then Continue For
                    InhaltBild2 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt2 + ".jpg"
                Case 2
                    Vorrat3 = Inhalt3
                    If Inhalt3 = "" Then Continue For
                    InhaltBild3 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt3 + ".jpg"
                Case 3
                    Vorrat4 = Inhalt4
                    If Inhalt4 = "" Then Continue For
                    InhaltBild4 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt4 + ".jpg"
                Case 4
                    Vorrat5 = Inhalt5
                    If Inhalt5 = "" Then Continue For
                    InhaltBild5 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt5 + ".jpg"
                Case 5
                    Vorrat6 = Inhalt6
                    If Inhalt6 = "" Then Continue For
                    InhaltBild6 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt6 + ".jpg"
                Case 6
                    Vorrat7 = Inhalt7
                    If Inhalt7 = "" Then Continue For
                    InhaltBild7 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt7 + ".jpg"
                Case 7
                    Vorrat8 = Inhalt8
                    If Inhalt8 = "" Then Continue For
                    InhaltBild8 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt8 + ".jpg"
                Case 8
                    Vorrat9 = Inhalt9
                    If Inhalt9 = "" Then Continue For
                    InhaltBild9 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt9 + ".jpg"
                Case 9
                    Vorrat10 = Inhalt10
                    If Inhalt10 = "" Then Continue For
                    InhaltBild10 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt10 + ".jpg"
                Case 10
                    Vorrat11 = Inhalt11
                    If Inhalt11 = "" Then Continue For
                    InhaltBild11 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt11 + ".jpg"
                Case 11
                    Vorrat12 = Inhalt12
                    If Inhalt12 = "" Then Continue For
                    InhaltBild12 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt12 + ".jpg"
                Case 12
                    Vorrat13 = Inhalt13
                    If Inhalt13 = "" Then Continue For
                    InhaltBild13 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt13 + ".jpg"
                Case 13
                    Vorrat14 = Inhalt14
                    If Inhalt14 = "" Then Continue For
                    InhaltBild14 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt14 + ".jpg"
                Case 14
                    Vorrat15 = Inhalt15
                    If Inhalt15 = "" Then Continue For
                    InhaltBild15 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt15 + ".jpg"
                Case 15
                    Vorrat16 = Inhalt16
                    If Inhalt16 = "" Then Continue For
                    InhaltBild16 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt16 + ".jpg"
                Case 16
                    Vorrat17 = Inhalt17
                    If Inhalt17 = "" Then Continue For
                    InhaltBild17 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt17 + ".jpg"
                Case 17
                    Vorrat18 = Inhalt18
                    If Inhalt18 = "" Then Continue For
                    InhaltBild18 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt18 + ".jpg"
                Case 18
                    Vorrat19 = Inhalt19
                    If Inhalt19 = "" Then Continue For
                    InhaltBild19 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt19 + ".jpg"
                Case 19
                    Vorrat20 = Inhalt20
                    If Inhalt20 = "" Then Continue For
                    InhaltBild20 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt20 + ".jpg"
                Case 20
                    Vorrat21 = Inhalt21
                    If Inhalt21 = "" Then Continue For
                    ' This is the last Case reached for Tiere, the largest category; after it
                    ' runs, ItemIndex ends at 21 and control leaves the loop.
                    InhaltBild21 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt21 + ".jpg"
                Case 21
                    Vorrat22 = Inhalt22
                    If Inhalt22 = "" Then Continue For
                    InhaltBild22 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt22 + ".jpg"
                Case 22
                    Vorrat23 = Inhalt23
                    If Inhalt23 = "" Then Continue For
                    InhaltBild23 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt23 + ".jpg"
                Case 23
                    Vorrat24 = Inhalt24
                    If Inhalt24 = "" Then Continue For
                    InhaltBild24 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt24 + ".jpg"
                Case 24
                    Vorrat25 = Inhalt25
                    If Inhalt25 = "" Then Continue For
                    InhaltBild25 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt25 + ".jpg"
                Case 25
                    Vorrat26 = Inhalt26
                    If Inhalt26 = "" Then Continue For
                    InhaltBild26 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt26 + ".jpg"
                Case 26
                    Vorrat27 = Inhalt27
                    If Inhalt27 = "" Then Continue For
                    InhaltBild27 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt27 + ".jpg"
                Case 27
                    Vorrat28 = Inhalt28
                    If Inhalt28 = "" Then Continue For
                    InhaltBild28 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt28 + ".jpg"
                Case 28
                    Vorrat29 = Inhalt29
                    If Inhalt29 = "" Then Continue For
                    InhaltBild29 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt29 + ".jpg"
                Case 29
                    Vorrat30 = Inhalt30
                    If Inhalt30 = "" Then Continue For
                    InhaltBild30 = Laufwerk + "VTTN\B\" + CurrentSelection + "\" + Inhalt30 + ".jpg"
            End Select
        Next
        ' The button is hidden after the loop whatever the selection was, including when no
        ' category matched and the slots still hold earlier values.
        cmdButton1.Hide()
        ' Random is called last, after the Vorrat and InhaltBild slots for the current list are
        ' set, so anything it reads from them reflects this selection up to AnzahlItems.
        Random()
    End Sub
End Class
