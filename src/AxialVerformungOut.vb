' Shows the axial displacement results for one load case index i on the project form, in four
' grids and four ZedGraph charts (AV1 to AV4). All values come from the shared PROJEKTNEW
' calculation state. AxialeVerformungErgebnisDarstellung is the entry point: it fills the tables
' first, then draws the charts. projektAxialVerformungSauber empties the charts and grid columns.
' The depth vector TiefeZVector sets the row count of every table and gives the y values of every
' chart, so each result vector is indexed by the same depth node index.
Imports ZedGraph

Module AxialVerformungOut

#Region "Grafikvariablen"
    Public NummerGrafikAxialVerformung As Integer
#End Region

    ''' <summary>
    ''' Clears the charts through GraphikSauber and removes all grid columns, not just rows. The
    ''' grids then cannot take values until AxialeVerformungErgebnisKomponente has rebuilt their
    ''' columns.
    ''' </summary>
    Public Sub projektAxialVerformungSauber(ByVal Eingabeform As ProjektMaske)

        Call GraphikSauber(Eingabeform.TemplateAV1)
        Call GraphikSauber(Eingabeform.TemplateAV2)
        Call GraphikSauber(Eingabeform.TemplateAV3)
        Call GraphikSauber(Eingabeform.TemplateAV4)

        Eingabeform.DataGridViewErgebnisAV1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAV2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAV3.Columns.Clear()
        Eingabeform.DataGridViewErgebnisAV4.Columns.Clear()

    End Sub

    Public Sub AxialeVerformungErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        ' Output happens only when axial deformation was selected and the displacement calculation
        ' has run. Otherwise the form keeps whatever it showed before.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Berechnung.VerschiebungExecute = True Then
            'Tabelle
            Call AxialeVerformungErgebnisKomponente(Eingabeform)
            ' The table routine calls AxialeVerformungErgebnisKomponente again itself, so it can
            ' also be called on its own.
            Call AxialeVerformungErgebnisTabelleDarstellung(Eingabeform, i)
            'Bildausgabe
            Call AxialeVerformungErgebnisGrafikDarstellung(Eingabeform, i)
        End If

    End Sub

    ''' <summary>
    ''' Writes one row per depth node into each grid for load case i. Cells are addressed by row
    ''' index l right after Rows.Add, which assumes each grid starts with no rows. The column
    ''' indexes used (up to 2, 3, 3 and 6) must exist in the layout built by
    ''' AxialeVerformungErgebnisKomponente.
    ''' </summary>
    Public Sub AxialeVerformungErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Dim FuSwitch As List(Of String)
        Dim leVektor As Vector
        Dim Tiefe_z_Vektor As Vector = PROJEKTNEW.Berechnung.VerformungsBerechnung.TiefeZVector

        leVektor = PROJEKTNEW.Berechnung.VerformungsBerechnung.leVector
        Dim VT As VerformungsBerechnung = PROJEKTNEW.Berechnung.VerformungsBerechnung

        'Initialisieren
        Call AxialeVerformungErgebnisKomponente(Eingabeform)

        'Tiefenkoordinaten z ausgeben
        FuSwitch = PROJEKTNEW.Berechnung.VerformungsBerechnung.FuSwitchList
        ' With an empty depth vector no rows are written.
        For l As Integer = 0 To (Tiefe_z_Vektor.Count - 1) Step 1

            'AV1
            Eingabeform.DataGridViewErgebnisAV1.Rows.Add()
            ' The first column holds a 1-based node number next to the 0-based index used in the
            ' code.
            Eingabeform.DataGridViewErgebnisAV1.Item(0, l).Value = l + 1
            Eingabeform.DataGridViewErgebnisAV1.Item(1, l).Value = Tiefe_z_Vektor.getElement(l).ToString
            'Verformungen
            Eingabeform.DataGridViewErgebnisAV1.Item(2, l).Value = VT.u(i).getElement(l).ToString

            'AV2
            Eingabeform.DataGridViewErgebnisAV2.Rows.Add()
            Eingabeform.DataGridViewErgebnisAV2.Item(0, l).Value = l + 1
            Eingabeform.DataGridViewErgebnisAV2.Item(1, l).Value = Tiefe_z_Vektor.getElement(l).ToString
            ' Normal forces come per element, and there is one element fewer than nodes. Node l
            ' takes entry 0 of element l, and the last node takes entry 3 of the previous element.
            ' With 5 nodes, elements 0 to 3 exist, so node 4 reads elemList(i)(3) entry 3.
            If l < (Tiefe_z_Vektor.Count - 1) Then
                Eingabeform.DataGridViewErgebnisAV2.Item(2, l).Value = VT.elemList(i)(l).getElement(0).ToString
            ElseIf l = (Tiefe_z_Vektor.Count - 1) Then
                Eingabeform.DataGridViewErgebnisAV2.Item(2, l).Value = VT.elemList(i)(l - 1).getElement(3).ToString
            End If

            'AV3
            Eingabeform.DataGridViewErgebnisAV3.Rows.Add()
            Eingabeform.DataGridViewErgebnisAV3.Item(0, l).Value = l + 1
            Eingabeform.DataGridViewErgebnisAV3.Item(1, l).Value = Tiefe_z_Vektor.getElement(l).ToString
            Eingabeform.DataGridViewErgebnisAV3.Item(2, l).Value = VT.fu(i).getElement(l).ToString
            Eingabeform.DataGridViewErgebnisAV3.Item(3, l).Value = VT.fqb(i).getElement(l).ToString

            'Begrenzten Mantelreibung standortspezifisch
            'AV4
            Eingabeform.DataGridViewErgebnisAV4.Rows.Add()
            Eingabeform.DataGridViewErgebnisAV4.Item(0, l).Value = l + 1
            Eingabeform.DataGridViewErgebnisAV4.Item(1, l).Value = Tiefe_z_Vektor.getElement(l).ToString
            ' Friction values are shown as absolute values, matching the chart. FuSwitch is
            ' indexed by node only, not by load case, so it needs at least one entry per depth
            ' node.
            Eingabeform.DataGridViewErgebnisAV4.Item(2, l).Value = Math.Abs(VT.f_akt(i).getElement(l)).ToString
            Eingabeform.DataGridViewErgebnisAV4.Item(3, l).Value = Math.Abs(VT.f_ult(i).getElement(l)).ToString
            Eingabeform.DataGridViewErgebnisAV4.Item(4, l).Value = Math.Abs(VT.f_res(i).getElement(l)).ToString
            Eingabeform.DataGridViewErgebnisAV4.Item(5, l).Value = FuSwitch.Item(l).ToString
            Eingabeform.DataGridViewErgebnisAV4.Item(6, l).Value = Math.Abs(VT.f_mass(i).getElement(l)).ToString
        Next

    End Sub

    ''' <summary>
    ''' Draws the four charts for load case i. Charts AV1 to AV3 share one colour picked at random
    ''' per call. Sprache True selects German titles, otherwise English.
    ''' </summary>
    Public Sub AxialeVerformungErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Dim Lasttitel As String
        Dim xAchsenTitel As String
        Dim yAchsenTitel As String
        Dim grafarbe As System.Drawing.Color
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim Linienart As Drawing2D.DashStyle
        Dim Symbol As SymbolType
        Dim Tiefe_z_Vektor As Vector
        Dim GraphTitel As String

        'Initialisieren
        Dim VT As VerformungsBerechnung = PROJEKTNEW.Berechnung.VerformungsBerechnung
        Tiefe_z_Vektor = PROJEKTNEW.Berechnung.VerformungsBerechnung.TiefeZVector
        Dim Schalter As Boolean
        Dim lastliste As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload
        Lasttitel = ""

        'Farbe
        grafarbe = System.Drawing.Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim Liniendicke As Double

        If Sprache = True Then
            'Überschrift
            GraphTitel = "Axiale Verschiebung"
            'Achstitel x
            xAchsenTitel = "Axiale Verschiebung [m]"
            'Achstitel y
            yAchsenTitel = "Tiefe unter Seeboden [m]"
        Else
            'Überschrift
            GraphTitel = "Axial Displacement"
            'Achstitel x
            xAchsenTitel = "Axial Displacement [m]"
            'Achstitel y
            yAchsenTitel = "Depth below Mudline [m]"
        End If
        ' The legend text is set only when the static axial load list has an entry for i. For
        ' example, with 2 loads and i = 2, 1 >= 2 is false and Lasttitel stays empty. The later
        ' legend lines follow the same rule, so they stay empty too.
        If lastliste.Count - 1 >= i Then Lasttitel = "Vk = " & lastliste(i).ToString & " [kN]"
        Symbol = SymbolType.None
        Linienart = Drawing2D.DashStyle.Solid
        Liniendicke = 3
        Schalter = True
        ' Schalter is set to True once and then passed to every FormatGraphik1 call.
        Call FormatGraphik1(VT.u(i), Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, Schalter, LegendPos.InsideBotRight, Eingabeform.TemplateAV1)

        If Sprache = True Then
            'Überschrift
            GraphTitel = "Normalkraft"
            'Achstitel x
            xAchsenTitel = "Normalkraft [kN]"
        Else
            'Überschrift
            GraphTitel = "Normal Force"
            'Achstitel x
            xAchsenTitel = "Normal Force [kN]"
        End If
        If lastliste.Count - 1 >= i Then Lasttitel = "Vk = " & lastliste(i).ToString & " [kN]"
        ' FormatGraphik4 receives the whole element list with entries 0 and 3, the same element
        ' start and end values the AV2 table uses.
        Call FormatGraphik4(VT.elemList(i), 0, 3, Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, LegendPos.InsideTopLeft, Eingabeform.TemplateAV2)

        If Sprache = True Then
            'Überschrift
            GraphTitel = "Auflagerkraft"
            'Achstitel x
            xAchsenTitel = "Auflagerkraft [kN]"
        Else
            'Überschrift
            GraphTitel = "Support Reaction"
            'Achstitel x
            xAchsenTitel = "Support Reaction [kN]"
        End If
        If lastliste.Count - 1 >= i Then Lasttitel = "Vk = " & lastliste(i).ToString & " [kN]"
        Call FormatGraphik1(VT.fu(i), Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, Schalter, LegendPos.InsideTopLeft, Eingabeform.TemplateAV3)

        If Sprache = True Then
            'Überschrift
            GraphTitel = "Mobilisierte Mantelreibung"
            'Achstitel x
            xAchsenTitel = "Mantelreibung [kN/m²]"
        Else
            'Überschrift
            GraphTitel = "Mobilized Skin Friction"
            'Achstitel x
            xAchsenTitel = "Mobilized Skin Friction [kN/m²]"
        End If
        ' Chart AV4 overlays four friction curves, all as absolute values with line width 2: f_dec
        ' dotted gold, f_act solid in a fresh random colour, f_ult red and f_res green.
        If lastliste.Count - 1 >= i Then Lasttitel = "f_dec (Vk = " & lastliste(i).ToString & " [kN])"
        Linienart = Drawing2D.DashStyle.Dot
        grafarbe = System.Drawing.Color.Gold
        Liniendicke = 2
        ' The f_mass vector is shown under the label f_dec, the same way the last table column
        ' lists it.
        Call FormatGraphik1(absVector(VT.f_mass(i)), Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, Schalter, LegendPos.InsideTopRight, Eingabeform.TemplateAV4)

        If lastliste.Count - 1 >= i Then Lasttitel = "f_act (Vk = " & lastliste(i).ToString & " [kN])"
        Linienart = Drawing2D.DashStyle.Solid
        ' A new random colour is drawn only for f_act. The other three friction curves use fixed
        ' colours, so they stay recognisable between calls.
        grafarbe = System.Drawing.Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Call FormatGraphik1(absVector(VT.f_akt(i)), Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, Schalter, LegendPos.InsideTopRight, Eingabeform.TemplateAV4)

        If lastliste.Count - 1 >= i Then Lasttitel = "f_ult (Vk = " & lastliste(i).ToString & " [kN])"
        grafarbe = System.Drawing.Color.Red
        Call FormatGraphik1(absVector(VT.f_ult(i)), Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, Schalter, LegendPos.InsideTopRight, Eingabeform.TemplateAV4)

        If lastliste.Count - 1 >= i Then Lasttitel = "f_res (Vk = " & lastliste(i).ToString & " [kN])"
        grafarbe = System.Drawing.Color.Green
        Call FormatGraphik1(absVector(VT.f_res(i)), Tiefe_z_Vektor, GraphTitel, Lasttitel, xAchsenTitel, yAchsenTitel, grafarbe, Symbol, Linienart, Liniendicke, Schalter, LegendPos.InsideTopRight, Eingabeform.TemplateAV4)

    End Sub

    ''' <summary>
    ''' Returns a new vector of the same length holding the absolute value of each element. The
    ''' input vector is not changed, and a length of 0 gives an empty result.
    ''' </summary>
    Public Function absVector(vec As Vector) As Vector
        Dim vectors As New Vector(vec.length)

        For zeile As Integer = 0 To vec.length - 1
            vectors.setElement(Math.Abs(vec.getElement(zeile)), zeile)
        Next

        Return vectors
    End Function

End Module
