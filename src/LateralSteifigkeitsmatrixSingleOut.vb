''' <summary>
''' Shows the results of the lateral stiffness-matrix calculation on the ProjektMaske form, reading
''' every value from PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung. The entry
''' routine runs only when that procedure was selected and executed. It calls
''' LateralSteifigkeitsmatrixErgebnisKomponente first, then fills a grid and draws a ZedGraph
''' template for K22, K32, K23, K33, load-displacement and moment-rotation, and ends with a combined
''' table. Every table routine reads Count, clears its grid and adds one row per step; every graph
''' routine picks German or English labels from Sprache. A separate routine blanks all six graphs
''' and seven grids.
''' </summary>
Module LateralSteifigkeitsmatrixSingleOut

#Region "Lateral Single Graphik sauber"

#Region "  "

#Region "Projekt Maske"

    'Graphik löschen
    Sub projektLateralSteifigkeitsmatrixSingleSauber(ByVal Eingabeform As ProjektMaske)
        ' The six templates are the ones the display routines draw on: 1 K22, 2 K23, 3 K32, 4 K33,
        ' 5 load-displacement and 6 moment-rotation.
        GraphikSauber(Eingabeform.TemplateLVSM1)
        GraphikSauber(Eingabeform.TemplateLVSM2)
        GraphikSauber(Eingabeform.TemplateLVSM3)
        GraphikSauber(Eingabeform.TemplateLVSM4)
        GraphikSauber(Eingabeform.TemplateLVSM5)
        GraphikSauber(Eingabeform.TemplateLVSM6)

        ' Tabelle leeren
        With Eingabeform
            ' Grids 1 to 6 match the six templates in the same order, and grid 7 is the combined
            ' table. Each grid is emptied so no rows from an earlier run are left behind.
            .DataGridViewErgebnisLVSMS1.Rows.Clear()
            .DataGridViewErgebnisLVSMS2.Rows.Clear()
            .DataGridViewErgebnisLVSMS3.Rows.Clear()
            .DataGridViewErgebnisLVSMS4.Rows.Clear()
            .DataGridViewErgebnisLVSMS5.Rows.Clear()
            .DataGridViewErgebnisLVSMS6.Rows.Clear()
            .DataGridViewErgebnisLVSMS7.Rows.Clear()
        End With
    End Sub

#End Region

#Region "Result Presentation"

    ''' <summary>
    ''' Entry point for the result page. Steps run in a fixed order, and there is one Try around
    ''' them all. If any step throws, the steps after it are skipped, but grids and graphs already
    ''' filled stay on screen.
    ''' </summary>
    Sub LateralSteifigkeitsmatrixSingleErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)
        ' Both flags must be True. If the procedure was selected but not executed, nothing is
        ' shown, and the form keeps whatever it held before. And evaluates both sides, which
        ' changes nothing here because they are plain property reads.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle = True And PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleExecute = True Then
            Try
                ' Runs before any table is filled, so anything it prepares on the form is in place
                ' before the six grids and templates are written.
                LateralSteifigkeitsmatrixSingleOutINI.LateralSteifigkeitsmatrixErgebnisKomponente(Eingabeform)

                ' k22
                Steifigkeitsmatrix22ErgebnisTabelleDarstellung(Eingabeform)
                LateralSteifigkeitsmatrix22ErgebnisGrafikDarstellung(Eingabeform)

                ' k32
                Steifigkeitsmatrix32ErgebnisTabelleDarstellung(Eingabeform)
                LateralSteifigkeitsmatrix32ErgebnisGrafikDarstellung(Eingabeform)

                ' k23
                Steifigkeitsmatrix23ErgebnisTabelleDarstellung(Eingabeform)
                LateralSteifigkeitsmatrix23ErgebnisGrafikDarstellung(Eingabeform)

                '  k33
                Steifigkeitsmatrix33ErgebnisTabelleDarstellung(Eingabeform)
                LateralSteifigkeitsmatrix33ErgebnisGrafikDarstellung(Eingabeform)

                ' Last-Verschiebung
                SteifigkeitsmatrikLastVerErgebnisTabelleDarstellung(Eingabeform)
                LateralSteifigkeitsmatrixLastVerErgebnisGrafikDarstellung(Eingabeform)

                ' Moment-Verdrehung
                SteifigkeitsmatrikMomentVerErgebnisTabelleDarstellung(Eingabeform)
                LateralSteifigkeitsmatrixMomentVerErgebnisGrafikDarstellung(Eingabeform)

                ' Steifigkeitsmatrix Tabelle
                SteifigkeitsmatrixErgebnisTabelleDarstellung(Eingabeform)

            Catch ex As Exception
                ' Any exception from a table or graph routine lands here. A short list, a missing
                ' vector component, or a Count larger than a result list all raise one, and the
                ' user gets only this general message.
                AnalyseBeschreibung(Eingabeform, "Das Programm wurde unterbrochen!", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

#End Region

#Region " Matrix K22 "
    ''' <summary>
    ''' Fills grid 1 for K22. The table shows component 0, the lateral load, of H3M3 and H1M1,
    ''' component 0, the displacement, of Uy2θ2 and Uy1θ1, and matrix entry (0,0).
    ''' </summary>
    Sub Steifigkeitsmatrix22ErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim LSP1M1 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H1M1
        Dim LSP3M3 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H3M3
        Dim Uy1θ1, Uy2θ2 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Dim count As Integer

        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        Uy2θ2 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy2θ2

        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix
        ' Count is the number of steps. Every list read below must hold at least Count entries, or
        ' the indexing in the loop throws. With Count 0 the loop does not run and the grid stays
        ' empty.
        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        ' Clearing first makes the row just added have index i, and the Item(column, i) writes
        ' below depend on that.
        EingabeForm.DataGridViewErgebnisLVSMS1.Rows.Clear()

        ' Column 0 is the 1-based step number, so i = 0 shows 1 and i = 4 shows 5.
        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS1.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS1.Item(0, i).Value = i + 1
            ' Both force columns are newest-first: H3M3 comes before H1M1. The displacement
            ' columns follow the same order, Uy2θ2 before Uy1θ1.
            EingabeForm.DataGridViewErgebnisLVSMS1.Item(1, i).Value = LSP3M3(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS1.Item(2, i).Value = LSP1M1(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS1.Item(3, i).Value = Uy2θ2(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS1.Item(4, i).Value = Uy1θ1(i).getElement(0).ToString
            ' K22 is stored at (0,0). The other tables use (1,0) for K23, (0,1) for K32 and (1,1)
            ' for K33, so the second digit of the name picks the first index.
            EingabeForm.DataGridViewErgebnisLVSMS1.Item(5, i).Value = KMatrix(i).getElement(0, 0).ToString
        Next
    End Sub

    ''' <summary>
    ''' Draws K22 into template 1, with the entries of KMatrix on the y side and the displacements
    ''' of Uy1θ1 as the x quantity.
    ''' </summary>
    Sub LateralSteifigkeitsmatrix22ErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim kurve As String
        Dim xAchse As String, yAchse As String, yAchse2 As String

        Dim Uy1θ1 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix

        ' Sprache True selects German curve and axis texts, and False selects English. Only the
        ' curve name and the x label differ, because the unit label is the same in both languages.
        Dim LangOrKurz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If LangOrKurz = True Then
            kurve = "Koeffizient22"
            xAchse = "Pfahlkopfverschiebung [m]"
            yAchse2 = "K22 [kN/m]"
        Else
            kurve = "Coefficient22"
            xAchse = "Pile Head Displacement [m]"
            yAchse2 = "K22 [kN/m]"
        End If
        ' The first y-axis title is left empty, and the unit title goes in yAchse2.
        yAchse = ""

        Dim SymbolTyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim StrichArt As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        ' The colour is drawn anew each time the routine runs, so the curve usually changes colour
        ' on every redraw.
        Dim Farbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Dicke As Double = 1

        ' 0, 0 select entry (0,0) of each matrix, and the next 0 selects component 0 of Uy1θ1.
        ' That component matches the displacement label in metres.
        FormatGraphik8(KMatrix, 0, 0, Uy1θ1, 0, kurve, yAchse, xAchse, yAchse2, Farbe, SymbolTyp, StrichArt, Dicke, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateLVSM1)

    End Sub
#End Region

#Region " Matrix K23 "
    ''' <summary>
    ''' Fills grid 2 for K23. It pairs component 0 of H4M4 and H1M1 with component 1, the rotation,
    ''' of Uy2θ2 and Uy1θ1.
    ''' </summary>
    Sub Steifigkeitsmatrix23ErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim LSP1M1 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H1M1
        Dim LSP4M4 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H4M4
        Dim Uy1θ1, Uy2θ2 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Dim count As Integer

        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        Uy2θ2 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy2θ2

        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix
        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        EingabeForm.DataGridViewErgebnisLVSMS2.Rows.Clear()

        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS2.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS2.Item(0, i).Value = i + 1
            ' H4M4 stands where H3M3 stands in the K22 table. In these tables H4M4 goes with the
            ' rotation columns and H3M3 with the displacement columns.
            EingabeForm.DataGridViewErgebnisLVSMS2.Item(1, i).Value = LSP4M4(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS2.Item(2, i).Value = LSP1M1(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS2.Item(3, i).Value = Uy2θ2(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS2.Item(4, i).Value = Uy1θ1(i).getElement(1).ToString
            ' Entry (1,0): the first index 1 comes from the second digit of K23. Swapping it with
            ' (0,1) would show K32 here.
            EingabeForm.DataGridViewErgebnisLVSMS2.Item(5, i).Value = KMatrix(i).getElement(1, 0).ToString
        Next
    End Sub

    ''' <summary>
    ''' Draws K23 into template 2 against rotation, which is why the x label is in Rad and the unit
    ''' is kN/Rad.
    ''' </summary>
    Sub LateralSteifigkeitsmatrix23ErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim kurve As String
        Dim xAchse As String, yAchse As String, yAchse2 As String

        Dim Uy1θ1 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix

        Dim LangOrKurz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If LangOrKurz = True Then
            kurve = "Koeffizient23"
            xAchse = "Pfahlkopfverdrehung [Rad]"
            yAchse2 = "K23 [kN/Rad]"
        Else
            kurve = "Coefficient23"
            xAchse = "Pile Head Rotation [Rad]"
            yAchse2 = "K23 [kN/Rad]"
        End If
        yAchse = ""

        Dim SymbolTyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim StrichArt As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim Farbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Dicke As Double = 1

        ' Entry (1,0) is plotted against component 1 of Uy1θ1, the rotation. This keeps the graph
        ' consistent with grid 2.
        FormatGraphik8(KMatrix, 1, 0, Uy1θ1, 1, kurve, yAchse, xAchse, yAchse2, Farbe, SymbolTyp, StrichArt, Dicke, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateLVSM2)

    End Sub
#End Region

#Region " Matrix K32"
    ''' <summary>
    ''' Fills grid 3 for K32. It takes component 1, the moment, of H3M3 and H1M1 and puts it next to
    ''' component 0, the displacement, of Uy2θ2 and Uy1θ1.
    ''' </summary>
    Sub Steifigkeitsmatrix32ErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim LSP1M1 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H1M1
        Dim LSP3M3 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H3M3
        Dim Uy1θ1, Uy2θ2 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Dim count As Integer

        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        Uy2θ2 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy2θ2

        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix
        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        EingabeForm.DataGridViewErgebnisLVSMS3.Rows.Clear()

        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS3.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS3.Item(0, i).Value = i + 1
            ' Component 1 appears here, while the K22 table uses component 0 of the same H3M3 and
            ' H1M1 lists. That one index is what separates a moment column from a load column.
            EingabeForm.DataGridViewErgebnisLVSMS3.Item(1, i).Value = LSP3M3(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS3.Item(2, i).Value = LSP1M1(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS3.Item(3, i).Value = Uy2θ2(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS3.Item(4, i).Value = Uy1θ1(i).getElement(0).ToString
            ' Entry (0,1) holds K32, following the same second-digit-first rule as the other
            ' tables.
            EingabeForm.DataGridViewErgebnisLVSMS3.Item(5, i).Value = KMatrix(i).getElement(0, 1).ToString
        Next
    End Sub

    ''' <summary>
    ''' Draws K32 into template 3 against displacement, so the unit is kNm/m.
    ''' </summary>
    Sub LateralSteifigkeitsmatrix32ErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim kurve As String
        Dim xAchse As String, yAchse As String, yAchse2 As String

        Dim Uy1θ1 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix

        Dim LangOrKurz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If LangOrKurz = True Then
            kurve = "Koeffizient32"
            xAchse = "Pfahlkopfverschiebung [m]"
            yAchse2 = "K32 [kNm/m]"
        Else
            kurve = "Coefficient32"
            xAchse = "Pile Head Displacement [m]"
            yAchse2 = "K32 [kNm/m]"
        End If
        yAchse = ""

        Dim SymbolTyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim StrichArt As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim Farbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Dicke As Double = 1

        ' Matrix entry (0,1) against component 0 of Uy1θ1, the displacement in metres.
        FormatGraphik8(KMatrix, 0, 1, Uy1θ1, 0, kurve, yAchse, xAchse, yAchse2, Farbe, SymbolTyp, StrichArt, Dicke, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateLVSM3)
    End Sub
#End Region

#Region " Matrix K33"
    ''' <summary>
    ''' Fills grid 4 for K33. It uses only component 1: the moment of H4M4 and H1M1, the rotation of
    ''' Uy2θ2 and Uy1θ1, and matrix entry (1,1).
    ''' </summary>
    Sub Steifigkeitsmatrix33ErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim LSP1M1 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H1M1
        Dim LSP4M4 As List(Of Vector) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H4M4
        Dim Uy1θ1, Uy2θ2 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Dim count As Integer

        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        Uy2θ2 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy2θ2

        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix
        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        EingabeForm.DataGridViewErgebnisLVSMS4.Rows.Clear()

        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS4.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS4.Item(0, i).Value = i + 1
            ' Uses the moment component of H4M4, so both the force and the displacement columns of
            ' this table use index 1.
            EingabeForm.DataGridViewErgebnisLVSMS4.Item(1, i).Value = LSP4M4(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS4.Item(2, i).Value = LSP1M1(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS4.Item(3, i).Value = Uy2θ2(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS4.Item(4, i).Value = Uy1θ1(i).getElement(1).ToString
            ' Entry (1,1) is the only K entry whose indices come from a name with two equal
            ' digits.
            EingabeForm.DataGridViewErgebnisLVSMS4.Item(5, i).Value = KMatrix(i).getElement(1, 1).ToString
        Next
    End Sub

    ''' <summary>
    ''' Draws K33 into template 4 against rotation, so the unit is kNm/Rad.
    ''' </summary>
    Sub LateralSteifigkeitsmatrix33ErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim kurve As String
        Dim xAchse As String, yAchse As String, yAchse2 As String

        Dim Uy1θ1 As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix

        Dim LangOrKurz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If LangOrKurz = True Then
            kurve = "Koeffizient33"
            xAchse = "Pfahlkopfverdrehung [Rad]"
            yAchse2 = "K33 [kNm/Rad]"
        Else
            kurve = "Coefficient33"
            xAchse = "Pile Head Rotation [Rad]"
            yAchse2 = "K33 [kNm/Rad]"
        End If
        yAchse = ""

        Dim SymbolTyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim StrichArt As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim Farbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Dicke As Double = 1

        ' Entry (1,1) against component 1 of Uy1θ1, the rotation.
        FormatGraphik8(KMatrix, 1, 1, Uy1θ1, 1, kurve, yAchse, xAchse, yAchse2, Farbe, SymbolTyp, StrichArt, Dicke, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateLVSM4)
    End Sub
#End Region

#Region " Last-Verschiebung"
    ''' <summary>
    ''' Fills grid 5 with the load-displacement results, using component 0 of the Δ lists and the
    ''' Sum lists for both load and displacement. No KMatrix entry appears in this grid.
    ''' </summary>
    Sub SteifigkeitsmatrikLastVerErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim ΔHM51B, SUMΔHM51B, ΔUy5θ5DisP, SUMΔUyθ55Dis As List(Of Vector)
        Dim count As Integer

        ΔHM51B = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.ΔHM51Be
        ' Only the two Sum lists are also used by the load-displacement graph. The Δ lists appear
        ' only in this table and in the moment table.
        SUMΔHM51B = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔHM51Be
        ΔUy5θ5DisP = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.ΔUy5θ5Dis
        SUMΔUyθ55Dis = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔUyθ55Dis

        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        EingabeForm.DataGridViewErgebnisLVSMS5.Rows.Clear()

        ' Count comes from the same calculation as the matrix tables, so the four lists here also
        ' need at least Count entries.
        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS5.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS5.Item(0, i).Value = i + 1
            ' Column order is: Δ load, summed load, Δ displacement, summed displacement. All four
            ' use component 0.
            EingabeForm.DataGridViewErgebnisLVSMS5.Item(1, i).Value = ΔHM51B(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS5.Item(2, i).Value = SUMΔHM51B(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS5.Item(3, i).Value = ΔUy5θ5DisP(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS5.Item(4, i).Value = SUMΔUyθ55Dis(i).getElement(0).ToString
        Next
    End Sub

    ''' <summary>
    ''' Draws the summed lateral load against the summed head displacement into template 5, with no
    ''' matrix involved.
    ''' </summary>
    Sub LateralSteifigkeitsmatrixLastVerErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim xAchse As String, yAchse As String, yAchse2 As String
        Dim Title As String

        Dim SUMΔHM51B, SUMΔUyθ55Dis As List(Of Vector)
        SUMΔHM51B = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔHM51Be
        SUMΔUyθ55Dis = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔUyθ55Dis

        Dim LangOrKurz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If LangOrKurz = True Then
            Title = "Last-Verschiebung"
            yAchse = ""
            yAchse2 = "Laterale Last [kN]"
            xAchse = "Pfahlkopfverschiebung [m]"
        Else
            Title = "Load-Deflection"
            yAchse = ""
            yAchse2 = "Lateral Load [kN]"
            xAchse = "Pile Head Displacement [m]"
        End If
        Dim SymbolTyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim StrichArt As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim Farbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Dicke As Double = 1

        ' The force list is passed first and the displacement list third. Both use component 0,
        ' which matches the kN and m labels.
        FormatGraphik3(SUMΔHM51B, 0, SUMΔUyθ55Dis, 0, Title, yAchse, yAchse2, xAchse, Farbe, SymbolTyp, StrichArt, Dicke, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateLVSM5)
    End Sub
#End Region

#Region " Moment-Verdrehung"
    ''' <summary>
    ''' Fills grid 6 from the same four lists as grid 5. The only difference is component 1, so it
    ''' shows moment and rotation.
    ''' </summary>
    Sub SteifigkeitsmatrikMomentVerErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim ΔHM51B, SUMΔHM51B, ΔUy5θ5DisP, SUMΔUyθ55Dis As List(Of Vector)
        Dim count As Integer

        ΔHM51B = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.ΔHM51Be
        SUMΔHM51B = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔHM51Be
        ΔUy5θ5DisP = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.ΔUy5θ5Dis
        SUMΔUyθ55Dis = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔUyθ55Dis


        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        EingabeForm.DataGridViewErgebnisLVSMS6.Rows.Clear()

        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS6.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS6.Item(0, i).Value = i + 1
            ' Index 1 is all that separates these columns from the load-displacement table, since
            ' the lists and the column order are the same.
            EingabeForm.DataGridViewErgebnisLVSMS6.Item(1, i).Value = ΔHM51B(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS6.Item(2, i).Value = SUMΔHM51B(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS6.Item(3, i).Value = ΔUy5θ5DisP(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS6.Item(4, i).Value = SUMΔUyθ55Dis(i).getElement(1).ToString
        Next
    End Sub

    ''' <summary>
    ''' Draws the summed moment against the summed head rotation into template 6.
    ''' </summary>
    Sub LateralSteifigkeitsmatrixMomentVerErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim xAchse As String, yAchse As String, yAchse2 As String
        Dim Title As String

        Dim SUMΔHM51B, SUMΔUyθ55Dis As List(Of Vector)
        SUMΔHM51B = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔHM51Be
        SUMΔUyθ55Dis = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.SumΔUyθ55Dis

        Dim LangOrKurz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If LangOrKurz = True Then
            Title = "Moment-Verdrehung"
            yAchse = ""
            yAchse2 = "Moment [kNm]"
            xAchse = "Pfahlkopfverdrehung [Rad]"
        Else
            Title = "Moment-Rotation"
            yAchse = ""
            yAchse2 = "Moment [kNm]"
            xAchse = "Pile Head Rotation [Rad]"
        End If
        Dim SymbolTyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim StrichArt As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim Farbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Dicke As Double = 1

        ' Component 1 of both Sum lists, which matches the kNm and Rad labels.
        FormatGraphik3(SUMΔHM51B, 1, SUMΔUyθ55Dis, 1, Title, yAchse, yAchse2, xAchse, Farbe, SymbolTyp, StrichArt, Dicke, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateLVSM6)
    End Sub

#End Region

#Region " Tabelle der Erebnisse "

    ''' <summary>
    ''' Fills the 17-column combined table in grid 7. Columns run: step number; loads of H1M1, H2M2
    ''' and ΔHM21; their moments; displacements of Uy1θ1, Uy2θ2 and ΔUyθ21; their rotations; and the
    ''' four matrix entries.
    ''' </summary>
    Sub SteifigkeitsmatrixErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim LSP1M1, LSP2M2 As List(Of Vector)
        Dim ΔHM210i, Uy1θ1, Uy2θ2, ΔUyθ21i As List(Of Vector)
        Dim KMatrix As List(Of Matrix)
        Dim count As Integer

        LSP1M1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H1M1
        LSP2M2 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.H2M2
        ΔHM210i = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.ΔHM21
        Uy1θ1 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy1θ1
        Uy2θ2 = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Uy2θ2
        ΔUyθ21i = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.ΔUyθ21
        KMatrix = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.KMatrix

        ' With Count 0 the grid is only cleared. Otherwise all seven lists read above must cover
        ' every step.
        count = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixSingleBerechnung.Count

        ' As in the other tables, clearing first makes row index i match the loop counter.
        EingabeForm.DataGridViewErgebnisLVSMS7.Rows.Clear()

        For i = 0 To count - 1
            EingabeForm.DataGridViewErgebnisLVSMS7.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(0, i).Value = i + 1
            ' Columns 1 to 3 use component 0 and columns 4 to 6 use component 1 of the same three
            ' lists, so each load is grouped before any moment.
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(1, i).Value = LSP1M1(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(2, i).Value = LSP2M2(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(3, i).Value = ΔHM210i(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(4, i).Value = LSP1M1(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(5, i).Value = LSP2M2(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(6, i).Value = ΔHM210i(i).getElement(1).ToString

            ' Columns 7 to 12 repeat the grouping for the displacement vectors: component 0 in 7
            ' to 9 and component 1 in 10 to 12.
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(7, i).Value = Uy1θ1(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(8, i).Value = Uy2θ2(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(9, i).Value = ΔUyθ21i(i).getElement(0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(10, i).Value = Uy1θ1(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(11, i).Value = Uy2θ2(i).getElement(1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(12, i).Value = ΔUyθ21i(i).getElement(1).ToString

            ' Columns 13 to 16 hold K22, K23, K32 and K33 in that order, taken from (0,0), (1,0),
            ' (0,1) and (1,1) as in the single tables.
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(13, i).Value = KMatrix(i).getElement(0, 0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(14, i).Value = KMatrix(i).getElement(1, 0).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(15, i).Value = KMatrix(i).getElement(0, 1).ToString
            EingabeForm.DataGridViewErgebnisLVSMS7.Item(16, i).Value = KMatrix(i).getElement(1, 1).ToString
        Next
    End Sub

#End Region

#End Region

#End Region

End Module
