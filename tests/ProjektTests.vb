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

    ''' <summary>
    ''' A value typed into an input grid is stored: under Mono the page's Enter, raised again when
    ''' the edit ends, must not reload the grid before the cell is stored.
    ''' </summary>
    <Fact>
    Public Sub EingabeInDerTabelleWirdGespeichert()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        form.DataGridView1.Focus()
        Application.DoEvents()
        form.DataGridView1.CurrentCell = form.DataGridView1(3, 0)
        form.DataGridView1.BeginEdit(True)
        Application.DoEvents()
        form.DataGridView1.EditingControl.Text = "20"
        form.DataGridView1.EndEdit()
        Application.DoEvents()

        Assert.Equal(20.0, PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT(0))
        Assert.Equal("20", form.DataGridView1(3, 0).Value.ToString())
    End Sub
End Class
