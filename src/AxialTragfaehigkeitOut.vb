' Fills the axial capacity results page of the project form with five result grids
' (DataGridViewErgebnisAT1 to AT5) and five ZedGraph charts (TemplateAT1 to AT5), all keyed to the
' depth vector TiefeZVector of PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.
' projektAxialTragfaehigkeitSauber empties the charts and strips every grid of its columns.
' AxialeTragfaehigkeitErgebnisDarstellung then rebuilds the components, writes the tables and
' draws the charts, in that order. Grid n and chart n show the same result vectors, once as
' numbers per depth and once as curves over depth; grids AT1, AT4 and AT5 add plug state or method
' columns.
Imports ZedGraph

Module AxialTragfaehigkeitOut

    ''' <summary>
    ''' Resets the five chart templates and removes all columns of the five result grids, which on
    ''' an unbound DataGridView also removes its rows. The table routine below writes to fixed
    ''' column indices, so it cannot run on a grid left in this state.
    ''' </summary>
    Public Sub projektAxialTragfaehigkeitSauber(ByVal Eingabeform As ProjektMaske)
        GraphikSauber(Eingabeform.TemplateAT1)
        GraphikSauber(Eingabeform.TemplateAT2)
        GraphikSauber(Eingabeform.TemplateAT3)
        GraphikSauber(Eingabeform.TemplateAT4)
        GraphikSauber(Eingabeform.TemplateAT5)

        Eingabeform.DataGridViewErgebnisAT1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAT2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAT3.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAT4.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAT5.Columns.Clear()

    End Sub

    ''' <summary>
    ''' Runs only when axial capacity is selected in the input (Berechnungsverfahren) and flagged as
    ''' executed in Berechnung; VB's And evaluates both flags either way. The component call must
    ''' come first: the code comment says it creates the tables, and the table step addresses cells
    ''' by column number on grids that the clearing routine left without columns.
    ''' </summary>
    Public Sub AxialeTragfaehigkeitErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit And PROJEKTNEW.Berechnung.AxialeTragfaehigkeitExecute Then
            'dynamische Ergebniskomponenten (Gruppenboxen, Tabellen, Grafik, usw.)
            AxialTragfaehigkeitOutINI.AxialeTragfaehigkeitErgebnisKomponente(Eingabeform)
            'Schreiben der Ergebnisse in die Tabelle
            AxialeTragfaehigkeitErgebnisTabelleDarstellung(Eingabeform)
            'Schreiben der Ergebnisse in die Grafik
            AxialeTragfaehigkeitErgebnisGrafikDarstellung(Eingabeform)
        End If
    End Sub

    ''' <summary>
    ''' Writes one row per depth into each of the five grids. The loop index i is both the element
    ''' index of every result vector and the grid row index. That row is only the one just added
    ''' when each grid has no data rows at the start, so the grids are expected to be empty here.
    ''' Column 0 gets the 1-based row number and column 1 the depth, repeated in all five grids;
    ''' e.g. with three depths, rows 0, 1, 2 are numbered 1, 2, 3.
    ''' </summary>
    Public Sub AxialeTragfaehigkeitErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske)
        With PROJEKTNEW.Berechnung
            With .AxialTragfaehigkeitsBerechnung
                ' Every vector read below must hold at least TiefeZVector.length elements. For an
                ' empty depth vector the body never runs and the grids get no rows.
                For i = 0 To .TiefeZVector.length - 1


                    Eingabeform.DataGridViewErgebnisAT1.Rows.Add()
                    Eingabeform.DataGridViewErgebnisAT1.Item(0, i).Value = (i + 1)
                    Eingabeform.DataGridViewErgebnisAT1.Item(1, i).Value = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT1.Item(2, i).Value = .AxialeTragZugPlugged.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT1.Item(3, i).Value = .AxialeTragZugUnplugged.getElement(i).ToString
                    ' The plug state columns are read with Item(i) instead of getElement. They
                    ' follow the tension pair (column 4) and the compression pair (column 7).
                    Eingabeform.DataGridViewErgebnisAT1.Item(4, i).Value = .ZugPfahlPlugorUnplug.Item(i).ToString
                    Eingabeform.DataGridViewErgebnisAT1.Item(5, i).Value = .AxialeTragDruckPlugged.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT1.Item(6, i).Value = .AxialeTragDruckUnplugged.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT1.Item(7, i).Value = .DruckPfahlPlugorUnplug.Item(i).ToString

                    Eingabeform.DataGridViewErgebnisAT2.Rows.Add()
                    Eingabeform.DataGridViewErgebnisAT2.Item(0, i).Value = (i + 1)
                    Eingabeform.DataGridViewErgebnisAT2.Item(1, i).Value = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT2.Item(2, i).Value = .PfahlMantelAkkuZugAeussere.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT2.Item(3, i).Value = .PfahlMantelAkkuZugInnere.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT2.Item(4, i).Value = .PfahlMantelAkkuDruckAeussere.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT2.Item(5, i).Value = .PfahlMantelAkkuDruckInnere.getElement(i).ToString

                    Eingabeform.DataGridViewErgebnisAT3.Rows.Add()
                    Eingabeform.DataGridViewErgebnisAT3.Item(0, i).Value = (i + 1)
                    Eingabeform.DataGridViewErgebnisAT3.Item(1, i).Value = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT3.Item(2, i).Value = .PfahlSpitzenDruckPlugged.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT3.Item(3, i).Value = .PfahlSpitzenDruckUnplugged.getElement(i).ToString

                    Eingabeform.DataGridViewErgebnisAT4.Rows.Add()
                    Eingabeform.DataGridViewErgebnisAT4.Item(0, i).Value = (i + 1)
                    Eingabeform.DataGridViewErgebnisAT4.Item(1, i).Value = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT4.Item(2, i).Value = .MantelZugAeussere.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT4.Item(3, i).Value = .MantelZugInnere.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT4.Item(4, i).Value = .MantelDruckAeussere.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT4.Item(5, i).Value = .MantelDruckInnere.getElement(i).ToString
                    ' Methode(i) appears in both AT4 (column 6) and AT5 (column 4), so the two
                    ' grids carry the same per-depth method entry.
                    Eingabeform.DataGridViewErgebnisAT4.Item(6, i).Value = .Methode(i).ToString

                    Eingabeform.DataGridViewErgebnisAT5.Rows.Add()
                    Eingabeform.DataGridViewErgebnisAT5.Item(0, i).Value = (i + 1)
                    Eingabeform.DataGridViewErgebnisAT5.Item(1, i).Value = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT5.Item(2, i).Value = .SpitzendruckPlugged.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT5.Item(3, i).Value = .SpitzendruckUnplugged.getElement(i).ToString
                    Eingabeform.DataGridViewErgebnisAT5.Item(4, i).Value = .Methode(i).ToString
                Next
            End With
        End With
    End Sub

    ''' <summary>
    ''' Draws five charts by calling GrafikFormat.FormatGraphik1 once per result vector, always with
    ''' TiefeZVector as the second vector; several calls share a template and differ only in legend
    ''' text (kennung) and colour. Title and axis texts are German when Sprache is True and English
    ''' otherwise. Symbol, line style, size value and two-axis flag are set before the first call
    ''' and reused unchanged by all sixteen calls, so changing them there changes every chart.
    ''' </summary>
    Public Sub AxialeTragfaehigkeitErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske)

        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        With PROJEKTNEW.Berechnung
            With .AxialTragfaehigkeitsBerechnung
                Dim kennung As String = ""
                Dim achse1, achse2 As String
                Dim Farbe As System.Drawing.Color
                Dim Strich As System.Drawing.Drawing2D.DashStyle
                Dim Zeichen As SymbolType = ZedGraph.SymbolType.None
                Dim ueberschrift As String
                Dim zweiAchsen As Boolean
                Dim randgroesse As Double


                'Grafik 1
                Select Case Sprache
                    Case Is = True
                        ueberschrift = "Axiale Tragfähigkeit über die Tiefe"
                        achse1 = "Axiale Tragfähigkeit [kN]"
                        ' The depth axis text is assigned only in this block. The later Select
                        ' blocks change the title and the value-axis text and leave achse2 as set
                        ' for chart 1.
                        achse2 = "Tiefe unter Seeboden [m]"
                    Case Else
                        ueberschrift = "Axial Capacity Vs. Depth"
                        achse1 = "Axial Capacity [kN]"
                        achse2 = "Depth below Mudline [m]"
                End Select
                ' Legend text of the first curve. Between calls on the same chart, only kennung
                ' and Farbe are reassigned.
                kennung = "Rt,k (Plugged) [kN]"
                Farbe = Color.Green
                ' Strich, randgroesse and zweiAchsen are not assigned again in this method, so
                ' every later call reuses these values.
                Strich = Drawing2D.DashStyle.Solid
                randgroesse = 2.0
                zweiAchsen = True

                'Aufruf der Graphik
                GrafikFormat.FormatGraphik1(.AxialeTragZugPlugged, .TiefeZVector, _
                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                Zeichen, Strich, randgroesse, _
                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT1)

                ' Second curve on TemplateAT1. Only legend text and colour change; all other
                ' arguments carry over from the first call.
                kennung = "Rt,k (Unplugged) [kN]"
                Farbe = Color.Gold
                GrafikFormat.FormatGraphik1(.AxialeTragZugUnplugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT1)

                kennung = "Rc,k (Plugged) [kN]"
                Farbe = Color.Blue
                GrafikFormat.FormatGraphik1(.AxialeTragDruckPlugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT1)

                kennung = "Rc,k (Unplugged) [kN]"
                Farbe = Color.Red
                GrafikFormat.FormatGraphik1(.AxialeTragDruckUnplugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT1)

                'Grafik 2
                Select Case Sprache
                    Case Is = True
                        ueberschrift = "Mantelreibung über die Tiefe"
                        achse1 = "Mantelreibung [kN]"
                    Case Else
                        ueberschrift = "Skin Friction with Depth"
                        achse1 = "Skin Friction [kN]"
                End Select
                ' Chart 2 puts the four accumulated skin friction vectors (PfahlMantelAkku...,
                ' outer and inner, tension and compression) on TemplateAT2. It keeps the
                ' depth-axis text from chart 1.
                kennung = "∑F,t [kN]"
                Farbe = Color.Green
                GrafikFormat.FormatGraphik1(.PfahlMantelAkkuZugAeussere, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT2)

                kennung = "∑Fi,t [kN]"
                Farbe = Color.Gold
                GrafikFormat.FormatGraphik1(.PfahlMantelAkkuZugInnere, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT2)

                kennung = "∑F,c [kN]"
                Farbe = Color.Red
                GrafikFormat.FormatGraphik1(.PfahlMantelAkkuDruckAeussere, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT2)

                kennung = "∑Fi,c [kN]"
                Farbe = Color.Blue
                GrafikFormat.FormatGraphik1(.PfahlMantelAkkuDruckInnere, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT2)


                'Grafik 3
                Select Case Sprache
                    Case Is = True
                        ueberschrift = "Spitzenwiderstand über die Tiefe"
                        achse1 = "Spitzenwiderstand [kN]"
                    Case Else
                        ueberschrift = "End Bearing Capacity with Depth"
                        achse1 = "End Bearing Capacity [kN]"
                End Select
                ' Chart 3 plots the plugged and unplugged tip vectors in red and blue on
                ' TemplateAT3.
                kennung = "Qb (Plugged) [kN]"
                Farbe = Color.Red
                GrafikFormat.FormatGraphik1(.PfahlSpitzenDruckPlugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT3)

                kennung = "Qb (Unplugged) [kN]"
                Farbe = Color.Blue
                GrafikFormat.FormatGraphik1(.PfahlSpitzenDruckUnplugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT3)

                'Grafik 4

                Select Case Sprache
                    Case Is = True
                        ueberschrift = "Mantelreibung für letzte Tiefe"
                        achse1 = "Mantelreibung [kN/m²]"
                    Case Else
                        ueberschrift = "Skin Friction (Last Depth)"
                        achse1 = "Skin Friction [kN/m²]"
                End Select
                ' Chart 4 plots MantelZug and MantelDruck, outer and inner, in kN/m² on
                ' TemplateAT4 against the same depth vector as the other charts.
                kennung = "f,t [kN/m²]"
                Farbe = Color.Green
                GrafikFormat.FormatGraphik1(.MantelZugAeussere, .TiefeZVector, _
                                                      ueberschrift, kennung, achse1, achse2, Farbe, _
                                                      Zeichen, Strich, randgroesse, _
                                                      zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT4)

                kennung = "fi,t [kN/m²]"
                Farbe = Color.Gold
                GrafikFormat.FormatGraphik1(.MantelZugInnere, .TiefeZVector, _
                                               ueberschrift, kennung, achse1, achse2, Farbe, _
                                               Zeichen, Strich, randgroesse, _
                                               zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT4)

                kennung = "f,c [kN/m²]"
                Farbe = Color.Red
                GrafikFormat.FormatGraphik1(.MantelDruckAeussere, .TiefeZVector, _
                                               ueberschrift, kennung, achse1, achse2, Farbe, _
                                               Zeichen, Strich, randgroesse, _
                                               zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT4)

                kennung = "fi,c [kN/m²]"
                Farbe = Color.Blue
                GrafikFormat.FormatGraphik1(.MantelDruckInnere, .TiefeZVector, _
                                               ueberschrift, kennung, achse1, achse2, Farbe, _
                                               Zeichen, Strich, randgroesse, _
                                               zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT4)
                'Grafik 5
                Select Case Sprache
                    Case Is = True
                        ueberschrift = "Spitzendruck für letzte Tiefe"
                        achse1 = "Spitzendruck [kN/m²]"
                    Case Else
                        ueberschrift = "End Bearing (Last Depth)"
                        achse1 = "End Bearing [kN/m²]"
                End Select
                ' Chart 5 plots SpitzendruckPlugged and SpitzendruckUnplugged in kN/m² on
                ' TemplateAT5, again in red and blue.
                kennung = "qb (Plugged) [kN/m²]"
                Farbe = Color.Red
                GrafikFormat.FormatGraphik1(.SpitzendruckPlugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT5)

                kennung = "qb (Unplugged) [kN/m²]"
                Farbe = Color.Blue
                GrafikFormat.FormatGraphik1(.SpitzendruckUnplugged, .TiefeZVector, _
                                                ueberschrift, kennung, achse1, achse2, Farbe, _
                                                Zeichen, Strich, randgroesse, _
                                                zweiAchsen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateAT5)

            End With
        End With
    End Sub

End Module
