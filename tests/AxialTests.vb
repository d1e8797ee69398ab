Imports SytaTia

''' <summary>
''' The axial jobs of the form: capacity, load-controlled deformation, t-z and Q-z curves and the
''' GEO-2 limit state (DIN 1054), each entered through the input pages and started with the
''' calculate icon, and the rules that refuse a calculation.
'''
''' The project used throughout: one steel pipe pile, toe 10 m, D = 2 m, t = 0.05 m, in one sand
''' layer down to 30 m with γ' = 10 kN/m³, method "Sand (β = MEDIUM DENSE) (API 2007)" (β = 0.37,
''' Nq = 20, f_lim = 81 kN/m², q_lim = 5000 kN/m²) and 100 elements of 0.1 m. By hand, at the toe:
''' outer shaft 0.37 · 10 kN/m³ · 2π m · Σ(0.1 m · z_i) = 0.37 · 10 · 2π · 0.01 · 5050 = 1174.013 kN
''' and plugged tip 20 · 10 kN/m³ · 10 m · π (2 m)² / 4 = 6283.185 kN.
''' </summary>
Public Class AxialTests
    Implements IDisposable

    ''' <summary>
    ''' Windows left open by earlier tests are closed before each test and its own after it:
    ''' under Mono an open window still gets focus and Enter events, and its handlers load and
    ''' store through PROJEKTNEW, which is the project of the running test.
    ''' </summary>
    Public Sub New()
        FensterSchliessen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FensterSchliessen()
    End Sub

    Private Shared Sub FensterSchliessen()
        For Each fenster In Application.OpenForms.OfType(Of ProjektMaske)().ToList()
            fenster.Close()
        Next
        Application.DoEvents()
    End Sub

    Private Const SchaftBeiZehnMeter As Double = 0.37 * 10 * 2 * Math.PI * 0.01 * 5050
    Private Const SpitzeBeiZehnMeter As Double = 20 * 10 * 10 * Math.PI * 2 * 2 / 4

#Region "Eingabe wie am Bildschirm"

    ''' <summary>The main window with a new project, as the new-project icon makes it.</summary>
    Private Shared Function NeuesProjekt() As ProjektMaske
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        Return form
    End Function

    ''' <summary>
    ''' Enters the pile and soil of the class summary: pile toe, diameter and wall thickness in the
    ''' pile grid, optionally the number of elements, and the soil layer with its method chosen in
    ''' the grid's combo box.
    ''' </summary>
    Private Shared Sub PfahlUndBoden(form As ProjektMaske, Optional pfahlspitze As String = "10", Optional elemente As String = Nothing)
        Zeigen(form, form.TabPageINPUT1)
        Eintragen(form.DataGridView1, 3, 0, pfahlspitze)
        Eintragen(form.DataGridView1, 4, 0, "2")
        Eintragen(form.DataGridView1, 5, 0, "0.05")
        If elemente IsNot Nothing Then Eintragen(form.TextBoxALP3, elemente)
        Zeigen(form, form.TabPageINPUT2)
        MethodeWaehlen(form.DataGridView3, 0, 4)
        Eintragen(form.DataGridView3, 3, 0, "30")
        Eintragen(form.DataGridView3, 4, 0, "10")
    End Sub

    ''' <summary>Adds rows to the load grid of the page shown, up to <paramref name="zeilen"/>.</summary>
    Private Shared Sub Lastzeilen(form As ProjektMaske, grid As DataGridView, zeilen As Integer)
        Do While grid.Rows.Count < zeilen
            Klicken(form, "PictureIcon8_Click")
        Loop
        Assert.Equal(zeilen, grid.Rows.Count)
    End Sub

    Private Shared Sub Gleich(erwartet As Double, tatsaechlich As Double, Optional relativ As Double = 0.000000001)
        Assert.True(Math.Abs(erwartet - tatsaechlich) <= relativ * Math.Max(1.0, Math.Abs(erwartet)), "expected " & erwartet & ", got " & tatsaechlich)
    End Sub

#End Region

#Region "1 Axiale Tragfähigkeit"

    <Fact>
    Public Sub TragfaehigkeitFuelltDieTabellenMitDenWertenDerBerechnung()
        Dim form = NeuesProjekt()
        form.CheckBoxAP1.Checked = True
        PfahlUndBoden(form)

        Berechnen(form)

        Assert.Empty(Meldungen)
        Assert.True(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
        Zeigen(form, form.TabPageAXIOUTPUT1)
        Dim ta = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung
        Dim tiefe = ta.TiefeZVector
        Assert.Equal(101, tiefe.length)
        Dim at1 = form.DataGridViewErgebnisAT1
        Assert.Equal(tiefe.length, Zeilen(at1))
        For l = 0 To tiefe.length - 1
            Assert.Equal(l + 1, CInt(at1.Item(0, l).Value))
            Gleich(tiefe.getElement(l), Zahl(at1, 1, l))
            Gleich(ta.AxialeTragZugPlugged.getElement(l), Zahl(at1, 2, l))
            Gleich(ta.AxialeTragZugUnplugged.getElement(l), Zahl(at1, 3, l))
            Assert.Equal(ta.ZugPfahlPlugorUnplug(l), CStr(at1.Item(4, l).Value))
            Gleich(ta.AxialeTragDruckPlugged.getElement(l), Zahl(at1, 5, l))
            Gleich(ta.AxialeTragDruckUnplugged.getElement(l), Zahl(at1, 6, l))
            Assert.Equal(ta.DruckPfahlPlugorUnplug(l), CStr(at1.Item(7, l).Value))
        Next

        ' The toe row against the hand calculation of the class summary.
        Gleich(10, Zahl(at1, 1, 100))
        Gleich(SchaftBeiZehnMeter, Zahl(at1, 2, 100))
        Gleich(SchaftBeiZehnMeter + SpitzeBeiZehnMeter, Zahl(at1, 5, 100))
        Gleich(SpitzeBeiZehnMeter, Zahl(form.DataGridViewErgebnisAT3, 2, 100))
        ' The capacity grows with depth, and the chart shows the four curves over all depths.
        For l = 1 To tiefe.length - 1
            Assert.True(Zahl(at1, 5, l) > Zahl(at1, 5, l - 1))
        Next
        Assert.Equal(4, form.TemplateAT1.GraphPane.CurveList.Count)
        Assert.All(form.TemplateAT1.GraphPane.CurveList, Sub(kurve) Assert.Equal(tiefe.length, kurve.Points.Count))
    End Sub

#End Region

#Region "2 Axiale Verformung"

    <Fact>
    Public Sub VerformungZeigtJeLastfallVerschiebungUndNormalkraft()
        Dim form = NeuesProjekt()
        form.CheckBoxAP4.Checked = True
        Assert.True(form.CheckBoxAP1.Checked)
        PfahlUndBoden(form)
        Zeigen(form, form.TabPageINPUT4)
        Lastzeilen(form, form.DataGridView5, 2)
        Eintragen(form.DataGridView5, 1, 0, "1000")
        Eintragen(form.DataGridView5, 1, 1, "3000")
        Assert.Equal({1000.0, 3000.0}, PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload)

        Berechnen(form)

        Assert.Empty(Meldungen)
        Assert.True(PROJEKTNEW.Berechnung.VerschiebungExecute)
        Assert.Equal(1, PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung)
        Zeigen(form, form.TabPageAXIOUTPUT4)
        Dim vb = PROJEKTNEW.Berechnung.VerformungsBerechnung
        Dim tiefe = vb.TiefeZVector
        Dim av1 = form.DataGridViewErgebnisAV1
        Dim av2 = form.DataGridViewErgebnisAV2
        Dim kopf As New List(Of Double)
        For lastfall = 0 To 1
            Assert.Equal(lastfall, AxialVerformungOut.NummerGrafikAxialVerformung)
            Assert.Equal(tiefe.Count, Zeilen(av1))
            For l = 0 To tiefe.Count - 1
                Gleich(tiefe.getElement(l), Zahl(av1, 1, l))
                Gleich(vb.u(lastfall).getElement(l), Zahl(av1, 2, l))
            Next
            ' The head carries the applied load, the settlement is largest at the head, and the
            ' normal force is taken off by the shaft towards the toe.
            Gleich({1000.0, 3000.0}(lastfall), Math.Abs(Zahl(av2, 2, 0)), 0.000001)
            Assert.True(Math.Abs(Zahl(av2, 2, tiefe.Count - 1)) < Math.Abs(Zahl(av2, 2, 0)))
            Assert.True(Math.Abs(Zahl(av1, 2, 0)) >= Math.Abs(Zahl(av1, 2, tiefe.Count - 1)))
            kopf.Add(Math.Abs(Zahl(av1, 2, 0)))
            Klicken(form, "NextGrafik_Click")
        Next
        ' Three times the load settles the head more, and the next step wraps to the first case.
        Assert.True(kopf(1) > kopf(0))
        Assert.Equal(0, AxialVerformungOut.NummerGrafikAxialVerformung)
        Assert.Empty(Meldungen)
    End Sub

#End Region

#Region "3 t-z- und Q-z-Kurven"

    <Fact>
    Public Sub TzUndQzKurvenFuellenIhreTabellen()
        Dim form = NeuesProjekt()
        form.CheckBoxAP5.Checked = True
        form.CheckBoxAP6.Checked = True
        PfahlUndBoden(form)

        Berechnen(form)

        Assert.Empty(Meldungen)
        Assert.True(PROJEKTNEW.Berechnung.tzKurvenExecute)
        Assert.True(PROJEKTNEW.Berechnung.QzKurvenExecute)
        Zeigen(form, form.TabPageAXIOUTPUT5)
        Dim kb = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung
        ' Without the load-controlled calculation there is one set of curves.
        Assert.Single(kb.TZKurven)
        Assert.Single(kb.QZKurven)

        Dim avk1 = form.DataGridViewErgebnisAVK1
        Assert.Same(form.TabPageAXIOUTPUT5_1, form.TabControlTZQZKurven.SelectedTab)
        Dim zeile = 0
        For Each kurve In kb.TZKurven(0)
            For k = 0 To kurve(0).length - 1
                Assert.Equal(k + 1, CInt(avk1.Item(0, zeile).Value))
                Gleich(kurve(0).getElement(k), Zahl(avk1, 2, zeile))
                Gleich(kurve(1).getElement(k), Zahl(avk1, 3, zeile))
                zeile += 1
            Next
        Next
        Assert.Equal(zeile, Zeilen(avk1))

        Zeigen(form, form.TabPageAXIOUTPUT5)
        form.TabControlTZQZKurven.SelectedTab = form.TabPageAXIOUTPUT5_2
        Application.DoEvents()
        Dim avk2 = form.DataGridViewErgebnisAVK2
        Dim qz = kb.QZKurven(0)
        Assert.Equal(qz.Count * 7, Zeilen(avk2))
        For i = 0 To qz.Count - 1
            For k = 0 To 6
                Gleich(qz(i)(0).getElement(k), Zahl(avk2, 2, 7 * i + k))
                Gleich(qz(i)(1).getElement(k), Zahl(avk2, 3, 7 * i + k))
            Next
        Next
        ' The last Q-z curve belongs to the toe; at the largest settlement it reaches the plugged
        ' tip capacity of the hand calculation.
        Gleich(SpitzeBeiZehnMeter, Zahl(avk2, 3, 7 * qz.Count - 1), 0.000001)
        Assert.Empty(Meldungen)
    End Sub

    ''' <summary>
    ''' The Q-z page is redrawn with its own curve number: after stepping on the t-z page,
    ''' entering the Q-z page shows the Q-z case it was on.
    ''' </summary>
    <Fact>
    Public Sub QzSeiteZeigtNachBlaetternAufDerTzSeiteIhrenEigenenLastfall()
        Dim form = NeuesProjekt()
        form.CheckBoxAP4.Checked = True
        form.CheckBoxAP5.Checked = True
        form.CheckBoxAP6.Checked = True
        PfahlUndBoden(form)
        Zeigen(form, form.TabPageINPUT4)
        Lastzeilen(form, form.DataGridView5, 2)
        ' A compression and a tension case: under tension the Q-z curves carry no tip resistance.
        Eintragen(form.DataGridView5, 1, 0, "1000")
        Eintragen(form.DataGridView5, 1, 1, "-20000")

        Berechnen(form)

        Assert.Empty(Meldungen)
        Dim qz = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven
        Assert.Equal(2, qz.Count)
        Dim letzteZeile = 7 * qz(0).Count - 1
        Assert.NotEqual(qz(0)(qz(0).Count - 1)(1).getElement(6), qz(1)(qz(1).Count - 1)(1).getElement(6))

        Zeigen(form, form.TabPageAXIOUTPUT5)
        Assert.Same(form.TabPageAXIOUTPUT5_1, form.TabControlTZQZKurven.SelectedTab)
        Assert.Equal(0, Zeilen(form.DataGridViewErgebnisAVK2))
        Klicken(form, "NextGrafik_Click")
        Assert.Equal(1, Axialtz_Qz_KurvenOut.NummerGrafikTZKurven)
        Assert.Equal(0, Axialtz_Qz_KurvenOut.NummerGrafikQZKurven)
        Assert.Equal("Vk = -20000 [kN]", form.TemplateAVK1.GraphPane.Title.Text)

        ' Entering the Q-z page runs Output.MaskeOutputLadenTabPageAXIOUTPUT5_2.
        form.TabControlTZQZKurven.SelectedTab = form.TabPageAXIOUTPUT5_2
        Application.DoEvents()

        Assert.Equal("Vk = 1000 [kN]", form.TemplateAVK2.GraphPane.Title.Text)
        Gleich(qz(0)(qz(0).Count - 1)(1).getElement(6), Zahl(form.DataGridViewErgebnisAVK2, 3, letzteZeile))
        Gleich(SpitzeBeiZehnMeter, Zahl(form.DataGridViewErgebnisAVK2, 3, letzteZeile), 0.000001)

        ' Stepping on the Q-z page moves its own number, and the t-z page keeps its case.
        Klicken(form, "NextGrafik_Click")
        Assert.Equal(1, Axialtz_Qz_KurvenOut.NummerGrafikQZKurven)
        Assert.Equal("Vk = -20000 [kN]", form.TemplateAVK2.GraphPane.Title.Text)
        Assert.Equal(0.0, Zahl(form.DataGridViewErgebnisAVK2, 3, letzteZeile))
        Assert.Equal(1, Axialtz_Qz_KurvenOut.NummerGrafikTZKurven)
        Assert.Empty(Meldungen)
    End Sub

#End Region

#Region "4 GEO-2 Grenzzustand (DIN 1054)"

    <Fact>
    Public Sub Geo2ZeigtBemessungswiderstaendeUndBeanspruchungJeLastfall()
        Dim form = NeuesProjekt()
        form.CheckBoxAP3.Checked = True
        Assert.True(PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2)
        PfahlUndBoden(form)
        Zeigen(form, form.TabPageINPUT5)
        ' The default partial factors: resistance 1.4 (compression) and 1.5 (tension), actions
        ' 1.35 (permanent), 1.0 (permanent, favourable) and 1.5 (variable).
        Assert.Equal({"1.4", "1.5", "1.35", "1", "1.5"}, {form.TextBoxAT11.Text, form.TextBoxAT12.Text, form.TextBoxAT13.Text, form.TextBoxAT14.Text, form.TextBoxAT15.Text})
        Lastzeilen(form, form.DataGridView7, 2)
        Eintragen(form.DataGridView7, 1, 0, "-1000")
        Eintragen(form.DataGridView7, 2, 0, "200")
        Eintragen(form.DataGridView7, 1, 1, "500")
        Eintragen(form.DataGridView7, 2, 1, "100")

        Berechnen(form)

        Assert.Empty(Meldungen)
        Assert.True(PROJEKTNEW.Berechnung.axialNachweisGEO2Execute)
        Assert.Equal(1, PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung)
        Zeigen(form, form.TabPageAXIOUTPUT3)
        Dim gz = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung
        Dim ta = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung
        Dim tiefe = ta.TiefeZVector
        Dim atg1 = form.DataGridViewErgebnisATG1
        ' Pile weight is not ticked, so every depth carries the same action: case 1 (VG < 0)
        ' 1000 · 1.35 + 200 · 1.5 = 1650, case 2 (VG ≥ 0) 500 · 1.35 + 100 · 1.5 = 825.
        Dim einwirkung = {1000 * 1.35 + 200 * 1.5, 500 * 1.35 + 100 * 1.5}
        Dim legende = {"Fd [kN] ---> VG,k= -1000 [kN]; VQ,k= 200 [kN]", "Fd [kN] ---> VG,k= 500 [kN]; VQ,k= 100 [kN]"}

        For lastfall = 0 To 1
            Assert.Equal(lastfall, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)
            Assert.Equal(9, atg1.Columns.Count)
            Assert.Equal(tiefe.length, Zeilen(atg1))
            For l = 0 To tiefe.length - 1
                Assert.Equal(l + 1, CInt(atg1.Item(0, l).Value))
                Gleich(tiefe.getElement(l), Zahl(atg1, 1, l))
                Gleich(gz.DesignAxialeTragZugPlugged.getElement(l), Zahl(atg1, 2, l))
                Gleich(gz.DesignAxialeTragZugUnplugged.getElement(l), Zahl(atg1, 3, l))
                Gleich(gz.DesignAxialeTragDruckPlugged.getElement(l), Zahl(atg1, 5, l))
                Gleich(gz.DesignAxialeTragDruckUnplugged.getElement(l), Zahl(atg1, 6, l))
                Gleich(gz.Beanspruchungen(lastfall).getElement(l), Zahl(atg1, 8, l))
                Gleich(einwirkung(lastfall), Zahl(atg1, 8, l))
                ' Design resistance = characteristic resistance / partial factor.
                Gleich(ta.AxialeTragZugPlugged.getElement(l) / 1.5, Zahl(atg1, 2, l))
                Gleich(ta.AxialeTragDruckPlugged.getElement(l) / 1.4, Zahl(atg1, 5, l))
            Next
            Gleich(SchaftBeiZehnMeter / 1.5, Zahl(atg1, 2, 100))
            Gleich((SchaftBeiZehnMeter + SpitzeBeiZehnMeter) / 1.4, Zahl(atg1, 5, 100))

            ' Chart: four resistance curves and the action of this load case over all depths.
            Dim kurven = form.TemplateATG1.GraphPane.CurveList
            Assert.Equal(5, kurven.Count)
            Assert.Equal(legende(lastfall), kurven(4).Label.Text)
            Assert.All(kurven, Sub(kurve) Assert.Equal(tiefe.length, kurve.Points.Count))
            Gleich(einwirkung(lastfall), kurven(4).Points(100).X)
            Gleich(-10, kurven(4).Points(100).Y)
            Gleich(gz.DesignAxialeTragDruckPlugged.getElement(100), kurven(2).Points(100).X)

            Klicken(form, "NextGrafik_Click")
        Next

        ' Next wraps from the last case to the first; previous from the first to the last.
        Assert.Equal(0, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)
        Gleich(1650, Zahl(atg1, 8, 50))
        Klicken(form, "PreviousGrafik_Click")
        Assert.Equal(1, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)
        Gleich(825, Zahl(atg1, 8, 50))
        Klicken(form, "PreviousGrafik_Click")
        Assert.Equal(0, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)
        Gleich(1650, Zahl(atg1, 8, 50))
        Assert.Empty(Meldungen)
    End Sub

#End Region

#Region "6 Hinweis zur Diskretisierung"

    ''' <summary>
    ''' The table builders of Berechnung send their discretisation note to the visible main
    ''' window, not to a second, hidden default instance of ProjektMaske on the calculation
    ''' thread. With pile toe 10 m and 3 elements the last node lies at 3 · 3.33333 = 9.99999 m.
    ''' </summary>
    <Fact>
    Public Sub DiskretisierungsHinweisDerBerechnungLandetImSichtbarenFenster()
        Dim form = NeuesProjekt()
        form.CheckBoxAP1.Checked = True
        PfahlUndBoden(form, "10", "3")
        Assert.Equal(3, PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)
        Const Hinweis As String = "Check the number of increments (discretization)!"

        ' The input check of the calculate icon refuses this division (3.33333... has more than 5
        ' decimals), see BerechnungMitUnpassenderDiskretisierungWirdAbgewiesen. The calculation is
        ' therefore run on a thread of its own as MenuBerechnungStarten runs it once its check has
        ' passed, with its exceptions caught as there. A note sent to a second form would leave
        ' that form's activation dialog open, and the thread would not end in time.
        Dim fehler As Exception = Nothing
        Dim faden As New Threading.Thread(
            Sub()
                Try
                    PROJEKTNEW.Berechnung.Ausfuehrung(form)
                Catch ex As Exception
                    fehler = ex
                End Try
            End Sub) With {.IsBackground = True}
        faden.Start()
        Abwarten(faden, 30)

        Assert.Null(fehler)
        Assert.True(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
        Assert.Equal(0.0, Math.Round(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.getElement(3) - 9.99999, 5))
        Assert.Contains(Hinweis, Meldungen)
        Assert.All(Meldungen, Sub(m) Assert.Equal(Hinweis, m))
        Dim zeilen = form.TextBoxALP6.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(Meldungen.Count, zeilen.Length)
        Assert.All(zeilen, Sub(z) Assert.StartsWith(Hinweis & " = ", z))
        Assert.Contains(Hinweis, PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Berechnungsbeschreibung)
    End Sub

#End Region

#Region "7 Regeln und Fehlerwege"

    ''' <summary>
    ''' The axial soil grid: the method chosen in the combo box is stored for the layer
    ''' (with the β, f_lim, Nq and q_lim of that method) and the capacity then runs to results.
    ''' </summary>
    <Fact>
    Public Sub MethodeAusDerKomboboxWirdGespeichertUndGerechnet()
        Dim form = NeuesProjekt()
        form.CheckBoxAP1.Checked = True
        Zeigen(form, form.TabPageINPUT2)
        Dim axial = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit
        Assert.True(Double.IsNaN(axial.bodenAxialeMethode(0)))

        MethodeWaehlen(form.DataGridView3, 0, 4)

        Assert.Equal(4.0, axial.bodenAxialeMethode(0))
        Assert.Equal({0.37, 81.0, 20.0, 5000.0}, {axial.bodenBeta(0), axial.bodenfriction_lim(0), axial.bodenNq(0), axial.bodenQb_lim(0)})
        Assert.Equal("Sand (β = MEDIUM DENSE) (API 2007)", CStr(form.DataGridView3.Item(1, 0).Value))
        Assert.Equal({0.37, 81.0, 20.0, 5000.0}, Enumerable.Range(6, 4).Select(Function(s) Zahl(form.DataGridView3, s, 0)))

        ' Another method replaces the first one.
        MethodeWaehlen(form.DataGridView3, 0, 5)
        Assert.Equal(5.0, axial.bodenAxialeMethode(0))
        Assert.Equal(0.46, axial.bodenBeta(0))
        MethodeWaehlen(form.DataGridView3, 0, 4)
        Assert.Equal(4.0, axial.bodenAxialeMethode(0))

        Eintragen(form.DataGridView3, 3, 0, "30")
        Eintragen(form.DataGridView3, 4, 0, "10")
        Zeigen(form, form.TabPageINPUT1)
        Eintragen(form.DataGridView1, 3, 0, "10")
        Eintragen(form.DataGridView1, 4, 0, "2")
        Eintragen(form.DataGridView1, 5, 0, "0.05")

        Berechnen(form)

        Assert.Empty(Meldungen)
        Assert.True(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
        Zeigen(form, form.TabPageAXIOUTPUT1)
        Gleich(SchaftBeiZehnMeter + SpitzeBeiZehnMeter, Zahl(form.DataGridViewErgebnisAT1, 5, 100))
    End Sub

    <Fact>
    Public Sub OhneBodenmethodeWirdNichtGerechnet()
        Dim form = NeuesProjekt()
        form.CheckBoxAP1.Checked = True
        Zeigen(form, form.TabPageINPUT1)
        Eintragen(form.DataGridView1, 3, 0, "10")
        Eintragen(form.DataGridView1, 4, 0, "2")
        Eintragen(form.DataGridView1, 5, 0, "0.05")
        Zeigen(form, form.TabPageINPUT2)
        Eintragen(form.DataGridView3, 3, 0, "30")
        Eintragen(form.DataGridView3, 4, 0, "10")

        Berechnen(form)

        Assert.Equal({"Select a method of axial capacity!"}, Meldungen)
        Assert.StartsWith("Select a method of axial capacity! = ", form.TextBoxALP6.Text)
        Assert.False(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
        Zeigen(form, form.TabPageAXIOUTPUT1)
        Assert.Equal(0, Zeilen(form.DataGridViewErgebnisAT1))
    End Sub

    <Fact>
    Public Sub Geo2OhneLastWirdNichtGerechnet()
        Dim form = NeuesProjekt()
        form.CheckBoxAP3.Checked = True
        PfahlUndBoden(form)
        Zeigen(form, form.TabPageINPUT5)
        ' The second load row stays empty (NaN).
        Lastzeilen(form, form.DataGridView7, 2)
        Eintragen(form.DataGridView7, 1, 0, "-1000")
        Eintragen(form.DataGridView7, 2, 0, "200")
        Assert.True(Double.IsNaN(PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload(1)))

        Berechnen(form)

        Assert.Equal({"Enter the axial load (ULS-DIN 1054)!"}, Meldungen)
        Assert.False(PROJEKTNEW.Berechnung.axialNachweisGEO2Execute)
        Zeigen(form, form.TabPageAXIOUTPUT3)
        Assert.Equal(0, form.DataGridViewErgebnisATG1.Columns.Count)
    End Sub

    <Fact>
    Public Sub VerformungOhneLastWirdNichtGerechnet()
        Dim form = NeuesProjekt()
        form.CheckBoxAP4.Checked = True
        PfahlUndBoden(form)
        Zeigen(form, form.TabPageINPUT4)
        Assert.True(Double.IsNaN(PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(0)))

        Berechnen(form)

        Assert.Equal({"Enter the axial load!"}, Meldungen)
        Assert.False(PROJEKTNEW.Berechnung.VerschiebungExecute)
        Assert.False(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
    End Sub

    ''' <summary>
    ''' A non-numeric entry in the pile grid is reported and cleared; the empty (NaN) cell then
    ''' refuses the calculation.
    ''' </summary>
    <Fact>
    Public Sub UngueltigerPfahlwertWirdGeleertUndVerweigertDieBerechnung()
        Dim form = NeuesProjekt()
        form.CheckBoxAP1.Checked = True
        PfahlUndBoden(form)
        Zeigen(form, form.TabPageINPUT1)

        Eintragen(form.DataGridView1, 4, 0, "zwei")

        Assert.Equal({"Check the diameter!"}, Meldungen)
        Assert.Equal("", CStr(form.DataGridView1.Item(4, 0).Value))
        Assert.True(Double.IsNaN(PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlD(0)))
        Meldungen.Clear()

        Berechnen(form)

        Assert.Equal({"Enter the diameter!"}, Meldungen)
        Assert.False(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
    End Sub

    ''' <summary>
    ''' The input check of the calculate icon refuses a pile toe that the elements do not divide
    ''' within 5 decimals (10 m / 3), before any table is built.
    ''' </summary>
    <Fact>
    Public Sub BerechnungMitUnpassenderDiskretisierungWirdAbgewiesen()
        Dim form = NeuesProjekt()
        form.CheckBoxAP1.Checked = True
        PfahlUndBoden(form, "10", "3")

        Berechnen(form)

        Assert.Equal({"Check the number of increments (discretization)!"}, Meldungen)
        Assert.StartsWith("Check the number of increments (discretization)! = ", form.TextBoxALP6.Text)
        Assert.False(PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute)
        Assert.Null(PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte)

        ' Zero elements reach the check of the element count, not an overflow in the
        ' discretisation check.
        Meldungen.Clear()
        Eintragen(form.TextBoxALP3, "0")
        Berechnen(form)
        Assert.Equal({"The number of increments must be greater als 0!"}, Meldungen)
    End Sub

#End Region

End Class
