' Presents the lateral load/moment results of one load case on the project form: it fills nine
' result grids and nine chart templates from the shared calculation object
' PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung. LateralLastErgebnisDarstellung is the entry
' point. It acts only when the lateral load/moment method is selected and its calculation has run.
' It then builds the result controls, writes the tables, draws the charts, and finally builds and
' fills the summary table. The index i selects the load case in every per-case list, while the
' depth vector, Es and G0 are shared by all cases, and values are only read, never written back.
Imports ZedGraph
Imports System.Data.SqlClient

Module LateralLastOut


    ''' <summary>
    ''' The order is required: the result components are created before any grid or template is
    ''' filled, and the summary table component is created before
    ''' AusgabeTabelleLastMomentDarstellung writes into it. The summary call receives
    ''' NummerGrafikLateralVerformung, not i. Nothing happens unless both the method flag and the
    ''' executed flag are True.
    ''' </summary>
    Sub LateralLastErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)


        'Beginn Ausgabetabelle ###########################################################

        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True And _
            PROJEKTNEW.Berechnung.LateralLastExecute = True Then


            'Laterale V-Ergebnisse komponente erstellen    
            LateralVerformungLastOutINI.LateraleVerformungErgebnisKomponente(Eingabeform)

            'Berechnungsausgabe Tabelle y(z), phi(z)
            LateraleLastErgebnisTabelleDarstellung(Eingabeform, i)

            'Berechnungsausgabe Grafik y(z), phi(z)
            LateraleLastErgebnisGrafikDarstellung(Eingabeform, i)

            'Ergebnis Tabelle komponente erstellen
            LateralAusgabeTabelleOutINI.AusgabeTabelleKomponente(Eingabeform)

            'Zusammenfassende Ausgabe als Tabelle
            LateralAusgabeTabelleOut.AusgabeTabelleLastMomentDarstellung(Eingabeform, NummerGrafikLateralVerformung)

        End If

    End Sub

    'Lateral Last Ergebnis Tabelle y(z) und Phi(z)
    Sub LateraleLastErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske, ByVal i As Integer)


        'vector
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.TiefeZVector
        ' Es and G0 depend on depth only, so the same values are listed for every load case. They
        ' need at least as many elements as TiefeZVector, because the loop below indexes them by
        ' depth node j.
        Dim EsVector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.EsVector
        Dim G0Vector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.G0Vector
        Dim leVector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.leVector

        'liste
        Dim EphkSwitchList As List(Of String) = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.EphkSwitchList
        ' Short alias for the calculation object. Its per-case members (y, beta, elemList, fy,
        ' p_akt, p_ult, p_res, p_mass, SFpyBend, SFpyTotal) are lists indexed by load case i, each
        ' holding data indexed by depth node.
        Dim LateraleLastMomentBerechnung As LateralLastMomentBerechnung = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung

        ' One pass per depth node fills row j of all nine grids together. Each grid gets
        ' Rows.Add() and is then addressed as row j, so the rows only line up if every grid is
        ' empty when the loop starts. Column 0 is always the 1-based node number and column 1 the
        ' depth.
        For j = 0 To TiefeZVector.Count - 1

            'Verdrehung Tabelle 
            EingabeForm.DataGridViewErgebnisLV1.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV1.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV1.Item(1, j).Value = TiefeZVector.getElement(j).ToString     '"Tiefe unter Seeboden"
            ' Column 2 is the lateral displacement of case i at node j; the same y(i) vector is
            ' drawn as the deflection line in the chart method.
            EingabeForm.DataGridViewErgebnisLV1.Item(2, j).Value = LateraleLastMomentBerechnung.y(i).getElement(j).ToString


            'Steifezahl Tabelle 
            EingabeForm.DataGridViewErgebnisLV2.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV2.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV2.Item(1, j).Value = TiefeZVector.getElement(j).ToString                      '"Tiefe unter Seeboden"
            ' beta(i) holds the rotation at each node, the same vector that the rotation chart
            ' draws.
            EingabeForm.DataGridViewErgebnisLV2.Item(2, j).Value = LateraleLastMomentBerechnung.beta(i).getElement(j).ToString


            'Querkraft
            EingabeForm.DataGridViewErgebnisLV3.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV3.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV3.Item(1, j).Value = TiefeZVector.getElement(j).ToString                      '"Tiefe unter Seeboden"
            ' Shear and moment are stored per element, not per node. With N depth nodes,
            ' elemList(i) holds N - 1 element vectors; entries 0 and 2 are read as shear at the
            ' element's start and end. Each node except the last takes the start value of element
            ' j. The last node has no element starting there, so it takes entry 2 of element j -
            ' 1. Example: 5 nodes give elements 0 to 3; nodes 0 to 3 read element j entry 0, and
            ' node 4 reads element 3 entry 2.
            If j < TiefeZVector.Count - 1 Then
                EingabeForm.DataGridViewErgebnisLV3.Item(2, j).Value = LateraleLastMomentBerechnung.elemList(i).Item(j).getElement(0).ToString
            ElseIf j = TiefeZVector.Count - 1 Then
                EingabeForm.DataGridViewErgebnisLV3.Item(2, j).Value = LateraleLastMomentBerechnung.elemList(i).Item(j - 1).getElement(2).ToString
            End If

            'Moment
            EingabeForm.DataGridViewErgebnisLV4.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV4.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV4.Item(1, j).Value = TiefeZVector.getElement(j).ToString                          '"Tiefe unter Seeboden"
            ' Same start/end split as the shear column, with entry 1 for the element start and
            ' entry 3 for the last node, taken from the final element.
            If j < TiefeZVector.Count - 1 Then
                EingabeForm.DataGridViewErgebnisLV4.Item(2, j).Value = LateraleLastMomentBerechnung.elemList(i).Item(j).getElement(1).ToString
            ElseIf j = TiefeZVector.Count - 1 Then
                EingabeForm.DataGridViewErgebnisLV4.Item(2, j).Value = LateraleLastMomentBerechnung.elemList(i).Item(j - 1).getElement(3).ToString
            End If

            'Auflager Tabelle 
            EingabeForm.DataGridViewErgebnisLV5.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV5.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV5.Item(1, j).Value = TiefeZVector.getElement(j).ToString                      '"Tiefe unter Seeboden"
            ' fy(i) is the support reaction per node for case i, also drawn in the support
            ' reaction chart.
            EingabeForm.DataGridViewErgebnisLV5.Item(2, j).Value = LateraleLastMomentBerechnung.fy(i).getElement(j).ToString

            'BettungsSpannung p(z)
            EingabeForm.DataGridViewErgebnisLV6.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV6.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV6.Item(1, j).Value = TiefeZVector.getElement(j).ToString                          '"Tiefe unter Seeboden"
            ' Subgrade pressures are shown as magnitudes, so any sign from the calculation is
            ' dropped here; the chart reaches the same result through absVector. Column 5 holds
            ' the text from EphkSwitchList, which must have one entry per depth node.
            EingabeForm.DataGridViewErgebnisLV6.Item(2, j).Value = Math.Abs(LateraleLastMomentBerechnung.p_akt(i).getElement(j)).ToString
            EingabeForm.DataGridViewErgebnisLV6.Item(3, j).Value = Math.Abs(LateraleLastMomentBerechnung.p_ult(i).getElement(j)).ToString
            EingabeForm.DataGridViewErgebnisLV6.Item(4, j).Value = Math.Abs(LateraleLastMomentBerechnung.p_res(i).getElement(j)).ToString
            EingabeForm.DataGridViewErgebnisLV6.Item(5, j).Value = EphkSwitchList.Item(j).ToString                               '"Switch"
            EingabeForm.DataGridViewErgebnisLV6.Item(6, j).Value = Math.Abs(LateraleLastMomentBerechnung.p_mass(i).getElement(j)).ToString


            'Ultimative Bettungsspannung sfpy
            EingabeForm.DataGridViewErgebnisLV7.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV7.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV7.Item(1, j).Value = TiefeZVector.getElement(j).ToString                                              '"Tiefe unter Seeboden"
            ' SFpyTip is a single vector used for every load case, whereas SFpyBend and SFpyTotal
            ' are indexed by i.
            EingabeForm.DataGridViewErgebnisLV7.Item(2, j).Value = Math.Abs(LateraleLastMomentBerechnung.SFpyTip.getElement(j)).ToString           '"SFpyTip"
            EingabeForm.DataGridViewErgebnisLV7.Item(3, j).Value = Math.Abs(LateraleLastMomentBerechnung.SFpyBend(i).getElement(j)).ToString
            EingabeForm.DataGridViewErgebnisLV7.Item(4, j).Value = Math.Abs(LateraleLastMomentBerechnung.SFpyTotal(i).getElement(j)).ToString

            'Steifemodul Es Tabelle 
            EingabeForm.DataGridViewErgebnisLV8.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV8.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV8.Item(1, j).Value = TiefeZVector.getElement(j).ToString                      '"Tiefe unter Seeboden"
            EingabeForm.DataGridViewErgebnisLV8.Item(2, j).Value = EsVector.getElement(j).ToString


            'Ges Damping 
            EingabeForm.DataGridViewErgebnisLV9.Rows.Add()
            EingabeForm.DataGridViewErgebnisLV9.Item(0, j).Value = j + 1
            EingabeForm.DataGridViewErgebnisLV9.Item(1, j).Value = TiefeZVector.getElement(j).ToString                      '"Tiefe unter Seeboden"
            EingabeForm.DataGridViewErgebnisLV9.Item(2, j).Value = G0Vector.getElement(j).ToString

        Next

    End Sub

    'Lateral Last Ergebnisgrafik Moment, Querkraft
    Sub LateraleLastErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)


        'Tiefe zvector
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.TiefeZVector
        ' Only the depth vector and the two soil profiles are read here directly. Every
        ' FormatGraphik1 call below plots a value vector against TiefeZVector, so each such vector
        ' needs one entry per depth node.
        Dim EsVector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.EsVector
        Dim G0Vector As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.G0Vector


        Dim LateraleLastMomentBerechnung As LateralLastMomentBerechnung = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung

        'Kurvenbeschriftung LC1 
        Dim kurvenBeschriftung1 As String
        'Kurvenbeschriftung LC2 
        Dim kurvenBeschriftung2 As String
        'Kurvenbeschriftung LC3 
        Dim kurvenBeschriftung3 As String

        'Kurvenfarbe
        Dim kurvenfarbe As Color

        'Graphic Option
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache


        '###############################################
        ' Lateral Verformung y(z)  (Load)
        'Überschrift Grafik1, x-achse und y-achse Beschriftung
        Dim Ueberschrift1 As String
        ' UeberschriftYachse1 is set once and reused as the depth axis caption of all nine charts.
        ' UeberschriftXachse1 is overwritten before each chart with the quantity being plotted.
        Dim UeberschriftXachse1 As String
        Dim UeberschriftYachse1 As String

        ' sprache True selects German captions and False English ones. The curve label uses the
        ' 1-based case number, so i = 0 becomes "LC 1".
        If sprache = True Then

            Ueberschrift1 = "Biegelinie"
            kurvenBeschriftung1 = "LC " + (i + 1).ToString
            UeberschriftXachse1 = "Horizontale Verschiebung [m]"
            UeberschriftYachse1 = "Tiefe unter Seeboden [m]"

        Else

            Ueberschrift1 = "Deflection"
            kurvenBeschriftung1 = "LC " + (i + 1).ToString
            UeberschriftXachse1 = "Horizontal Displacement [m]"
            UeberschriftYachse1 = "Depth below Mudline [m]"

        End If


        'Grafikdarstellung

        GrafikFormat.FormatGraphik1(LateraleLastMomentBerechnung.y(i),
                             TiefeZVector,
                             Ueberschrift1,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             Drawing2D.DashStyle.Solid,
                             3,
                             True,
                             ZedGraph.LegendPos.InsideBotRight,
                             Eingabeform.TemplateLV1)

        '###############################################
        ' Verdrehung beta(z) 
        'Überschrift Grafik2 und x-achse Beschriftung 
        Dim Ueberschrift2 As String

        ' The rotation chart keeps the "LC n" label and the y-axis caption of the deflection chart
        ' and goes to TemplateLV2. kurvenfarbe still holds its default Color value here and in the
        ' next three charts; it is first assigned before the p_mass curve.
        If sprache = True Then

            Ueberschrift2 = "Verdrehung"
            UeberschriftXachse1 = "Verdrehung [Rad]"

        Else

            Ueberschrift2 = "Rotation"
            UeberschriftXachse1 = "Rotation [Rad]"

        End If

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(LateraleLastMomentBerechnung.beta(i),
                             TiefeZVector,
                             Ueberschrift2,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             Drawing2D.DashStyle.Solid,
                             3,
                             True,
                             ZedGraph.LegendPos.InsideBotRight,
                             Eingabeform.TemplateLV2)
        '###############################################

        '###############################################
        ' momentElemList(z) Querkraft
        'Überschrift Grafik3 und x-achse Beschriftung 
        Dim Ueberschrift3 As String


        ' Shear is drawn by FormatGraphik4 straight from the element list, with TiefeZVector
        ' passed for the depths. The arguments 0 and 2 are the same start and end entries the
        ' table reads for shear.
        If sprache = True Then

            Ueberschrift3 = "Querkraft"
            UeberschriftXachse1 = "Querkraft [kN]"

        Else

            Ueberschrift3 = "Shear Force"
            UeberschriftXachse1 = "Shear Force [kN]"

        End If

        'Grafikdarstellung

        GrafikFormat.FormatGraphik4(LateraleLastMomentBerechnung.elemList(i),
                                    0,
                                    2,
                                    TiefeZVector,
                                    Ueberschrift3,
                                    kurvenBeschriftung1,
                                    UeberschriftXachse1,
                                    UeberschriftYachse1,
                                    kurvenfarbe,
                                    ZedGraph.SymbolType.None,
                                    Drawing2D.DashStyle.Solid,
                                    3,
                                    ZedGraph.LegendPos.InsideBotRight,
                                    Eingabeform.TemplateLV3)


        '###############################################
        '###############################################
        ' momentElemList(z) Moment 
        'Überschrift Grafik4 und x-achse Beschriftung 
        Dim Ueberschrift4 As String

        ' The moment chart uses entries 1 and 3 of each element vector, matching the moment column
        ' of the table.
        If sprache = True Then

            Ueberschrift4 = "Moment"
            UeberschriftXachse1 = "Moment [kNm]"

        Else

            Ueberschrift4 = "Bending Moment"
            UeberschriftXachse1 = "Bending Moment [kNm]"

        End If


        'Grafikdarstellung

        GrafikFormat.FormatGraphik4(LateraleLastMomentBerechnung.elemList(i),
                                    1,
                                    3,
                                    TiefeZVector,
                                    Ueberschrift4,
                                    kurvenBeschriftung1,
                                    UeberschriftXachse1,
                                    UeberschriftYachse1,
                                    kurvenfarbe,
                                    ZedGraph.SymbolType.None,
                                    Drawing2D.DashStyle.Solid,
                                    3,
                                    ZedGraph.LegendPos.InsideBotRight,
                                    Eingabeform.TemplateLV4)

        '###############################################
        ' ResistF(z) Auflagerkraft
        'Überschrift Grafik5 und x-achse Beschriftung 
        Dim Ueberschrift5 As String


        ' Support reactions place the legend top right, while the three charts above place it
        ' bottom right.
        If sprache = True Then

            Ueberschrift5 = "Auflagerkraft"
            UeberschriftXachse1 = "Auflagerkraft [kN]"

        Else

            Ueberschrift5 = "Support Reaction"
            UeberschriftXachse1 = "Support Reaction [kN]"

        End If

        'Grafikdarstellung

        GrafikFormat.FormatGraphik1(LateraleLastMomentBerechnung.fy(i),
                             TiefeZVector,
                             Ueberschrift5,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             Drawing2D.DashStyle.Solid,
                             3,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV5)
        '###############################################


        '###############################################
        ' p(z) Bettungsspannung P_.act, P.ult, P.res p(z) 
        'Überschrift Grafik6 und x-achse Beschriftung 
        Dim Ueberschrift6 As String


        ' TemplateLV6 receives four curves in turn: p_mass, p_akt, p_ult and p_res. All four use
        ' the title Ueberschrift6 and all pass through absVector, so the chart shows magnitudes
        ' just like the table.
        If sprache = True Then

            Ueberschrift6 = "Bettungsspannung"
            kurvenBeschriftung1 = "p_mass  (LC " + (i + 1).ToString + ")"
            UeberschriftXachse1 = "Bettungsspannung [kN/m]"

        Else

            Ueberschrift6 = "Subgrade Pressure"
            kurvenBeschriftung1 = "p_mass  (LC " + (i + 1).ToString + ")"
            UeberschriftXachse1 = "Subgrade Pressure [kN/m]"

        End If

        ' P.mass 
        Dim linestyle As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Dot
        ' p_mass is drawn gold and dotted with width 2; the three pressure curves after it are
        ' solid.
        kurvenfarbe = Color.Gold


        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(LateraleLastMomentBerechnung.p_mass(i)),
                             TiefeZVector,
                             Ueberschrift6,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV6)

        ' P.act, p.ult und p.res
        If sprache = True Then


            ' These labels are identical in both language branches. Only the curve name differs
            ' between the three curves, followed by the 1-based case number.
            kurvenBeschriftung1 = "p_akt  (LC " + (i + 1).ToString + ")"
            kurvenBeschriftung2 = "p_ult  (LC " + (i + 1).ToString + ")"
            kurvenBeschriftung3 = "p_res  (LC " + (i + 1).ToString + ")"


        Else

            kurvenBeschriftung1 = "p_akt  (LC " + (i + 1).ToString + ")"
            kurvenBeschriftung2 = "p_ult  (LC " + (i + 1).ToString + ")"
            kurvenBeschriftung3 = "p_res  (LC " + (i + 1).ToString + ")"

        End If

        ' P.act
        linestyle = Drawing2D.DashStyle.Solid
        ' p_akt gets a color built from three RandomNumber.Next draws, one per channel. p_ult and
        ' p_res use fixed red and green.
        kurvenfarbe = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(LateraleLastMomentBerechnung.p_akt(i)),
                             TiefeZVector,
                             Ueberschrift6,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV6)

        ' P.ult
        kurvenfarbe = Color.Red

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(LateraleLastMomentBerechnung.p_ult(i)),
                             TiefeZVector,
                             Ueberschrift6,
                             kurvenBeschriftung2,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV6)

        ' P.res
        kurvenfarbe = Color.Green

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(LateraleLastMomentBerechnung.p_res(i)),
                             TiefeZVector,
                             Ueberschrift6,
                             kurvenBeschriftung3,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV6)


        '###############################################
        ' Ult. Bettungsspannung sfpy(z) (Load)
        'Überschrift Grafik7 und x-achse Beschriftung 
        Dim Ueberschrift7 As String


        ' TemplateLV7 holds the SFpy curves: SFpyTotal dotted green first, then SFpyTip in black
        ' and SFpyBend in red, both solid. The SFpyTotal call still passes Ueberschrift6 and the
        ' x-axis caption set for the pressure chart. Both are replaced before the tip curve.
        If sprache = True Then


            kurvenBeschriftung1 = "SFpy (LC " + (i + 1).ToString + ")"

        Else

            kurvenBeschriftung1 = "SFpy (LC " + (i + 1).ToString + ")"

        End If

        ' gesamt sfpy
        kurvenfarbe = Color.Green
        linestyle = Drawing2D.DashStyle.Dot

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(LateraleLastMomentBerechnung.SFpyTotal(i),
                             TiefeZVector,
                             Ueberschrift6,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV7)


        ' Ueberschrift7 is empty in both languages, and the x axis becomes a dimensionless factor.
        If sprache = True Then

            Ueberschrift7 = ""
            kurvenBeschriftung1 = "SFpy,tip (LC " + (i + 1).ToString + ")"
            UeberschriftXachse1 = "Faktor [-]"

        Else

            Ueberschrift7 = ""
            kurvenBeschriftung1 = "SFpy,tip (LC " + (i + 1).ToString + ")"
            UeberschriftXachse1 = "Factor [-]"

        End If

        ' sfpy,tip
        kurvenfarbe = Color.Black
        linestyle = Drawing2D.DashStyle.Solid

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(LateraleLastMomentBerechnung.SFpyTip,
                             TiefeZVector,
                             Ueberschrift7,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV7)


        ' sfpy,bend
        If sprache = True Then


            ' The bend curve reuses the title and axis captions of the tip curve; it changes only
            ' the label and takes the per-case SFpyBend(i).
            kurvenBeschriftung1 = "SFpy,bend (LC " + (i + 1).ToString + ")"

        Else


            kurvenBeschriftung1 = "SFpy,bend (LC " + (i + 1).ToString + ")"

        End If

        kurvenfarbe = Color.Red
        linestyle = Drawing2D.DashStyle.Solid

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(LateraleLastMomentBerechnung.SFpyBend(i),
                             TiefeZVector,
                             Ueberschrift7,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             True,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV7)

        '###############################################

        '###############################################
        ' Bodenkennwert Es (Tiefe)
        'Überschrift Grafik8 und x-achse Beschriftung 
        Dim Ueberschrift8 As String


        ' The stiffness profile Es is drawn over depth on TemplateLV8 with no title and the label
        ' "Es" in both languages. This call and the G0 call pass False, where every other
        ' FormatGraphik1 call in this method passes True.
        If sprache = True Then

            Ueberschrift8 = ""
            UeberschriftXachse1 = "Steifemodul [kN/m²]"

        Else

            Ueberschrift8 = ""
            UeberschriftXachse1 = "Stiffness Modulus[kN/m²]"

        End If

        kurvenBeschriftung1 = "Es"
        kurvenfarbe = Color.Black
        linestyle = Drawing2D.DashStyle.Solid

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(EsVector,
                             TiefeZVector,
                             Ueberschrift8,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             False,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV8)
        '###############################################

        '###############################################
        ' Bodenkennwert G0 (Tiefe)
        'Überschrift Grafik9 und x-achse Beschriftung 
        Dim Ueberschrift9 As String


        ' G0 is plotted the same way on TemplateLV9; like Es, it is the same for every load case.
        If sprache = True Then

            Ueberschrift9 = ""
            UeberschriftXachse1 = "Dynamischer Schubmodul [kN/m²]"

        Else

            Ueberschrift9 = ""
            UeberschriftXachse1 = "Dynamic Shear Modulus [kN/m²]"

        End If

        kurvenBeschriftung1 = "G0"
        kurvenfarbe = Color.Black
        linestyle = Drawing2D.DashStyle.Solid

        'Grafikdarstellung
        GrafikFormat.FormatGraphik1(G0Vector,
                             TiefeZVector,
                             Ueberschrift9,
                             kurvenBeschriftung1,
                             UeberschriftXachse1,
                             UeberschriftYachse1,
                             kurvenfarbe,
                             ZedGraph.SymbolType.None,
                             linestyle,
                             2,
                             False,
                             ZedGraph.LegendPos.InsideTopRight,
                             Eingabeform.TemplateLV9)
        '###############################################


    End Sub


End Module
