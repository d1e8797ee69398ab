' Shows the p-y curves of one load case j on the project form: a chart with one curve per depth
' plus the current operating points, and a table listing every curve point.
' PYKurvenErgebnisDarstellung runs only when the p-y option is selected and its calculation has
' run. It builds the result component, then draws the chart and fills the table. Both read
' PROJEKTNEW.Berechnung.PY_KurvenBerechnung, where PYKurven(j)(i) is a pair of vectors for depth
' node i: element 0 holds the y values and element 1 the p values. projektPYKurvenSauber resets
' the chart and the grid.
Imports ZedGraph

Module LateralPY_KurvenOut


    Public NummerGrafikPYKurven As Integer 'Anzahl der LC

    ''' <summary>
    ''' Clears chart template LVK1 and the p-y result grid, so the next output starts from empty
    ''' controls.
    ''' </summary>
    Sub projektPYKurvenSauber(ByVal Eingabeform As ProjektMaske)


        'Grafik
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLVK1)

        'Ergebnis Tabelle 
        Eingabeform.DataGridViewErgebnisLVK1.Rows.Clear()


    End Sub


    Sub PYKurvenErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)


        ' Both the selected option and the executed flag must be True; otherwise nothing is shown
        ' for case j.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven = True And _
            PROJEKTNEW.Berechnung.PYKurvenExecute = True Then


            'Laterale PYKurven-Ergebnisse
            LateralPY_KurvenOutINI.PYKurvenErgebnisKomponente(Eingabeform)

            'Grafik PYKurven
            PYKurvenErgebnisGrafikDarstellung(Eingabeform, j)

            'Ergebnistabelle PYKurven(z)
            PYKurvenErgebnisTabelleDarstellung(Eingabeform, j)

        End If

    End Sub


    '###################################################################################
    'Tabellarische Ergebnisdarstellung PY-Kurven
    Sub PYKurvenErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske, ByVal j As Integer)


        'Verformung 
        Dim PYKurven As List(Of List(Of List(Of Vector))) = PROJEKTNEW.Berechnung.PY_KurvenBerechnung.PYKurven
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.PY_KurvenBerechnung.TiefeZVector

        Dim p As Integer

        ' Clearing first is needed because rows are addressed by the running counter p, which
        ' counts from the first row.
        EingabeForm.DataGridViewErgebnisLVK1.Rows.Clear()

        p = 0
        ' All depth curves of case j are flattened into one grid. p counts rows across all depths,
        ' while column 0 restarts at 1 for each depth. Example: two depths with three points each
        ' give six rows numbered 1, 2, 3, 1, 2, 3; the first three show TiefeZVector(0) and the
        ' last three TiefeZVector(1).
        For i = 0 To PYKurven.Item(j).Count - 1

            ' The point count comes from the y vector, so the p vector at index 1 must be at least
            ' as long.
            For y = 0 To PYKurven.Item(j).Item(i).Item(0).length - 1
                EingabeForm.DataGridViewErgebnisLVK1.Rows.Add()
                p = p + 1
                EingabeForm.DataGridViewErgebnisLVK1.Item(0, p - 1).Value = y + 1
                EingabeForm.DataGridViewErgebnisLVK1.Item(1, p - 1).Value = TiefeZVector.getElement(i).ToString
                EingabeForm.DataGridViewErgebnisLVK1.Item(2, p - 1).Value = PYKurven.Item(j).Item(i).Item(0).getElement(y).ToString
                EingabeForm.DataGridViewErgebnisLVK1.Item(3, p - 1).Value = PYKurven.Item(j).Item(i).Item(1).getElement(y).ToString
            Next

        Next


    End Sub

    '###################################################################################
    'Grafische Ergebnisdarstellung PY-Kurven für alle Tiefen-Kurven 
    Sub PYKurvenErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske, ByVal j As Integer)


        'PYKurven
        Dim PYKurven As List(Of List(Of List(Of Vector))) = PROJEKTNEW.Berechnung.PY_KurvenBerechnung.PYKurven

        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.PY_KurvenBerechnung.TiefeZVector

        'Verschiebung 
        Dim VerschiebungsBerechnung As VerformungsBerechnung = PROJEKTNEW.Berechnung.VerformungsBerechnung

        'Berechnungsverfahren 
        Dim LateraleLastMomentBerechnung As LateralLastMomentBerechnung = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung

        'Graphic Option
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        'Laterale Belastungen
        Dim Hload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload
        Dim Mload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload

        Dim Hverformung As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.HVerformung
        Dim Mverformung As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.MVerformung


        'Laterale Einwirkung Beschriftung
        Dim LatEinwirkungBeschriftung As String = ""

        Dim Berechnungsverfahren As Berechnungsverfahren
        Berechnungsverfahren = PROJEKTNEW.Eingabedaten.Berechnungsverfahren

        'Kurvenbeschriftung, x-achse und y-achse Beschriftung 
        Dim kurvenBeschriftung3, UeberschriftXachse1, UeberschriftYachse1 As String

        ' The chart title describes the load case. If the displacement calculation ran under
        ' either lateral mode, the title shows Hk and Mk from the load lists. Otherwise, if the
        ' lateral load calculation ran, it shows yk and Betak from the deformation lists. Entry j
        ' is read only when the first list has it, and Mload or Mverformung must be at least as
        ' long. In all other cases the title stays empty.
        If PROJEKTNEW.Berechnung.VerschiebungExecute And (Berechnungsverfahren.lateraleVerformungVerdrehung Or Berechnungsverfahren.lateraleLastMoment) = True Then

            If Hload.Count - 1 >= j Then

                LatEinwirkungBeschriftung = "Hk = " + Hload.Item(j).ToString + " [kN], Mk = " + Mload.Item(j).ToString + " [kNm]"

            End If

        ElseIf PROJEKTNEW.Berechnung.LateralLastExecute Then

            If Hverformung.Count - 1 >= j Then

                LatEinwirkungBeschriftung = "yk = " + Hverformung.Item(j).ToString + " [m], Betak = " + Mverformung.Item(j).ToString + " [kNm]"

            End If

        Else

            LatEinwirkungBeschriftung = ""

        End If

        If sprache = True Then
            'Aktuelle PY-Kurve
            kurvenBeschriftung3 = "Aktuell"
        Else
            'Aktuelle PY-Kurve
            kurvenBeschriftung3 = "Current"
        End If

        ' The axis captions are the same in both languages.
        UeberschriftYachse1 = "P [kN/m]"
        UeberschriftXachse1 = "y [m]"

        ' Before the family of curves, the current state of case j is drawn as one triangle-marked
        ' curve of y against p_akt. It comes from the displacement calculation in rotation mode,
        ' otherwise from the lateral load calculation. If neither pair of flags holds, no current
        ' curve is drawn.
        If PROJEKTNEW.Berechnung.VerschiebungExecute And Berechnungsverfahren.lateraleVerformungVerdrehung Then

            'Grafikdarstellung
            GrafikFormat.FormatGraphik2(VerschiebungsBerechnung.y(j),
                                    VerschiebungsBerechnung.p_akt(j),
                                    LatEinwirkungBeschriftung,
                                    kurvenBeschriftung3,
                                    UeberschriftXachse1,
                                    UeberschriftYachse1,
                                    Color.Black,
                                    ZedGraph.SymbolType.Triangle,
                                    Drawing2D.DashStyle.Solid,
                                    1,
                                    False,
                                    EingabeForm.TemplateLVK1)

        ElseIf PROJEKTNEW.Berechnung.LateralLastExecute And Berechnungsverfahren.lateraleLastMoment Then

            'Grafikdarstellung
            GrafikFormat.FormatGraphik2(LateraleLastMomentBerechnung.y(j),
                                    LateraleLastMomentBerechnung.p_akt(j),
                                    LatEinwirkungBeschriftung,
                                    kurvenBeschriftung3,
                                    UeberschriftXachse1,
                                    UeberschriftYachse1,
                                    Color.Black,
                                    ZedGraph.SymbolType.Triangle,
                                    Drawing2D.DashStyle.Solid,
                                    1,
                                    False,
                                    EingabeForm.TemplateLVK1)

        End If

        ' Each depth node adds one curve from its stored y and p vectors. The curve is labelled
        ' with its depth and colored from three RandomNumber draws.
        For i = 0 To PYKurven.Item(j).Count - 1
            'Kurvenfarbe
            Dim kurvenfarbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
            kurvenBeschriftung3 = "T = " + TiefeZVector.getElement(i).ToString

            'Grafikdarstellung
            GrafikFormat.FormatGraphik2(PYKurven.Item(j).Item(i).Item(0),
                                        PYKurven.Item(j).Item(i).Item(1),
                                        LatEinwirkungBeschriftung,
                                        kurvenBeschriftung3,
                                        UeberschriftXachse1,
                                        UeberschriftYachse1,
                                        kurvenfarbe,
                                        ZedGraph.SymbolType.None,
                                        Drawing2D.DashStyle.Solid,
                                        1,
                                        True,
                                        EingabeForm.TemplateLVK1)

        Next



    End Sub

    '###################################################################################


End Module
