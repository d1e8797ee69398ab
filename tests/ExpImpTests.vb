Imports System.IO
Imports SytaTia

Public Class ExpImpTests

    ''' <summary>
    ''' The example input sits four directories above the test binary's base directory; the path is
    ''' resolved once for every test in the class.
    ''' </summary>
    Private Shared ReadOnly Beispiel As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "examples", "Beispiel.txt"))

    ''' <summary>
    ''' Fills the sub-objects of PROJEKTNEW.Eingabedaten from a file, so PROJEKTNEW must already
    ''' exist, as ObjektProjektNew makes it.
    ''' </summary>
    Private Shared Sub Importieren(form As ProjektMaske, datei As String)
        Dim e = PROJEKTNEW.Eingabedaten
        ExpImpModuleOut.lese_aus_file(form, datei, e.Berechnungsverfahren, e.Pfahleigenschaften.Pfahlsektion, e.Pfahleigenschaften.PfahlMaterial,
                                      e.Bodenschicht, e.Bodenschicht.AxialeTragfaehigkeit, e.Bodenschicht.Verformung,
                                      e.FaelleBelastung, e.FaelleBelastung.AxialStatischLast, e.FaelleBelastung.LateralStatischLast)
    End Sub

    ''' <summary>
    ''' Writes back to text exactly the sub-objects that Importieren fills, so a round trip compares
    ''' like with like.
    ''' </summary>
    Private Shared Function Exportieren() As String
        Dim e = PROJEKTNEW.Eingabedaten
        Return ExpImpModuleOut.ExportierenEingabedaten(e.Berechnungsverfahren, e.Pfahleigenschaften.Pfahlsektion, e.Pfahleigenschaften.PfahlMaterial,
                                                       e.Bodenschicht, e.Bodenschicht.AxialeTragfaehigkeit, e.Bodenschicht.Verformung,
                                                       e.FaelleBelastung, e.FaelleBelastung.AxialStatischLast, e.FaelleBelastung.LateralStatischLast)
    End Function

    ''' <summary>
    ''' The steps of "SytaTia.exe -i file" in ProjektMaske.New, which runs only behind the licence
    ''' check: new project, import, show the input, calculate.
    ''' </summary>
    <Fact>
    Public Sub ImportDesBeispielsZeigtEingabeUndBerechnetErgebnisse()
        Dim form = ErstelleProjektMaske()
        ' The order matters: the project must exist before the import, and the controls are
        ' initialised and loaded from the imported data before the calculation starts.
        ObjektProjektNew(form)
        Importieren(form, Beispiel)
        MaskeProjektInitialize(form)
        MaskeInputLaden(form)
        TabPageOutShow(form)
        form.MenuBerechnungStarten()

        Assert.Equal(2, form.DataGridView1.Rows.Count)
        Assert.Equal(30.0, PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT(1))
        ' A calculation that fails ends with a message containing "not successfully"; none may
        ' appear.
        Assert.DoesNotContain(Meldungen, Function(m) m.Contains("not successfully"))
        Assert.True(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
        Assert.True(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.length > 1)
    End Sub

    ''' <summary>An exported input imported into a new project exports to the same text.</summary>
    <Fact>
    Public Sub ExportUndImportGebenDieselbeEingabe()
        Dim form = ErstelleProjektMaske()
        ObjektProjektNew(form)
        Importieren(form, Beispiel)
        ' An empty (NaN) value is set, so the round trip also shows that NaN is exported and
        ' imported back as NaN, as checked at the end.
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenApiK(0) = Double.NaN
        Dim text = Exportieren()
        Dim datei = Path.GetTempFileName()
        ' A trailing comment line and blank lines are appended; the second export must still equal
        ' the first, so they leave the imported data unchanged.
        File.WriteAllText(datei, text & "* Beispiel" & vbCrLf & vbCrLf)

        ' A fresh project, so the second import starts from defaults and not from the values of
        ' the first.
        ObjektProjektNew(form)
        Importieren(form, datei)
        File.Delete(datei)

        Assert.Equal(text, Exportieren())
        Assert.Equal(2, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT.Count)
        Assert.True(Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenApiK(0)))
    End Sub

    <Fact>
    Public Sub FehlendeDateiWirdGemeldet()
        Dim form = ErstelleProjektMaske()
        ObjektProjektNew(form)
        ' A missing file reaches the caller as FileNotFoundException from the import, not as a
        ' message box.
        Assert.Throws(Of FileNotFoundException)(Sub() Importieren(form, Path.Combine(Path.GetTempPath(), "fehlt.txt")))
    End Sub

End Class
