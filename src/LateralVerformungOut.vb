' Shows the lateral deformation results of one load case, index i, on the project form: nine grids
' and nine ZedGraph charts, named LV1 to LV9, are filled from shared result arrays in
' VerformungsBerechnung. LateralVerformungErgebnisDarstellung is the entry point. It does nothing
' unless lateral deformation/rotation is selected and VerschiebungExecute is true, and then it
' runs component setup, the grids, the charts and the output table in that order. TiefeZVector
' sets the row count of every grid and the depth axis of every chart. The grid writer addresses
' rows by loop index, so projektLateralVerformungSauber has to empty the grids before any repeated
' fill.
Imports System.Data.SqlClient

Imports SytaTia.Input.PROJEKTNEW.Berechnung.VerformungsBerechnung


Imports SytaTia.Input.PROJEKTNEW


Imports SytaTia.Input.PROJEKTNEW.Eingabedaten

Imports SytaTia.Input.PROJEKTNEW.Berechnung

Module LateralVerformungOut

#Region "Variablendefinition"
    Public NummerGrafikLateralVerformung As Integer
#End Region

#Region "Ergebnisdarstellung Lateralverformung"
    ''' <summary>
    ''' Builds the whole lateral result view for load case i, which picks the entries of the
    ''' per-load-case arrays such as y(i), beta(i) and elemList(i).
    ''' </summary>
    Public Sub LateralVerformungErgebnisDarstellung(ByVal Eingabeform As ProjektMaske,
                               ByVal i As Integer)
        ' Both flags must be true. Otherwise nothing is written, and any grids and charts already
        ' on the form keep their previous content.
        If (Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True And Input.PROJEKTNEW.Berechnung.VerschiebungExecute) Then
            ' Runs before the grids and charts are filled. The output-table component setup at the
            ' end likewise comes right before its own fill.
            LateralVerformungLastOutINI.LateraleVerformungErgebnisKomponente(Eingabeform)
            '--------------------------------------------------------
            '---------------GRAFIK UND TABELLE-----------------------
            '--------------------------------------------------------
            LateraleVerformungErgebnisTabelleDarstellung(Eingabeform, i)

            LateraleVerformungErgebnisGrafikDarstellung(Eingabeform, i)
            LateralAusgabeTabelleOutINI.AusgabeTabelleKomponente(Eingabeform)
            LateralAusgabeTabelleOut.AusgabeTabelleVerformungDarstellung(Eingabeform, i)
        End If
    End Sub

    ''' <summary>
    ''' Clears charts LV1 to LV9 and grids LV1 to LV9. The table routine writes by row index, so the
    ''' grids it fills need to be empty first.
    ''' </summary>
    Public Sub projektLateralVerformungSauber(ByVal Eingabeform As ProjektMaske)
        ' Lateralverformung
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV1)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV2)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV3)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV4)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV5)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV6)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV7)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV8)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLV9)
        ' Tabelle
        Eingabeform.DataGridViewErgebnisLV1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV2.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV3.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV4.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV5.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV6.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV7.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV8.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV9.Rows.Clear()
    End Sub

#Region "Lateraleverformung"
    ''' <summary>
    ''' Writes one row per depth node e into each of the nine grids. Column 0 holds the 1-based node
    ''' number and column 1 the depth. Rows.Add appends a row, but values are then written to row
    ''' index e, so the grid must start empty. For example, if 3 old rows remain, e = 0 overwrites
    ''' old row 0 and the new row 3 stays blank.
    ''' </summary>
    Public Sub LateraleVerformungErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske, ByVal i As Integer)

        '----------------------------------------------------------
        '---------------LATERALE VERFORMUNG------------------------
        '----------------------------------------------------------
        Dim TiefeZVector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.TiefeZVector
        Dim leVector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.leVector
        With Input.PROJEKTNEW.Berechnung.VerformungsBerechnung
            ' Indexed by e together with the vectors. It needs at least as many entries as
            ' TiefeZVector, or Item throws ArgumentOutOfRangeException.
            Dim EphkSwitchList As List(Of String) = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.EphkSwitchList
            Dim EsVector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.EsVector
            Dim G0Vector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.G0Vector
            ' The loop runs once per depth node. An empty TiefeZVector adds no rows to any grid.
            For e = 0 To (TiefeZVector.Count() - 1)
                '########Versch############
                '#DataGrid 1
                EingabeForm.DataGridViewErgebnisLV1.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV1.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV1.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                ' Inside the With block, a leading dot refers to the VerformungsBerechnung
                ' members, here the deflection vector of load case i.
                EingabeForm.DataGridViewErgebnisLV1.Item(2, e).Value = .y(i).getElement(e).ToString             'lateraleVerformung
                '########Verdrehung########
                '# DataGrid 2
                EingabeForm.DataGridViewErgebnisLV2.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV2.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV2.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                EingabeForm.DataGridViewErgebnisLV2.Item(2, e).Value = .beta(i).getElement(e).ToString          'Verdrehung
                '########Diskrete Uebrtragungsmatrix############
                '# DataGrid 3
                EingabeForm.DataGridViewErgebnisLV3.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV3.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV3.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                ' Node e takes entry 1 of element e. The last node has no element of its own, so
                ' it takes entry 4 of the element before it. With 5 depths, nodes 0 to 3 read
                ' elements 0 to 3 at entry 1, and node 4 reads element 3 at entry 4.
                If e < TiefeZVector.Count() - 1 Then
                    EingabeForm.DataGridViewErgebnisLV3.Item(2, e).Value = .elemList(i)(e).getElement(1).ToString          'Querkraefte
                ElseIf e = TiefeZVector.Count() - 1 Then
                    EingabeForm.DataGridViewErgebnisLV3.Item(2, e).Value = .elemList(i)(e - 1).getElement(4).ToString          'Querkraefte
                End If


                '########Diskrete Uebrtragungsmatrix############
                '# DataGrid 4
                EingabeForm.DataGridViewErgebnisLV4.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV4.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV4.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                ' Uses the same scheme as the shear grid, with entry 2 for nodes before the last
                ' and entry 5 of the preceding element for the last node.
                If e < TiefeZVector.Count() - 1 Then
                    EingabeForm.DataGridViewErgebnisLV4.Item(2, e).Value = .elemList(i)(e).getElement(2).ToString          'Momente
                ElseIf e = TiefeZVector.Count() - 1 Then
                    EingabeForm.DataGridViewErgebnisLV4.Item(2, e).Value = .elemList(i)(e - 1).getElement(5).ToString          'Momente
                End If
                '########Auflagerkraft########
                '# DataGrid 5
                EingabeForm.DataGridViewErgebnisLV5.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV5.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV5.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                EingabeForm.DataGridViewErgebnisLV5.Item(2, e).Value = .fy(i).getElement(e).ToString           'Auflagerkraft
                '########Boden########################################################################+
                '# DataGrid 6
                EingabeForm.DataGridViewErgebnisLV6.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV6.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV6.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                ' Math.Abs drops the sign, so the grid shows magnitudes only. The charts use
                ' absVector for the same values, so the two views agree.
                EingabeForm.DataGridViewErgebnisLV6.Item(2, e).Value = Math.Abs(.p_akt(i).getElement(e)).ToString     'vorh. Bodenreaktion
                EingabeForm.DataGridViewErgebnisLV6.Item(3, e).Value = Math.Abs(.p_ult(i).getElement(e)).ToString     'Bruchwiderstand
                EingabeForm.DataGridViewErgebnisLV6.Item(4, e).Value = Math.Abs(.p_res(i).getElement(e)).ToString     'Restwiderstand
                ' Column 5 shows the switch text stored for this depth node. It is the only column
                ' in this grid that is not a number.
                EingabeForm.DataGridViewErgebnisLV6.Item(5, e).Value = EphkSwitchList.Item(e).ToString
                EingabeForm.DataGridViewErgebnisLV6.Item(6, e).Value = Math.Abs(.p_mass(i).getElement(e)).ToString     'akt. Widerstand-Startwert
                '########SFpy############
                '# DataGrid 7
                EingabeForm.DataGridViewErgebnisLV7.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV7.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV7.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                ' SFpyTip has no load-case index, so this column is the same for every i. The bend
                ' and total columns depend on i.
                EingabeForm.DataGridViewErgebnisLV7.Item(2, e).Value = Math.Abs(.SFpyTip.getElement(e)).ToString               ' 2 
                EingabeForm.DataGridViewErgebnisLV7.Item(3, e).Value = Math.Abs(.SFpyBend(i).getElement(e)).ToString           ' 1  
                EingabeForm.DataGridViewErgebnisLV7.Item(4, e).Value = Math.Abs(.SFpyTotal(i).getElement(e)).ToString          '3+(min.1ODER 2)     mittlere Werte
                '########EsVector############
                '# DataGrid 8
                EingabeForm.DataGridViewErgebnisLV8.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV8.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV8.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                ' The Es and G0 grids take depth-only vectors that do not depend on i, so they
                ' look the same for every load case.
                EingabeForm.DataGridViewErgebnisLV8.Item(2, e).Value = EsVector.getElement(e).ToString()                'Es Vector
                '########G0Vector############
                '# DataGrid 9
                EingabeForm.DataGridViewErgebnisLV9.Rows.Add()
                EingabeForm.DataGridViewErgebnisLV9.Item(0, e).Value = e + 1
                EingabeForm.DataGridViewErgebnisLV9.Item(1, e).Value = TiefeZVector.getElement(e).ToString()        'Tiefe
                EingabeForm.DataGridViewErgebnisLV9.Item(2, e).Value = G0Vector.getElement(e).ToString()               'G0 Vector
            Next

        End With
        '---------------LATERALE VERFORMUNG------------------------
    End Sub
    ''' <summary>
    ''' Draws the nine charts. FormatGraphik1 plots a vector against depth, and FormatGraphik4 plots
    ''' an element list using two entry indices. The style variables are reused from one call to the
    ''' next, so each call gets whatever the last assignment left. For example, YAxisTitle is set
    ''' once and goes to every chart, and the DashStyle and width set for chart 6 also apply to
    ''' charts 7 to 9.
    ''' </summary>
    Public Sub LateraleVerformungErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim legend As String
        Dim YAxisTitle As String
        Dim XAxisTitle As String
        Dim ErgebnisTitle As String
        Dim Farbe As Color
        Dim MarkerS As ZedGraph.SymbolType
        Dim DashStyle As Drawing2D.DashStyle

        Dim linienbreite As Double
        Dim zeichnen As Boolean
        Dim LegendenPos As ZedGraph.LegendPos

        ' True gives German captions and False gives English ones. Every title pair below branches
        ' on this flag.
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        '----------------------------------------------------------
        '---------------LATERALE VERFORMUNG------------------------
        '----------------------------------------------------------
        With Input.PROJEKTNEW.Berechnung.VerformungsBerechnung
            Dim TiefeZVector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.TiefeZVector
            Dim EsVector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.EsVector
            Dim G0Vector As Vector = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.G0Vector
            '=============================
            '==========KOMPONENTE 1=====================
            '=============================
            Farbe = Color.FromArgb((Output.RandomNumber).Next(0, 255), (Output.RandomNumber).Next(0, 255), (Output.RandomNumber).Next(0, 255)) 'Farbe ändern
            If Sprache = True Then
                ErgebnisTitle = "Biegelinie"
                XAxisTitle = "Horizontale Verschiebung [m]"
                YAxisTitle = "Tiefe unter Seeboden [m]"
            Else
                ErgebnisTitle = "Deflection"
                XAxisTitle = "Horizontal Displacement [m]"
                YAxisTitle = "Depth below Mudline [m]"
            End If

            ' The legend shows the load case 1-based, so i = 0 gives "LC 1".
            legend = "LC " & (i + 1).ToString
            MarkerS = ZedGraph.SymbolType.None
            DashStyle = Drawing2D.DashStyle.Solid                           'Linienart änderbar!
            linienbreite = 3
            zeichnen = True
            LegendenPos = ZedGraph.LegendPos.InsideBotRight
            ' Depth is passed as the second vector and gets the y-axis title, so the curve runs
            ' downward with depth.
            GrafikFormat.FormatGraphik1(.y(i), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, LegendenPos, Eingabeform.TemplateLV1)
            '=============================
            '==========KOMPONENTE 2=====================
            '=============================
            If Sprache = True Then
                ErgebnisTitle = "Verdrehung"
                XAxisTitle = "Verdrehung [Rad]"
            Else
                ErgebnisTitle = "Rotation"
                XAxisTitle = "Rotation [Rad]"
            End If

            GrafikFormat.FormatGraphik1(.beta(i), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, LegendenPos, Eingabeform.TemplateLV2)
            '=============================
            '==========KOMPONENTE 3=====================
            '=============================

            If Sprache = True Then
                ErgebnisTitle = "Querkraft"
                XAxisTitle = "Querkraft [kN]"
            Else
                ErgebnisTitle = "Shear Force"
                XAxisTitle = "Shear Force [kN]"
            End If
            ' Gets the whole element list of load case i plus the entry pair 1 and 4, the same
            ' pair the shear grid uses for interior nodes and the last node. Unlike
            ' FormatGraphik1, it takes no zeichnen argument.
            GrafikFormat.FormatGraphik4(.elemList(i), 1, 4, TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, LegendenPos, Eingabeform.TemplateLV3)
            '=============================
            '==========KOMPONENTE 4=====================
            '=============================

            If Sprache = True Then
                ErgebnisTitle = "Moment"
                XAxisTitle = "Moment [kNm]"
            Else
                ErgebnisTitle = "Bending Moment"
                XAxisTitle = "Bending Moment [kNm]"
            End If

            ' Uses entry pair 2 and 5, which matches the moment grid.
            GrafikFormat.FormatGraphik4(.elemList(i), 2, 5, TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, LegendenPos, Eingabeform.TemplateLV4)
            '=============================
            '==========KOMPONENTE 5=====================
            '=============================

            If Sprache = True Then
                ErgebnisTitle = "Auflagerkraft"
                XAxisTitle = "Auflagerkraft [kN]"
            Else
                ErgebnisTitle = "Support Reaction"
                XAxisTitle = "Support Reaction [kN]"
            End If

            ' From this chart on, the legend sits at the top right instead of the InsideBotRight
            ' position used by charts 1 to 4.
            GrafikFormat.FormatGraphik1(.fy(i), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV5)
            '=============================
            '==========KOMPONENTE 6=====================
            '=============================
            If Sprache = True Then
                ErgebnisTitle = "Bettungsspannung"
                XAxisTitle = "Bettungsspannung [kN/m]"
            Else

                ErgebnisTitle = "Subgrade Pressure"
                XAxisTitle = "Subgrade Pressure [kN/m]"
            End If
            ' Chart 6 overlays four curves on TemplateLV6: p_mass dotted in gold, then p_akt in a
            ' new random colour, p_ult in red and p_res in green. Width 2, set here, stays in
            ' force for all later charts.
            legend = "p_dec  (LC " & (i + 1).ToString & ")"      'Wert aus der letzten iteration
            DashStyle = Drawing2D.DashStyle.Dot
            Farbe = Color.Gold
            linienbreite = 2
            'p_mass
            GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(.p_mass(i)), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV6)
            'p_akt
            legend = "p_act  (LC " & (i + 1).ToString & ")"
            ' Solid is set once here and carries over to the p_ult and p_res curves that follow.
            DashStyle = Drawing2D.DashStyle.Solid
            Farbe = System.Drawing.Color.FromArgb((Output.RandomNumber).Next(0, 255), (Output.RandomNumber).Next(0, 255), (Output.RandomNumber).Next(0, 255))
            ' A second random colour is drawn only for this curve, so p_act usually differs from
            ' the colour of charts 1 to 5.
            GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(.p_akt(i)), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV6)
            'p_ult
            legend = "p_ult  (LC " & (i + 1).ToString & ")"
            Farbe = System.Drawing.Color.Red
            GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(.p_ult(i)), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV6)
            'p_res
            legend = "p_res  (LC " & (i + 1).ToString & ")"
            Farbe = System.Drawing.Color.Green
            GrafikFormat.FormatGraphik1(AxialVerformungOut.absVector(.p_res(i)), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV6)
            '=============================
            '==========KOMPONENTE 7=====================
            '=============================
            'SFpyTotal
            legend = "SFpy (LC " & (i + 1).ToString & ")"
            Farbe = System.Drawing.Color.Green
            ' The total is drawn dotted in green. Tip and bend are drawn solid, in black and red.
            DashStyle = Drawing2D.DashStyle.Dot
            GrafikFormat.FormatGraphik1(.SFpyTotal(i), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV7)
            If Sprache = True Then
                ErgebnisTitle = ""
                XAxisTitle = "Faktor [-]"
            Else
                ErgebnisTitle = ""
                XAxisTitle = "Factor [-]"
            End If
            'SFpyTip
            legend = "SFpy,tip (LC " & (i + 1).ToString & ")"
            Farbe = System.Drawing.Color.Black
            DashStyle = Drawing2D.DashStyle.Solid
            ' SFpyTip is the same vector for every load case, but its legend still carries the
            ' current load-case number.
            GrafikFormat.FormatGraphik1(.SFpyTip, TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV7)
            'SFpyBend
            legend = "SFpy,bend (LC " & (i + 1).ToString & ")"
            Farbe = System.Drawing.Color.Red
            ' Chart 7 ends up with three curves: total, tip and bend.
            GrafikFormat.FormatGraphik1(.SFpyBend(i), TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV7)
            '=============================
            '==========KOMPONENTE 8=====================
            '=============================

            If Sprache = True Then
                ErgebnisTitle = ""
                XAxisTitle = "Steifemodul [kN/m²]"
            Else
                ErgebnisTitle = ""
                XAxisTitle = "Stiffness Modulus[kN/m²]"
            End If

            legend = "Es"
            Farbe = Color.Black
            DashStyle = Drawing2D.DashStyle.Solid
            ' zeichnen becomes False here and stays False for chart 9, while every earlier
            ' FormatGraphik1 call passed True.
            zeichnen = False
            ' Es and G0 do not depend on i, so their legends carry no load-case number. The black
            ' colour and solid line are set again explicitly for both.
            GrafikFormat.FormatGraphik1(EsVector, TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV8)
            '=============================
            '==========KOMPONENTE 9=====================
            '=============================

            If Sprache = True Then
                ErgebnisTitle = ""
                XAxisTitle = "Dynamischer Schubmodul [kN/m²]"
            Else
                ErgebnisTitle = ""
                XAxisTitle = "Dynamic Shear Modulus [kN/m²]"
            End If


            legend = "G0"
            Farbe = Color.Black
            DashStyle = Drawing2D.DashStyle.Solid
            ' Reuses the width, marker and zeichnen values left by the Es chart.
            GrafikFormat.FormatGraphik1(G0Vector, TiefeZVector, ErgebnisTitle, legend, XAxisTitle, YAxisTitle, Farbe, MarkerS, DashStyle, linienbreite, zeichnen, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLV9)

        End With
        '------------------------------------------------------------------------------------------
    End Sub
#End Region

#End Region

End Module
