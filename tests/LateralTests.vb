Imports SytaTia

''' <summary>
''' The lateral jobs of the calculate icon, entered through the form: a steel tube pile of 10 m
''' (D = 1 m, t = 0.05 m, 10 elements of 1 m) in one sand layer down to 20 m (γ' = 10 kN/m³,
''' φ' = 35°, k = 20000 kN/m³), its p-y method chosen in the lateral soil grid.
''' </summary>
Public Class LateralTests

    ''' <summary>
    ''' New project, the check boxes set by <paramref name="wahl"/>, the pile and the soil layer;
    ''' the lateral soil page stays selected. <paramref name="methode"/> is the combo entry (2 = sand
    ''' after Reese et al. 1974, Nothing = no method chosen). Without <paramref name="form"/> a new
    ''' main window is made.
    ''' </summary>
    Private Shared Function Projekt(wahl As Action(Of ProjektMaske), Optional methode As Integer? = 2, Optional bodenUnterkante As String = "20", Optional form As ProjektMaske = Nothing) As ProjektMaske
        If form Is Nothing Then form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        wahl(form)
        Eintragen(form.TextBoxALP3, "10")
        Eintragen(form.DataGridView1, 3, 0, "10")
        Eintragen(form.DataGridView1, 4, 0, "1")
        Eintragen(form.DataGridView1, 5, 0, "0.05")
        Boden(form, methode, bodenUnterkante)
        Return form
    End Function

    ''' <summary>The soil layer on the lateral soil page, its method chosen as in Projekt.</summary>
    Private Shared Sub Boden(form As ProjektMaske, methode As Integer?, Optional bodenUnterkante As String = "20")
        Zeigen(form, form.TabPageINPUT3)
        If methode.HasValue Then MethodeWaehlen(form.DataGridView4, 0, methode.Value)
        Eintragen(form.DataGridView4, 3, 0, bodenUnterkante)
        Eintragen(form.DataGridView4, 4, 0, "10")
        Eintragen(form.DataGridView4, 5, 0, "35")
        Eintragen(form.DataGridView4, 6, 0, "20000")
    End Sub

    ''' <summary>Horizontal head load H and moment M on the load page.</summary>
    Private Shared Sub Kopflast(form As ProjektMaske, h As String, m As String)
        Zeigen(form, form.TabPageINPUT4)
        Eintragen(form.DataGridView6, 1, 0, h)
        Eintragen(form.DataGridView6, 2, 0, m)
    End Sub

    ''' <summary>
    ''' Calculates; every message box, the "not successfully completed" one included, would be a
    ''' fault. The calculation's end (ThreadComplete) enables the calculate icon on the form's thread.
    ''' </summary>
    Private Shared Sub Rechnen(form As ProjektMaske)
        Dim aufDemRechenfaden = False
        Dim merken As EventHandler = Sub(s, e) aufDemRechenfaden = aufDemRechenfaden OrElse form.InvokeRequired
        AddHandler form.PictureIcon6.EnabledChanged, merken
        Berechnen(form)
        RemoveHandler form.PictureIcon6.EnabledChanged, merken
        Assert.False(aufDemRechenfaden)
        Assert.DoesNotContain("The current calculation is not successfully completed!", Meldungen)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub BodenmethodeAusDemGitterTraegtDieLastgesteuerteBerechnung()
        Dim form = Projekt(Sub(f) f.CheckBoxLP1.Checked = True, methode:=0)

        Dim verformung = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung
        Assert.Equal(0.0, verformung.bodenLateralMethode(0))
        Assert.Equal("LINEAR ELASTIC SYSTEM", form.DataGridView4(1, 0).Value)
        Assert.Equal(20000.0, verformung.bodenApiK(0))

        Kopflast(form, "500", "0")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT1)

        ' Linear elastic bedding p = k·z·y: at z = 3 m the soil pressure over the deflection is
        ' 20000 · 3 = 60000 kN/m².
        Assert.Equal(3.0, Zahl(form.DataGridViewErgebnisLV6, 1, 3))
        Assert.Equal(60000.0, Zahl(form.DataGridViewErgebnisLV6, 2, 3) / Zahl(form.DataGridViewErgebnisLV1, 2, 3), 6)
    End Sub

    <Fact>
    Public Sub LastgesteuerteBerechnungZeigtVerformungUndSchnittgroessen()
        Dim form = Projekt(Sub(f) f.CheckBoxLP1.Checked = True)
        Kopflast(form, "500", "0")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT1)

        Dim rechnung = PROJEKTNEW.Berechnung.VerformungsBerechnung
        Assert.True(PROJEKTNEW.Berechnung.VerschiebungExecute)
        Assert.Equal(11, Zeilen(form.DataGridViewErgebnisLV1))
        Assert.Equal(10.0, Zahl(form.DataGridViewErgebnisLV1, 1, 10))
        Assert.Equal(rechnung.y(0).getElement(0).ToString(), form.DataGridViewErgebnisLV1(2, 0).Value)
        Assert.True(Zahl(form.DataGridViewErgebnisLV1, 2, 0) > Zahl(form.DataGridViewErgebnisLV1, 2, 1))
        ' Head: shear force = H, moment = M = 0.
        Assert.Equal(500.0, Zahl(form.DataGridViewErgebnisLV3, 2, 0), 6)
        Assert.Equal(0.0, Zahl(form.DataGridViewErgebnisLV4, 2, 0), 6)
        ' Horizontal equilibrium: the soil reactions take up H.
        Dim reaktionen = Enumerable.Range(0, 11).Sum(Function(z) Zahl(form.DataGridViewErgebnisLV5, 2, z))
        Assert.Equal(-500.0, reaktionen, 6)

        ' The overview table of the same load case.
        form.TabControlLateraleVerformung.SelectedTab = form.TabPageLATOUTPUT1_10
        Application.DoEvents()
        Assert.Equal(11, Zeilen(form.DataGridViewErgebnisLV10))
        Assert.Equal(form.DataGridViewErgebnisLV1(2, 0).Value, form.DataGridViewErgebnisLV10(2, 0).Value)
        Assert.Equal(500.0, Zahl(form.DataGridViewErgebnisLV10, 4, 0), 6)

        ' With method 9 the calculation adds a soil boundary a tenth of the diameter above the
        ' toe (5.2 - 0.1 = 5.1000000000000005 in binary) and takes it out again afterwards.
        Projekt(Sub(f) f.CheckBoxLP1.Checked = True, methode:=9, form:=form)
        For Each wert In {({7, "50000"}), ({8, "0.5"}), ({9, "100000"}), ({10, "0.5"}), ({11, "0.3"})}
            Eintragen(form.DataGridView4, wert(0), 0, wert(1))
        Next
        Zeigen(form, form.TabPageINPUT1)
        Eintragen(form.DataGridView1, 3, 0, "5.2")
        Kopflast(form, "500", "0")
        Meldungen.Clear()
        Rechnen(form)
        Assert.Equal({20.0}, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT)
    End Sub

    <Fact>
    Public Sub VerschiebungsgesteuerteBerechnungHaeltDieKopfverschiebung()
        Dim form = Projekt(Sub(f) f.CheckBoxLP2.Checked = True)
        Zeigen(form, form.TabPageINPUT6)
        Eintragen(form.DataGridView10, 1, 0, "0.01")
        Eintragen(form.DataGridView10, 2, 0, "0")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT1)

        Dim rechnung = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung
        Assert.True(PROJEKTNEW.Berechnung.LateralLastExecute)
        Assert.Equal(11, Zeilen(form.DataGridViewErgebnisLV1))
        ' The head takes the given displacement and rotation.
        Assert.Equal(0.01, Zahl(form.DataGridViewErgebnisLV1, 2, 0), 9)
        Assert.Equal(0.0, Zahl(form.DataGridViewErgebnisLV2, 2, 0), 9)
        ' The head force it needs, and the soil reactions that balance it.
        Dim kopfkraft = Zahl(form.DataGridViewErgebnisLV3, 2, 0)
        Assert.Equal(rechnung.elemList(0)(0).getElement(0).ToString(), form.DataGridViewErgebnisLV3(2, 0).Value)
        Assert.True(kopfkraft > 0)
        Dim reaktionen = Enumerable.Range(0, 11).Sum(Function(z) Zahl(form.DataGridViewErgebnisLV5, 2, z))
        Assert.Equal(-kopfkraft, reaktionen, 6)
    End Sub

    <Fact>
    Public Sub PYKurvenStehenJeTiefeInDerTabelle()
        Dim form = Projekt(Sub(f) f.CheckBoxLP3.Checked = True)
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT2)

        Dim rechnung = PROJEKTNEW.Berechnung.PY_KurvenBerechnung
        Dim kurven = rechnung.PYKurven(0)
        Assert.True(PROJEKTNEW.Berechnung.PYKurvenExecute)
        Assert.Equal(11, kurven.Count)
        Assert.Equal(kurven.Sum(Function(k) k(0).length), Zeilen(form.DataGridViewErgebnisLVK1))
        Dim zeile = 0
        For tiefe = 0 To kurven.Count - 1
            For punkt = 0 To kurven(tiefe)(0).length - 1
                Assert.Equal(rechnung.TiefeZVector.getElement(tiefe), Zahl(form.DataGridViewErgebnisLVK1, 1, zeile))
                Assert.Equal(kurven(tiefe)(0).getElement(punkt).ToString(), form.DataGridViewErgebnisLVK1(2, zeile).Value)
                Assert.Equal(kurven(tiefe)(1).getElement(punkt).ToString(), form.DataGridViewErgebnisLVK1(3, zeile).Value)
                zeile += 1
            Next
        Next
        ' At the ground surface there is no overburden, hence no resistance; below it there is.
        Assert.All(Enumerable.Range(0, kurven(0)(1).length), Sub(p) Assert.Equal(0.0, kurven(0)(1).getElement(p)))
        Assert.Contains(Enumerable.Range(0, kurven(5)(1).length), Function(p) kurven(5)(1).getElement(p) > 0)
    End Sub

    <Fact>
    Public Sub GrenzzustandGEO2SchreibtSeineZeile()
        Dim form = Projekt(Sub(f) f.CheckBoxLP4.Checked = True)
        Zeigen(form, form.TabPageINPUT5)
        Eintragen(form.DataGridView8, 1, 0, "300")
        Eintragen(form.DataGridView8, 2, 0, "0")
        Eintragen(form.DataGridView8, 3, 0, "100")
        Eintragen(form.DataGridView8, 4, 0, "0")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT3)

        Dim rechnung = PROJEKTNEW.Berechnung.LateralGrenzzustandBerechnung
        Dim zeile = form.DataGridViewErgebnisLVG1
        Assert.True(PROJEKTNEW.Berechnung.LateralNachweisGEO2Execute)
        Assert.Equal(1, Zeilen(zeile))
        Assert.Equal("1", zeile(0, 0).Value.ToString())
        Assert.Equal(rechnung.ZGeo2(0).ToString(), zeile(1, 0).Value)
        Assert.Equal(rechnung.AkkuBhGd(0).getElement(rechnung.AkkuBhGd(0).length - 1).ToString(), zeile(2, 0).Value)
        Assert.Equal(rechnung.AkkuBhQd(0).getElement(rechnung.AkkuBhQd(0).length - 1).ToString(), zeile(3, 0).Value)
        Assert.Equal(rechnung.BhGQd(0).ToString(), zeile(4, 0).Value)
        Assert.Equal(rechnung.AkkuEphd(0).getElement(rechnung.AkkuEphd(0).length - 1).ToString(), zeile(5, 0).Value)
        Assert.Equal(rechnung.Ausnutzugsgrad(0).ToString(), zeile(6, 0).Value)
        ' B(G+Q),d = BG,d + BQ,d and the utilisation is B(G+Q),d / Eph,d.
        Assert.Equal(Zahl(zeile, 2, 0) + Zahl(zeile, 3, 0), Zahl(zeile, 4, 0), 6)
        Assert.Equal(Zahl(zeile, 4, 0) / Zahl(zeile, 5, 0), Zahl(zeile, 6, 0), 9)
        Assert.True(Zahl(zeile, 6, 0) > 0 AndAlso Zahl(zeile, 6, 0) < 1)
    End Sub

    <Fact>
    Public Sub PfahlkopfverdrehungUeberDerEinbindelaenge()
        ' With the load-controlled calculation alongside: its head deflection is the one of the
        ' full length.
        Dim form = Projekt(Sub(f)
                               f.CheckBoxLP1.Checked = True
                               f.CheckBoxLP5.Checked = True
                           End Sub)
        Kopflast(form, "500", "0")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT4)

        Dim rechnung = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung
        Dim verschiebung = form.DataGridViewErgebnisLVE1
        Assert.True(PROJEKTNEW.Berechnung.PfahlkopfverdrehungExecute)
        Dim n = Zeilen(verschiebung)
        Assert.True(n >= 2)
        Assert.Equal(10.0, Zahl(verschiebung, 1, 0))
        Assert.Equal(rechnung.PermLateralVerschiebung(0).getElement(0).ToString(), verschiebung(2, 0).Value)
        Assert.Equal(PROJEKTNEW.Berechnung.VerformungsBerechnung.y(0).getElement(0), Zahl(verschiebung, 2, 0), 9)
        ' The shorter the pile, the larger the head deflection.
        For i = 1 To n - 1
            Assert.Equal(Zahl(verschiebung, 1, i - 1) - 1, Zahl(verschiebung, 1, i))
            Assert.True(Zahl(verschiebung, 2, i) > Zahl(verschiebung, 2, i - 1))
        Next

        form.TabControlErfEinbindelaenge.SelectedTab = form.TabPageLATOUTPUT4_2
        Application.DoEvents()
        Assert.Equal(n, Zeilen(form.DataGridViewErgebnisLVE2))
        Assert.Equal(PROJEKTNEW.Berechnung.VerformungsBerechnung.beta(0).getElement(0), Zahl(form.DataGridViewErgebnisLVE2, 2, 0), 9)
    End Sub

    <Fact>
    Public Sub GrenzlastSteigertDieKopflastBisZumVersagen()
        Dim form = Projekt(Sub(f) f.CheckBoxLP6.Checked = True)
        Eintragen(form.TextBoxLG21, "0")
        Eintragen(form.TextBoxLG22, "500")
        Eintragen(form.TextBoxLG23, "2")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT5)

        Dim rechnung = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung
        Dim last = form.DataGridViewErgebnisLVLG1
        Assert.True(PROJEKTNEW.Berechnung.LateralGrenzlastExecute)
        Dim n = Zeilen(last)
        Assert.True(n >= 3)
        Assert.Equal(rechnung.Grenzlast.length, n)
        For i = 0 To n - 1
            ' H = start + i · increment.
            Assert.Equal(500.0 * i, Zahl(last, 1, i))
            Assert.Equal(rechnung.GrenzVerschiebung.getElement(i).ToString(), last(2, i).Value)
        Next
        Assert.True(Zahl(last, 2, n - 1) > Zahl(last, 2, 1))

        ' M = H · lever arm.
        form.TabControlLateralGrenzlast.SelectedTab = form.TabPageLATOUTPUT5_2
        Application.DoEvents()
        Assert.Equal(n, Zeilen(form.DataGridViewErgebnisLVLG2))
        Assert.Equal(2 * 500.0 * (n - 1), Zahl(form.DataGridViewErgebnisLVLG2, 1, n - 1))
    End Sub

    ''' <summary>
    ''' The cancel icon stops a running calculation with the window shown: in linear elastic soil
    ''' no load step fails, so the limit load stepping runs until it is cancelled. The program goes
    ''' on, reports each calculation as not completed, and then calculates in sand. While one runs,
    ''' the calculate menu starts no second one.
    ''' </summary>
    <Fact>
    Public Sub AbbrechenBeendetDieLaufendeBerechnung()
        Dim form = Projekt(Sub(f) f.CheckBoxLP6.Checked = True, methode:=0)
        Eintragen(form.TextBoxLG22, "500")
        Const Abbruch As String = "The current calculation is not successfully completed!"
        For versuch = 1 To 3
            Meldungen.Clear()
            Klicken(form, "PictureIcon6_Click")
            Dim faden = Ausfuehrungsberechnung
            Dim bis = DateTime.Now.AddSeconds(1)
            Do While DateTime.Now < bis
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.True(faden.IsAlive)
            Klicken(form, "BerechnungMenuItem_Click")
            Assert.Same(faden, Ausfuehrungsberechnung)
            Klicken(form, "PictureIcon7_Click")
            Abwarten(faden, 30)

            Assert.False(form.IsDisposed)
            Assert.Equal({Abbruch}, Meldungen)
            Assert.Contains(Abbruch & " = ", form.TextBoxALP6.Text)
            Assert.True(form.PictureIcon6.Enabled)
        Next

        Meldungen.Clear()
        Boden(form, 2)
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT5)
        Assert.Equal(PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.Grenzlast.length, Zeilen(form.DataGridViewErgebnisLVLG1))
        Assert.True(Zeilen(form.DataGridViewErgebnisLVLG1) >= 3)
    End Sub

    <Fact>
    Public Sub SteifigkeitsmatrixEinzelpfahlUndFeld()
        Dim form = Projekt(Sub(f)
                               f.CheckBoxLP7.Checked = True
                               f.CheckBoxLP8.Checked = True
                           End Sub)
        Eintragen(form.TextBoxLG22, "500")
        Eintragen(form.TextBoxLSF43, "500")
        Rechnen(form)

        ' Single pile: K22 = ΔH / Δy between the two states of each load step.
        Zeigen(form, form.TabPageLATOUTPUT6)
        Dim einzel = form.DataGridViewErgebnisLVSMS1
        Assert.True(PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleExecute)
        Assert.True(Zeilen(einzel) >= 1)
        Assert.Equal(500.0, Zahl(einzel, 2, 0))
        Dim k22 = (Zahl(einzel, 1, 0) - Zahl(einzel, 2, 0)) / (Zahl(einzel, 3, 0) - Zahl(einzel, 4, 0))
        Assert.Equal(1.0, k22 / Zahl(einzel, 5, 0), 4)
        Assert.True(Zahl(einzel, 5, 0) > 0)

        ' Field K22: row H = 500, column M = 0 is the single pile's K22 at H = 500.
        Zeigen(form, form.TabPageLATOUTPUT7)
        Dim feld = form.DataGridViewErgebnisLVSMF1
        Assert.True(PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldExecute)
        Assert.Equal(0.0, Zahl(feld, 1, 0))
        Assert.Equal(500.0, Zahl(feld, 0, 1))
        Assert.Equal(1.0, Zahl(feld, 1, 1) / PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.K22Feld(1)(1), 12)
        Assert.Equal(1.0, Zahl(feld, 1, 1) / Zahl(einzel, 5, 0), 6)
    End Sub

    <Fact>
    Public Sub WirksameVertikalspannungMitUndOhneKolk()
        Dim form = Projekt(Sub(f)
                               f.CheckBoxLP1.Checked = True
                               f.CheckBoxALP1.Checked = True
                           End Sub)
        Eintragen(form.TextBoxLK31, "2")
        Assert.Equal(2.0, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGlobalKolk)
        Kopflast(form, "500", "0")
        Rechnen(form)
        Zeigen(form, form.TabPageOUTPUT1)

        Dim spannung = form.DataGridViewErgebnisALV1
        Assert.Equal(11, Zeilen(spannung))
        For i = 0 To 10
            Dim z = Zahl(spannung, 1, i)
            Assert.Equal(CDbl(i), z)
            ' Without scour γ'·z, with 2 m of global scour γ'·(z − 2) below the scour base.
            Assert.Equal(10 * z, Zahl(spannung, 2, i), 6)
            Assert.Equal(10 * Math.Max(0, z - 2), Zahl(spannung, 3, i), 6)
        Next

        ' A limit depth below the pile toe: the reduced overburden is scaled at the toe.
        Zeigen(form, form.TabPageINPUT3)
        Eintragen(form.TextBoxLK33, "10")
        Rechnen(form)
        Zeigen(form, form.TabPageOUTPUT1)
        Assert.Equal(11, Zeilen(spannung))
        Assert.Equal(80.0, Zahl(spannung, 5, 10), 6)
    End Sub

    <Fact>
    Public Sub OhneBodenmethodeWirdNichtGerechnet()
        Dim form = Projekt(Sub(f) f.CheckBoxLP1.Checked = True, methode:=Nothing)
        Assert.True(Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(0)))
        Kopflast(form, "500", "0")
        Berechnen(form)

        Assert.Equal({"Select a method of lateral displacement!"}, Meldungen)
        Assert.False(PROJEKTNEW.Berechnung.VerschiebungExecute)
        Zeigen(form, form.TabPageLATOUTPUT1)
        Assert.Equal(0, Zeilen(form.DataGridViewErgebnisLV1))
    End Sub

    ''' <summary>
    ''' A click on the overview sub tab loads its own table: after File > New and a refused
    ''' calculation it shows no rows of the earlier project.
    ''' </summary>
    <Fact>
    Public Sub UebersichtZeigtKeineZeilenDesFrueherenProjekts()
        Dim form = Projekt(Sub(f) f.CheckBoxLP1.Checked = True)
        Kopflast(form, "400", "0")
        Rechnen(form)
        Zeigen(form, form.TabPageLATOUTPUT1)
        Assert.Same(form.TabPageLATOUTPUT1_1, form.TabControlLateraleVerformung.SelectedTab)
        Assert.Equal(11, Zeilen(form.DataGridViewErgebnisLV1))

        ' File > New, not saved: the question answered No makes the same calls as the first New.
        PROJEKTNEW = Nothing
        Projekt(Sub(f) f.CheckBoxLP1.Checked = True, methode:=Nothing, form:=form)
        Kopflast(form, "400", "0")
        Berechnen(form)
        Assert.Contains("Select a method of lateral displacement!", Meldungen)
        Zeigen(form, form.TabPageLATOUTPUT1)
        form.TabControlLateraleVerformung.SelectedTab = form.TabPageLATOUTPUT1_10
        Application.DoEvents()

        Assert.Equal(0, Zeilen(form.DataGridViewErgebnisLV10))
    End Sub

    <Fact>
    Public Sub LeereLastzelleWirdNaNUndAbgewiesen()
        Dim form = Projekt(Sub(f) f.CheckBoxLP1.Checked = True)
        Kopflast(form, "", "0")
        Dim last = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast
        Assert.True(Double.IsNaN(last.Hload(0)))
        Assert.Equal("", form.DataGridView6(1, 0).Value)
        Berechnen(form)

        Assert.Equal({"Enter the lateral load!"}, Meldungen)
        Assert.False(PROJEKTNEW.Berechnung.VerschiebungExecute)
    End Sub

    <Fact>
    Public Sub BodenprofilMussUnterDenPfahlfussReichen()
        Dim form = Projekt(Sub(f) f.CheckBoxLP1.Checked = True, bodenUnterkante:="10")
        Kopflast(form, "500", "0")
        Berechnen(form)

        Assert.Equal({"Check the depth of soil profile!"}, Meldungen)
        Assert.False(PROJEKTNEW.Berechnung.VerschiebungExecute)
    End Sub

    <Fact>
    Public Sub LateraleKaestchenSchliessenEinanderAus()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        Dim verfahren = PROJEKTNEW.Eingabedaten.Berechnungsverfahren
        form.CheckBoxLP1.Checked = True
        form.CheckBoxLP3.Checked = True
        form.CheckBoxLP5.Checked = True
        form.CheckBoxLP8.Checked = True

        ' Load- and displacement-controlled exclude each other.
        form.CheckBoxLP2.Checked = True
        Assert.False(form.CheckBoxLP1.Checked)
        Assert.False(verfahren.lateraleVerformungVerdrehung)
        Assert.True(verfahren.lateraleLastMoment)

        ' GEO-2 clears every lateral job but the p-y curves.
        form.CheckBoxLP4.Checked = True
        Assert.True(verfahren.lateralNachweisGEO2)
        Assert.False(verfahren.lateraleLastMoment OrElse verfahren.Pfahlkopfverdrehung OrElse verfahren.lateralSteifigkeitsmatrixFeld)
        Assert.True(verfahren.PYKurven)
        Assert.Equal({"TabPageINPUT1", "TabPageINPUT3", "TabPageINPUT5"}, form.TabControlProjekt.TabPages.Cast(Of TabPage).Select(Function(t) t.Name))

        ' And any of the others clears GEO-2 again.
        form.CheckBoxLP6.Checked = True
        Assert.False(form.CheckBoxLP4.Checked)
        Assert.False(verfahren.lateralNachweisGEO2)
    End Sub

End Class
