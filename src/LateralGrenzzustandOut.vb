''' <summary>
''' Shows the GEO-2 lateral limit-state check for one load case i as a one-row summary table and a
''' chart. The chart plots several depth profiles against the depth vector of
''' LateralGrenzzustandBerechnung. The entry routine runs only when the check was selected and its
''' run flag is set; it then builds the grid layout and fills the table and the chart in that order.
''' The chart axis texts combine calculated results with the characteristic load inputs of case i
''' from the static lateral load input.
''' </summary>
Module LateralGrenzzustandOut
    Public NummerGrafikLateralGrenzzustand As Integer
    ''' <summary>
    ''' Resets the chart and the grid rows before a new result is shown.
    ''' </summary>
    Public Sub projektLateralGrenzzustandSauber(ByVal Eingabeform As ProjektMaske)
        GraphikSauber(Eingabeform.TemplateLVG1)
        Eingabeform.DataGridViewErgebnisLVG1.Rows.Clear()
    End Sub
    Public Sub LateralGrenzzustandErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 And PROJEKTNEW.Berechnung.LateralNachweisGEO2Execute Then
            ' Builds the grid layout first, because the table step writes into row 0, columns 0
            ' to 6.
            LateraleGrenzzustandErgebnisKomponente(Eingabeform)
            LateraleGrenzzustandErgebnisTabelleDarstellung(Eingabeform, i)
            LateraleGrenzzustandErgebnisGrafikDarstellung(Eingabeform, i)
        End If
    End Sub
    Public Sub LateraleGrenzzustandErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske, ByVal i As Integer)
        Dim GrenzzustandLateralBerechnung As LateralGrenzzustandBerechnung = PROJEKTNEW.Berechnung.LateralGrenzzustandBerechnung
        ' Row 0 is addressed directly after the Add, so the table holds a single result line only
        ' when the grid is empty beforehand.
        EingabeForm.DataGridViewErgebnisLVG1.Rows.Add()
        EingabeForm.DataGridViewErgebnisLVG1.Item(0, 0).Value = 1
        EingabeForm.DataGridViewErgebnisLVG1.Item(1, 0).Value = GrenzzustandLateralBerechnung.ZGeo2(i).ToString
        ' The Akku vectors are reduced to their last element at index length - 1, so with 25
        ' entries this column shows element 24. ZGeo2, BhGQd and Ausnutzugsgrad are read as single
        ' values per case.
        EingabeForm.DataGridViewErgebnisLVG1.Item(2, 0).Value = GrenzzustandLateralBerechnung.AkkuBhGd(i).getElement(GrenzzustandLateralBerechnung.AkkuBhGd(i).length - 1).ToString
        EingabeForm.DataGridViewErgebnisLVG1.Item(3, 0).Value = GrenzzustandLateralBerechnung.AkkuBhQd(i).getElement(GrenzzustandLateralBerechnung.AkkuBhQd(i).length - 1).ToString
        EingabeForm.DataGridViewErgebnisLVG1.Item(4, 0).Value = GrenzzustandLateralBerechnung.BhGQd(i).ToString
        EingabeForm.DataGridViewErgebnisLVG1.Item(5, 0).Value = GrenzzustandLateralBerechnung.AkkuEphd(i).getElement(GrenzzustandLateralBerechnung.AkkuEphd(i).length - 1).ToString
        EingabeForm.DataGridViewErgebnisLVG1.Item(6, 0).Value = GrenzzustandLateralBerechnung.Ausnutzugsgrad(i).ToString
    End Sub
    Public Sub LateraleGrenzzustandErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim GrenzzustandLateralBerechnung As LateralGrenzzustandBerechnung = PROJEKTNEW.Berechnung.LateralGrenzzustandBerechnung
        Dim BemessungsInputHGData As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HGload
        Dim BemessungsInputMGData As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MGload
        Dim BemessungsInputHQData As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HQload
        Dim BemessungsInputMQData As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MQload
        Dim Tiefez As Vector = PROJEKTNEW.Berechnung.LateralGrenzzustandBerechnung.TiefeZVector
        Dim symboltyp As ZedGraph.SymbolType = ZedGraph.SymbolType.None

        Dim Titeltext As String
        Dim xAchsebeschriftung As String
        Dim yAchsebeschriftung As String
        If Sprache Then
            ' The title carries the utilization factor rounded to three decimals, so 0.84567 is
            ' shown as 0.846.
            Titeltext = "GEO-2 (Ausnutzungsgrad = " & Math.Round(GrenzzustandLateralBerechnung.Ausnutzugsgrad(i), 3) & ")"
            yAchsebeschriftung = "Tiefe unter Seeboden [m]"
        Else
            Titeltext = "GEO-2 (Utilization Factor = " & Math.Round(GrenzzustandLateralBerechnung.Ausnutzugsgrad(i), 3) & ")"
            yAchsebeschriftung = "Depth below Mudline [m]"
        End If
        Dim Legendbeschriftung As String = "Bk; Eph,k [kN/m]"
        Dim linientyp As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim dickeDerLinie As Double = 3
        Dim achsenunterteilung As Boolean = True

        ' The length check uses the HG list, but HQ, MG and MQ are indexed with the same i, so all
        ' four lists need at least i + 1 entries when this branch is taken. For example, i = 2
        ' needs Count >= 3, and with HG = 100 and HQ = 50 the text shows HG,k+HQ,k= 150 [kN].
        If BemessungsInputHGData.Count - 1 >= i Then
            xAchsebeschriftung = "BG+Q,k [kN/m] ---> HG,k+HQ,k= " & (BemessungsInputHGData(i) + BemessungsInputHQData(i)).ToString & " [kN]; MG,k+MQ,k= " & (BemessungsInputMGData(i) + BemessungsInputMQData(i)).ToString & " [kNm]"
        Else
            xAchsebeschriftung = ""
        End If

        Dim linienfarbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        ' FormatGraphik1 is called three times against the same TemplateLVG1 with the same title,
        ' legend text and axis settings. Only the data vector, the x-axis text and the colour
        ' change between calls.
        FormatGraphik1(GrenzzustandLateralBerechnung.BhGQk(i), Tiefez, Titeltext, xAchsebeschriftung, Legendbeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLVG1)

        ' This guard checks the HQ list, and MQ is indexed with the same i, so MQ needs at least
        ' as many entries.
        If BemessungsInputHQData.Count - 1 >= i Then
            xAchsebeschriftung = "BQ,k [kN/m] ---> HQ,k= " & (BemessungsInputHQData(i)).ToString & " [kN]; MQ,k= " & (BemessungsInputMQData(i)).ToString & " [kNm]"
        Else
            xAchsebeschriftung = ""
        End If
        linienfarbe = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))

        FormatGraphik1(GrenzzustandLateralBerechnung.BhQk(i), Tiefez, Titeltext, xAchsebeschriftung, Legendbeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLVG1)
        xAchsebeschriftung = "Eph,k [kN/m]"
        ' The Ephk profile is always drawn in red, while the two load profiles get random colours.
        linienfarbe = Color.Red

        FormatGraphik1(GrenzzustandLateralBerechnung.Ephk(i), Tiefez, Titeltext, xAchsebeschriftung, Legendbeschriftung, yAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, ZedGraph.LegendPos.InsideTopRight, Eingabeform.TemplateLVG1)
    End Sub
End Module
