Imports System.Reflection
Imports Xunit

' The form's state is shared by its one file number and the data drive: the tests run one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real form as Main does: created and shown from the data drive "/", then moved on by
''' its own handlers.
''' </summary>
Module Formular
    Public Function Gezeigt() As WordTrainerForm
        ChDir("/")
        Dim Form As New WordTrainerForm
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Start, then the name and Enter: the first word of Obst is asked.</summary>
    Public Function Angemeldet(ByVal Name As String) As WordTrainerForm
        Dim Form = Gezeigt()
        Form.cmdButton1.PerformClick()
        Eingabe(Form, Name)
        Return Form
    End Function

    ''' <summary>Answers each word right and clicks on, until the button shows the score; returns the answers.</summary>
    Public Function Runde(ByVal Form As WordTrainerForm) As Integer
        Dim Antworten = 0
        Do
            Assert.InRange(Antworten, 0, 10)
            Eingabe(Form, Feld(Form, "Gegenstand"))
            Antworten += 1
            Form.cmdButton1.PerformClick()
        Loop Until Form.cmdButton1.Text.EndsWith("richtig!")
        Return Antworten
    End Function

    ''' <summary>Types the text into the word box and presses Enter.</summary>
    Public Sub Eingabe(ByVal Form As WordTrainerForm, ByVal Text As String)
        Form.txtWort.Text = Text
        Form.keypressed(Form.txtWort, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' Runs the step and closes the modal dialog that it opens, as Cancel does; tells whether one
    ''' was open.
    ''' </summary>
    Public Function MitDialog(ByVal Form As WordTrainerForm, ByVal Schritt As Action) As Boolean
        Dim Offen = False
        Dim Uhr As New Timer With {.Interval = 300}
        AddHandler Uhr.Tick, Sub()
                                 Dim Dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot Form AndAlso f.Visible)
                                 If Dialog IsNot Nothing Then
                                     Offen = True
                                     Uhr.Stop()
                                     Dialog.Close()
                                 End If
                             End Sub
        Uhr.Start()
        Schritt()
        Uhr.Dispose()
        Return Offen
    End Function

    ''' <summary>What the learner hears: the word being asked, or any other field of the form.</summary>
    Public Function Feld(ByVal Form As WordTrainerForm, ByVal Name As String) As Object
        Return GetType(WordTrainerForm).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
    End Function
End Module
