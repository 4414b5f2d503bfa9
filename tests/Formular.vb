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

    ''' <summary>Types the text into the word box and presses Enter.</summary>
    Public Sub Eingabe(ByVal Form As WordTrainerForm, ByVal Text As String)
        Form.txtWort.Text = Text
        Form.keypressed(Form.txtWort, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>What the learner hears: the word being asked, or any other field of the form.</summary>
    Public Function Feld(ByVal Form As WordTrainerForm, ByVal Name As String) As Object
        Return GetType(WordTrainerForm).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
    End Function
End Module
