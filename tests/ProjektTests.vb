Imports SytaTia

Public Class ProjektTests

    <Fact>
    Public Sub NeuesProjektFuelltDieEingabe()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")

        Assert.NotNull(PROJEKTNEW)
        Assert.Equal(1, form.DataGridView2.Rows.Count)
        Assert.Equal(200, CInt(form.TextBoxALP2.Text))
        Assert.Equal(100, CInt(form.TextBoxALP3.Text))
        Assert.Equal(0.0001, CDbl(form.TextBoxALP4.Text))
    End Sub

End Class
