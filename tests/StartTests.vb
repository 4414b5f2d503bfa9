Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub Start_ZeigtBildUndLaedtDieThemenInsAuswahlmenue()
        Using Form = Gezeigt()
            Assert.NotNull(Form.picWort.Image)
            Form.cmdButton1.PerformClick()
            ' Only the visible entries count, in menu order, so items the form keeps hidden are
            ' left out of the comparison.
            Dim Themen = Form.MenuItem17.MenuItems.Cast(Of MenuItem)().Where(Function(m) m.Visible).Select(Function(m) m.Text)
            Assert.Equal({"Obst", "Farben", "Tiere", "Computer", "Haushalt", "Gemüse", "Blumen", "Speisen + Getränke", "Zahlen"}, Themen)
        End Using
    End Sub
End Class
