''' <summary>
''' Shows the axial GEO-2 limit state result of load case i: one grid row per depth and the design
''' resistances together with the action over depth in the same chart.
''' </summary>
Module AxialGrenzzustandOut
    Public NummerGrafikAxialGrenzzustand As Integer
    ''' <summary>
    ''' Empties chart and grid so a new result does not mix with the previous one.
    ''' </summary>
    Public Sub projektAxialGrenzzustandSauber(ByVal Eingabeform As ProjektMaske)
        GraphikSauber(Eingabeform.TemplateATG1)
        Eingabeform.DataGridViewErgebnisATG1.Rows.Clear()
    End Sub
    ''' <summary>
    ''' i selects the load case in Beanspruchungen and in the VG/VQ input lists; the design
    ''' resistances are the same for every load case.
    ''' </summary>
    Public Sub AxialeGrenzzustandErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        ' Draws only when GEO-2 was both chosen in the input and actually run. VB "And" does not
        ' short-circuit, so both flags are always read.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 And PROJEKTNEW.Berechnung.axialNachweisGEO2Execute Then
            Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
            Dim GrenzzustandAxialBerechnung As AxialGrenzzustandBerechnung = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung
            Dim TA As AxialTragfaehigkeitsBerechnung = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung
            Dim Tiefez As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
            Dim BemessungsInputVGData As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload
            Dim BemessungsInputVQData As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VQload

            ' Builds the grid layout first; it clears columns and rows, so the rows added below
            ' start at index 0.
            AxialGrenzzustandOutINI.AxialeGrenzzustandErgebnisKomponente(Eingabeform)

            'Tabelle
            ' One row per depth of TiefeZVector. The four design vectors, both plug lists and
            ' Beanspruchungen(i) must hold at least as many entries as TiefeZVector.
            For l As Integer = 0 To Tiefez.length - 1
                ' The row is added before its cells are written, so Item(…, l) addresses the row
                ' just added and not the new-row placeholder.
                Eingabeform.DataGridViewErgebnisATG1.Rows.Add()
                ' Column 0 shows the 1-based row number, so depth index 0 appears as 1.
                Eingabeform.DataGridViewErgebnisATG1.Item(0, l).Value = l + 1
                Eingabeform.DataGridViewErgebnisATG1.Item(1, l).Value = Tiefez.getElement(l).ToString
                Eingabeform.DataGridViewErgebnisATG1.Item(2, l).Value = GrenzzustandAxialBerechnung.DesignAxialeTragZugPlugged.getElement(l).ToString
                Eingabeform.DataGridViewErgebnisATG1.Item(3, l).Value = GrenzzustandAxialBerechnung.DesignAxialeTragZugUnplugged.getElement(l).ToString
                ' Plugged and unplugged share one resistance factor per direction, so the
                ' governing choice of the characteristic capacity also holds for the design values.
                Eingabeform.DataGridViewErgebnisATG1.Item(4, l).Value = TA.ZugPfahlPlugorUnplug.Item(l).ToString
                Eingabeform.DataGridViewErgebnisATG1.Item(5, l).Value = GrenzzustandAxialBerechnung.DesignAxialeTragDruckPlugged.getElement(l).ToString
                Eingabeform.DataGridViewErgebnisATG1.Item(6, l).Value = GrenzzustandAxialBerechnung.DesignAxialeTragDruckUnplugged.getElement(l).ToString
                Eingabeform.DataGridViewErgebnisATG1.Item(7, l).Value = TA.DruckPfahlPlugorUnplug.Item(l).ToString
                'Beanspruchung Lastfall i
                Eingabeform.DataGridViewErgebnisATG1.Item(8, l).Value = GrenzzustandAxialBerechnung.Beanspruchungen(i).getElement(l).ToString
            Next

            'Grafik
            Dim symboltyp As ZedGraph.SymbolType = ZedGraph.SymbolType.None
            Dim Titeltext As String
            Dim xAchsebeschriftung As String
            Dim yAchsebeschriftung As String
            Dim Legendbeschriftung As String
            Dim Lasttext As String
            ' The load text is built only if the input list has an entry for case i. VQ is indexed
            ' with the same i without its own check, so it must be at least as long as VG.
            If BemessungsInputVGData.Count - 1 >= i Then
                Lasttext = "VG,k= " & BemessungsInputVGData(i).ToString & " [kN]; VQ,k= " & BemessungsInputVQData(i).ToString & " [kN]"
            Else
                Lasttext = ""
            End If
            If Sprache Then
                Titeltext = "GEO-2 Axiale Tragfähigkeit (" & Lasttext & ")"
                xAchsebeschriftung = "Bemessungswiderstand, Beanspruchung [kN]"
                yAchsebeschriftung = "Tiefe unter Seeboden [m]"
            Else
                Titeltext = "GEO-2 Axial Capacity (" & Lasttext & ")"
                xAchsebeschriftung = "Design Resistance, Action [kN]"
                yAchsebeschriftung = "Depth below Mudline [m]"
            End If
            Dim linientyp As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
            Dim dickeDerLinie As Double = 3
            Dim achsenunterteilung As Boolean = True

            ' The five curves share title, axis texts and depth axis. They differ only in data,
            ' legend text and colour: tension curves green and gold, compression curves blue and
            ' red, as in the characteristic capacity chart.
            Legendbeschriftung = "Rt,d (Plugged) [kN]"
            Dim linienfarbe As Color = Color.Green
            FormatGraphik1(GrenzzustandAxialBerechnung.DesignAxialeTragZugPlugged, Tiefez, Titeltext, Legendbeschriftung, xAchsebeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateATG1)

            Legendbeschriftung = "Rt,d (Unplugged) [kN]"
            linienfarbe = Color.Gold
            FormatGraphik1(GrenzzustandAxialBerechnung.DesignAxialeTragZugUnplugged, Tiefez, Titeltext, Legendbeschriftung, xAchsebeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateATG1)

            Legendbeschriftung = "Rc,d (Plugged) [kN]"
            linienfarbe = Color.Blue
            FormatGraphik1(GrenzzustandAxialBerechnung.DesignAxialeTragDruckPlugged, Tiefez, Titeltext, Legendbeschriftung, xAchsebeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateATG1)

            Legendbeschriftung = "Rc,d (Unplugged) [kN]"
            linienfarbe = Color.Red
            FormatGraphik1(GrenzzustandAxialBerechnung.DesignAxialeTragDruckUnplugged, Tiefez, Titeltext, Legendbeschriftung, xAchsebeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateATG1)

            ' FormatGraphik1 hides the chart title, so the load values are also put into the
            ' legend of the action curve, as the lateral GEO-2 chart does. The action gets a new
            ' random colour on every redraw.
            Legendbeschriftung = "Fd [kN] ---> " & Lasttext
            linienfarbe = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
            FormatGraphik1(GrenzzustandAxialBerechnung.Beanspruchungen(i), Tiefez, Titeltext, Legendbeschriftung, xAchsebeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateATG1)
        End If
    End Sub
End Module
