' Exports a category listing and drives the steps of a word-picture trainer form. The export reads
' up to 20 category names from A:\Kat.txt and finds the .jpg files in each category's folder under
' E:\EN\B. For each category it adds a header, numbered G entries holding the file names without
' extension, an AnzahlItems count and an "End if" line to ListBox2. It then writes ListBox2's
' items to A:\Kategorien und Inhalte.txt. The button handler picks SucheInhalte, Starten, Ergebnis
' or Wort_Bild_Zuordnung from the form's flags and the ItemIndex and AnzahlItems counters, and
' ItemIndex is also overwritten by the export. The remaining menu handlers set single flags or are
' empty.
Imports Microsoft.VisualBasic
Imports System.Media
Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region " Erstellten Code "
    'Anzahl der Items in der ListBox

#End Region

    ''' <summary>
    ''' Passwort() runs first, and the rest of the click happens only if sound then holds the
    ''' expected value; otherwise neither ListBox2 nor any file is touched. The work runs in three
    ''' passes in a fixed order: category lines go into Weiter1..Weiter20, each name becomes a block
    ''' of lines in ListBox2, and the list is written out. The output file is built only from
    ''' ListBox2's items, so any extra item added there is exported too.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' Declared as Object, so the comparisons with "" and the Len and Left calls on the String
        ' that Dir returns are late-bound.
        Dim Datei As Object
        Passwort()
        If sound = "<PASSWORD>" Then
            Laufwerk = InputBox("Laufwerk", "Bitte geben Sie das Laufwerk ein.")
            ' ItemIndex counts the lines read and picks the Weiter field to fill. LineTotal starts
            ' at 1, so it ends one above the line count: a three-line file leaves ItemIndex at 3
            ' and LineTotal at 4.
            ItemIndex = 0
            LineTotal = 1
            CurrentSelection = "fruit"
            ' A second export in the same session starts again from an empty list and empty
            ' category fields.
            ListBox2.Items.Clear()
            ' The slot just after the last line read stays empty. The second loop reaches that
            ' slot, because LineTotal runs one past the number of lines.
            Weiter1 = "" : Weiter2 = "" : Weiter3 = "" : Weiter4 = "" : Weiter5 = "" : Weiter6 = "" : Weiter7 = ""
            Weiter8 = "" : Weiter9 = "" : Weiter10 = "" : Weiter11 = "" : Weiter12 = "" : Weiter13 = "" : Weiter14 = ""
            Weiter15 = "" : Weiter16 = "" : Weiter17 = "" : Weiter18 = "" : Weiter19 = "" : Weiter20 = ""
            ' FileOpen raises an error if A:\Kat.txt cannot be opened, and nothing in this handler
            ' catches it, so the click ends with ListBox2 already cleared but not refilled.
            FileOpen(1, "A:\Kat.txt", OpenMode.Input)

            ' Each pass reads one line, and LineInput drops the line ending. Lines after the
            ' twentieth match no Case and are discarded, but ItemIndex and LineTotal still advance
            ' for them.
            While Not EOF(1)
                Zeile = LineInput(1)
                Select Case ItemIndex
                    Case 0
                        Weiter1 = Zeile
                    Case 1
                        Weiter2 = Zeile
                    Case 2
                        Weiter3 = Zeile
                    Case 3
                        Weiter4 = Zeile
                    Case 4
                        Weiter5 = Zeile
                    Case 5
                        Weiter6 = Zeile
                    Case 6
                        Weiter7 = Zeile
                    Case 7
                        Weiter8 = Zeile
                    Case 8
                        Weiter9 = Zeile
                    Case 9
                        Weiter10 = Zeile
                    Case 10
                        Weiter11 = Zeile
                    Case 11
                        Weiter12 = Zeile
                    Case 12
                        Weiter13 = Zeile
                    Case 13
                        Weiter14 = Zeile
                    Case 14
                        Weiter15 = Zeile
                    Case 15
                        Weiter16 = Zeile
                    Case 16
                        Weiter17 = Zeile
                    Case 17
                        Weiter18 = Zeile
                    Case 18
                        Weiter19 = Zeile
                    Case 19
                        Weiter20 = Zeile
                End Select
                ItemIndex = ItemIndex + 1
                LineTotal = LineTotal + 1
            End While
            ' File number 1 is reused for the output file below, so it has to be closed here
            ' before it is opened again.
            FileClose(1)
            ' Runs from 1 to LineTotal, one more than the number of lines read. With three lines,
            ' index 4 reads the cleared Weiter4, so a header with an empty name, "If Auswahl =
            ' then", is added and the folder scan is skipped for that index. An empty Kat.txt
            ' gives only that one header.
            For ItemIndex = 1 To LineTotal
                If ItemIndex = 1 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter1 & " then")
                    CurrentSelection = Weiter1
                End If
                If ItemIndex = 2 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter2 & " then")
                    CurrentSelection = Weiter2
                End If

                If ItemIndex = 3 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter3 & " then")
                    CurrentSelection = Weiter3
                End If
                If ItemIndex = 4 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter4 & " then")
                    CurrentSelection = Weiter4
                End If
                If ItemIndex = 5 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter5 & " then")
                    CurrentSelection = Weiter5
                End If
                If ItemIndex = 6 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter6 & " then")
                    CurrentSelection = Weiter6
                End If
                If ItemIndex = 7 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter7 & " then")
                    CurrentSelection = Weiter7
                End If
                If ItemIndex = 8 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter8 & " then")
                    CurrentSelection = Weiter8
                End If
                If ItemIndex = 9 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter9 & " then")
                    CurrentSelection = Weiter9
                End If
                If ItemIndex = 10 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter10 & " then")
                    CurrentSelection = Weiter10
                End If
                If ItemIndex = 11 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter11 & " then")
                    CurrentSelection = Weiter11
                End If
                If ItemIndex = 12 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter12 & " then")
                    CurrentSelection = Weiter12
                End If

                If ItemIndex = 13 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter13 & " then")
                    CurrentSelection = Weiter13
                End If
                If ItemIndex = 14 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter14 & " then")
                    CurrentSelection = Weiter14
                End If
                If ItemIndex = 15 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter15 & " then")
                    CurrentSelection = Weiter15
                End If
                If ItemIndex = 16 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter16 & " then")
                    CurrentSelection = Weiter16
                End If
                If ItemIndex = 17 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter17 & " then")
                    CurrentSelection = Weiter17
                End If
                If ItemIndex = 18 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter18 & " then")
                    CurrentSelection = Weiter18
                End If
                If ItemIndex = 19 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter19 & " then")
                    CurrentSelection = Weiter19
                End If
                If ItemIndex = 20 Then
                    ListBox2.Items.Add("If Auswahl = " & Weiter20 & " then")
                    CurrentSelection = Weiter20
                End If
                ' Shows each category name in a message box, so the user dismisses one dialog per
                ' index, including a blank one for the index after the last name.
                MsgBox(CurrentSelection)
                If CurrentSelection = "" Then
                    ListBox2.Items.Remove(ListBox2.Items.Count)
                End If

                ' MatchCounter counts the passes of the Dir loop below and chooses the G number.
                ' It starts at 1 because G1 comes from the first Dir call, made outside the loop.
                MatchCounter = 1
                If CurrentSelection <> "" Then
                    ' Dir with a pattern returns the first matching file name without its folder,
                    ' or "" when nothing matches. Later Dir() calls with no argument continue the
                    ' same search, in the order the file system returns entries.
                    Datei = Dir("E:\EN\B\" + CurrentSelection + "\" + "*.jpg")
                    ' Cutting 4 characters removes ".jpg". For example, "apple.jpg" (9 characters)
                    ' becomes "apple". A folder with no .jpg gives an empty name and an empty G1.
                    If Datei <> "" Then Vorrat1 = Strings.Left(Datei, Len(Datei) - 4) Else Vorrat1 = ""
                    MsgBox(Datei)

                    ' Items.Add returns the new item's index, and this test converts it to
                    ' Boolean, so the block runs when that index is non-zero. The header added
                    ' just before it puts G1 at index 1 or later.
                    If ListBox2.Items.Add("G1 = " & Vorrat1) Then
                        ' Each pass fetches the next name and stores it as entry
                        ' G(MatchCounter+1), so G2 through G30 come from this loop. Files after
                        ' the thirtieth match no Case and are not listed, but they still raise
                        ' MatchCounter. The pass in which Dir returns "" also increments
                        ' MatchCounter before the loop ends.
                        Do While Datei <> ""
                            Datei = Dir()
                            Select Case MatchCounter
                                Case 1
                                    If Datei <> "" Then
                                        ' Only this case shows a message box, so of the names
                                        ' found by the loop only the second file of each folder is
                                        ' announced.
                                        MsgBox(Datei)
                                        Inhalt2 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Inhalt2 <> "" Then
                                            ListBox2.Items.Add("G2 = " & Inhalt2)
                                        End If
                                    End If
                                Case 2
                                    If Datei <> "" Then
                                        Vorrat3 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat3 <> "" Then
                                            ListBox2.Items.Add("G3 = " & Vorrat3)
                                        End If
                                    End If
                                Case 3
                                    If Datei <> "" Then
                                        Vorrat4 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat4 <> "" Then
                                            ListBox2.Items.Add("G4 = " & Vorrat4)
                                        End If
                                    End If
                                Case 4
                                    If Datei <> "" Then
                                        Vorrat5 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat5 <> "" Then
                                            ListBox2.Items.Add("G5 = " & Vorrat5)
                                        End If
                                    End If
                                Case 5
                                    If Datei <> "" Then
                                        Vorrat6 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat6 <> "" Then
                                            ListBox2.Items.Add("G6 = " & Vorrat6)
                                        End If
                                    End If
                                Case 6
                                    If Datei <> "" Then
                                        Vorrat7 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat7 <> "" Then
                                            ListBox2.Items.Add("G7 = " & Vorrat7)
                                        End If
                                    End If
                                Case 7
                                    If Datei <> "" Then
                                        Vorrat8 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat8 <> "" Then
                                            ListBox2.Items.Add("G8 = " & Vorrat8)
                                        End If
                                    End If
                                Case 8
                                    If Datei <> "" Then
                                        Vorrat9 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat9 <> "" Then
                                            ListBox2.Items.Add("G9 = " & Vorrat9)
                                        End If
                                    End If
                                Case 9
                                    If Datei <> "" Then
                                        Vorrat10 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat10 <> "" Then
                                            ListBox2.Items.Add("G10 = " & Vorrat10)
                                        End If
                                    End If
                                Case 10
                                    If Datei <> "" Then
                                        Vorrat11 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat11 <> "" Then
                                            ListBox2.Items.Add("G11 = " & Vorrat11)
                                        End If
                                    End If

                                Case 11
                                    If Datei <> "" Then
                                        Inhalt12 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Inhalt12 <> "" Then
                                            ListBox2.Items.Add("G12 = " & Inhalt12)
                                        End If
                                    End If
                                Case 12
                                    If Datei <> "" Then
                                        Vorrat13 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat13 <> "" Then
                                            ListBox2.Items.Add("G13 = " & Vorrat13)
                                        End If
                                    End If
                                Case 13
                                    If Datei <> "" Then
                                        Vorrat14 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat14 <> "" Then
                                            ListBox2.Items.Add("G14 = " & Vorrat14)
                                        End If
                                    End If
                                Case 14
                                    If Datei <> "" Then
                                        Vorrat15 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat15 <> "" Then
                                            ListBox2.Items.Add("G15 = " & Vorrat15)
                                        End If
                                    End If
                                Case 15
                                    If Datei <> "" Then
                                        Vorrat16 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat16 <> "" Then
                                            ListBox2.Items.Add("G16 = " & Vorrat16)
                                        End If
                                    End If
                                Case 16
                                    If Datei <> "" Then
                                        Vorrat17 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat17 <> "" Then
                                            ListBox2.Items.Add("G17 = " & Vorrat17)
                                        End If
                                    End If
                                Case 17
                                    If Datei <> "" Then
                                        Vorrat18 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat18 <> "" Then
                                            ListBox2.Items.Add("G18 = " & Vorrat18)
                                        End If
                                    End If
                                Case 18
                                    If Datei <> "" Then
                                        Vorrat19 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat19 <> "" Then
                                            ListBox2.Items.Add("G19 = " & Vorrat19)
                                        End If
                                    End If
                                Case 19
                                    If Datei <> "" Then
                                        Vorrat20 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat20 <> "" Then
                                            ListBox2.Items.Add("G20 = " & Vorrat20)
                                        End If
                                    End If
                                Case 20
                                    If Datei <> "" Then
                                        Vorrat21 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat21 <> "" Then
                                            ListBox2.Items.Add("G21 = " & Vorrat21)
                                        End If
                                    End If
                                Case 21
                                    If Datei <> "" Then
                                        Inhalt22 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Inhalt22 <> "" Then
                                            ListBox2.Items.Add("G22 = " & Inhalt22)
                                        End If
                                    End If
                                Case 22
                                    If Datei <> "" Then
                                        Vorrat23 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat23 <> "" Then
                                            ListBox2.Items.Add("G23 = " & Vorrat23)
                                        End If

                                    End If
                                Case 23
                                    If Datei <> "" Then
                                        Vorrat24 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat24 <> "" Then
                                            ListBox2.Items.Add("G24 = " & Vorrat24)
                                        End If
                                    End If
                                Case 24
                                    If Datei <> "" Then
                                        Vorrat25 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat25 <> "" Then
                                            ListBox2.Items.Add("G25 = " & Vorrat25)
                                        End If
                                    End If
                                Case 25
                                    If Datei <> "" Then
                                        Vorrat26 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat26 <> "" Then
                                            ListBox2.Items.Add("G26 = " & Vorrat26)
                                        End If
                                    End If
                                Case 26
                                    If Datei <> "" Then
                                        Vorrat27 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat27 <> "" Then
                                            ListBox2.Items.Add("G27 = " & Vorrat27)
                                        End If
                                    End If
                                Case 27
                                    If Datei <> "" Then
                                        Vorrat28 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat28 <> "" Then
                                            ListBox2.Items.Add("G28 = " & Vorrat28)
                                        End If
                                    End If
                                Case 28
                                    If Datei <> "" Then
                                        Vorrat29 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat29 <> "" Then
                                            ListBox2.Items.Add("G29 = " & Vorrat29)
                                        End If
                                    End If
                                Case 29
                                    If Datei <> "" Then
                                        Vorrat30 = Strings.Left(Datei, Len(Datei) - 4)
                                        If Vorrat30 <> "" Then
                                            ListBox2.Items.Add("G30 = " & Vorrat30)
                                        End If
                                    End If
                            End Select
                            MatchCounter = MatchCounter + 1
                        Loop

                        ' MatchCounter - 1 equals the number of .jpg files found. With a.jpg,
                        ' b.jpg and c.jpg, G1 is a, passes 1 and 2 add b and c, and pass 3 gets ""
                        ' and leaves MatchCounter at 4, giving 3. An empty folder skips the loop
                        ' and gives 0. Str puts a leading space before non-negative numbers, so
                        ' the line reads "AnzahlItems =  3".
                        ListBox2.Items.Add("AnzahlItems = " & Str(MatchCounter - 1))
                        ' Closes the block opened by the category header, so each scanned category
                        ' produces a header, its G lines, the count line and "End if", in that
                        ' order.
                        ListBox2.Items.Add("End if")
                    End If

                End If
            Next
            ' Output mode creates the file or overwrites an existing one, so each export replaces
            ' the previous listing completely.
            FileOpen(1, "A:\Kategorien und Inhalte.txt", OpenMode.Output)
            ' Stops at Count - 2, so the last list item is never written. When Kat.txt has fewer
            ' than 20 lines, that item is the empty-name header added for the index after the last
            ' category. A list with a single item writes nothing, leaving an empty file.
            For ItemIndex = 0 To ListBox2.Items.Count - 2
                ' Setting SelectedIndex moves ListBox2's visible selection and raises
                ' SelectedIndexChanged whenever the index changes. When the loop ends, ItemIndex
                ' holds Count - 1, the value cmdButton1_Click_1 later compares with AnzahlItems.
                ListBox2.SelectedIndex = ItemIndex
                Zeile = ListBox2.SelectedItem
                ' WriteLine puts each string in double quotes followed by a line break, so the
                ' file holds quoted lines rather than the bare list text.
                WriteLine(1, Zeile)
            Next
            FileClose(1)

        End If
    End Sub


    ''' <summary>
    ''' Every click hides the button and shows txtWort before any branch is taken. A set
    ''' CheckErgebnis is handled first: it is reset and SucheInhalte runs, and the branch below then
    ''' reads the flags as SucheInhalte left them. With Prüf and Ergebnismenue both False, the click
    ''' calls Starten. Otherwise, while CheckErgebnis is False, it calls Ergebnis when ItemIndex
    ''' equals AnzahlItems and Wort_Bild_Zuordnung for any other index.
    ''' </summary>
    Public Sub cmdButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdButton1.Click
        cmdButton1.Hide()
        txtWort.Show()
        If CheckErgebnis = True Then
            CheckErgebnis = False
            SucheInhalte()

        End If
        If Prüf = False And Ergebnismenue = False Then
            cmdButton1.Hide()
            CheckErgebnis = False
            Starten()

        Else
            ' Unless SucheInhalte sets CheckErgebnis again, this test passes even on a click that
            ' began with it True. Such a click runs SucheInhalte and then Ergebnis or
            ' Wort_Bild_Zuordnung.
            If CheckErgebnis = False Then
                ' ItemIndex is the same field that the export in MenuItem19_Click leaves at
                ' ListBox2's item count minus one, so running the export between steps changes
                ' which call this comparison selects.
                If ItemIndex = AnzahlItems Then
                    Ergebnis()
                Else
                    Wort_Bild_Zuordnung()
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Clears the Prüfeingabe flag and has no other effect.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Prüfeingabe = False

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so this declaration ties it to no event. Clicks on MenuItem21 reach
    ''' MenuItem21_Click_1 instead.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Handles MenuItem2.Click with an empty body, so clicking that menu item has no effect.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click


    End Sub

    ''' <summary>
    ''' Clears IsWithoutPicture and makes picWort visible in the same click, so the flag and the
    ''' picture box change together.
    ''' </summary>
    Private Sub MenuItem21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        IsWithoutPicture = False
        picWort.Visible = True
    End Sub

    ''' <summary>
    ''' Empty, but the export in MenuItem19_Click still raises this event each time it sets
    ''' ListBox2.SelectedIndex, so code added here would run once per exported line.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub
End Class
