''' <summary>
''' Shows the vertical overburden stress results on the project form as a table and as a chart
''' against depth. Both outputs read the vector list PROJEKTNEW.Berechnung.SigmaVertikalKolkung:
''' entry 5 holds the depths, and entries 0, 1, 3 and 4 hold the stress values. The scour columns
''' and curves appear only when Kolkeffekt is set. WirksameVertikalspannungDarstellung does nothing
''' while no results exist; otherwise it runs the result component setup, then the table, then the
''' chart. WirsameVertikalSpannungSauber resets the chart and the grid's columns.
''' </summary>
Module WirsameVertikalSpannungOut

    Public Sub WirsameVertikalSpannungSauber(ByVal Eingabeform As ProjektMaske) 'Einstellungen von der GraphikSauber Sub
        GrafikFormat.GraphikSauber(Eingabeform.TemplateALV1)
        Eingabeform.DataGridViewErgebnisALV1.Columns.Clear()

    End Sub

    Public Sub WirksameVertikalspannungDarstellung(ByVal EingabeForm As ProjektMaske)


        'Steuerung der Ausgabe der Ergebnisse auf der Eingabeform



        If PROJEKTNEW.Berechnung.SigmaVertikalKolkung IsNot Nothing Then

            ' Runs before any row is written, so the table and chart steps come after it.
            WirsameVertikalSpannungOutINI.wirsameVertikalspannungErgebnisKomponente(EingabeForm)

            'Ausgabe der Tabelle mit Regelwerk

            WirksameVertikalspannungTabelleDarstellung(EingabeForm)


            WirksameVertikalspannungGrafikDarstellung(EingabeForm)


        End If

    End Sub

    Public Sub WirksameVertikalspannungTabelleDarstellung(ByVal EingabeForm As ProjektMaske)

        Dim sigmaVerti As List(Of Vector)

        With PROJEKTNEW.Berechnung

            sigmaVerti = PROJEKTNEW.Berechnung.SigmaVertikalKolkung

            ' There is one row per depth value in entry 5. The other vectors are read at the same
            ' index, so they are expected to hold at least as many elements as the depth vector.
            For i As Integer = 0 To sigmaVerti(5).length - 1

                EingabeForm.DataGridViewErgebnisALV1.Rows.Add()

                ' Item(column, i) reaches the row just added only if the grid held no rows before
                ' the loop. Column 0 gets a 1-based number, so the third depth shows 3.
                EingabeForm.DataGridViewErgebnisALV1.Item(0, i).Value = i + 1

                EingabeForm.DataGridViewErgebnisALV1.Item(1, i).Value = .SigmaVertikalKolkung(5).getElement(i).ToString ' äußere Tiefe

                EingabeForm.DataGridViewErgebnisALV1.Item(2, i).Value = .SigmaVertikalKolkung(0).getElement(i).ToString ' Überlagerung

                ' Without scour, only columns 0 to 2 are written, and columns 3 to 5 of the new
                ' rows are left untouched.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = True Then  ' - falls Kolk maßgebend

                    EingabeForm.DataGridViewErgebnisALV1.Item(3, i).Value = .SigmaVertikalKolkung(1).getElement(i).ToString ' Globaler Kolk

                    EingabeForm.DataGridViewErgebnisALV1.Item(4, i).Value = .SigmaVertikalKolkung(3).getElement(i).ToString ' Lokalerkolk

                    EingabeForm.DataGridViewErgebnisALV1.Item(5, i).Value = .SigmaVertikalKolkung(4).getElement(i).ToString ' Reduzierte Überlagerungshöhe

                End If

            Next i

        End With

       
    End Sub

    Public Sub WirksameVertikalspannungGrafikDarstellung(ByVal EingabeForm As ProjektMaske)

        Dim Name, NameX, NameY As String
        Dim ColorF As Color

        Dim TemplateA_STIL As Drawing.Drawing2D.DashStyle
        Dim TemplateA_SYMBOL As ZedGraph.SymbolType
        Dim ProfilName As String
        Dim TemplateA_POINT As Boolean

        Dim tftSpanneEinheit As Boolean


        Dim TemplateB_breite As Double

        ' Sprache True selects the German texts and False the English ones, for the title, legend
        ' names and both axis labels.
        tftSpanneEinheit = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        With PROJEKTNEW.Berechnung

            If tftSpanneEinheit = True Then
                ProfilName = "Überlagerungsspannung über Tiefe"
                Name = "Vertikalspannung"
                NameY = "Überlagerungsspannung [kN/m²]"
                NameX = "Tiefe unter Seeboden [m]"

            Else
                ProfilName = "Overburden Pressure Vs Depth"
                Name = "Overburden Pressure"
                NameY = "Overburden Pressure [kN/m²]"
                NameX = "Depth below Mudline [m]"
            End If

            ' The first curve is the overburden stress from entry 0 against the depths from entry
            ' 5, drawn as a solid dark gray line with no symbol and TemplateA_POINT False.
            ColorF = Color.DarkGray
            TemplateA_SYMBOL = ZedGraph.SymbolType.None
            TemplateA_STIL = Drawing.Drawing2D.DashStyle.Solid

            TemplateB_breite = 2.0

            TemplateA_POINT = False


            ' Every call passes the same title, axis names, legend position and chart control, so
            ' all curves share one chart.
            GrafikFormat.FormatGraphik1(.SigmaVertikalKolkung(0), .SigmaVertikalKolkung(5), ProfilName, Name, NameY, NameX, ColorF, TemplateA_SYMBOL, _
        TemplateA_STIL, TemplateB_breite, TemplateA_POINT, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateALV1)


            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = True Then

                If tftSpanneEinheit = True Then
                    Name = "Globaler Kolk"
                Else
                    Name = "Global Scour"
                End If


                ColorF = Color.Green
                TemplateA_STIL = Drawing.Drawing2D.DashStyle.Dot

                TemplateB_breite = 2.0
                ' TemplateA_POINT becomes True here and is not reset, so the local scour and
                ' reduced curves are also drawn with it True.
                TemplateA_POINT = True

                GrafikFormat.FormatGraphik1(.SigmaVertikalKolkung(1), .SigmaVertikalKolkung(5), ProfilName, Name, NameY, NameX, ColorF, TemplateA_SYMBOL, _
TemplateA_STIL, TemplateB_breite, TemplateA_POINT, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateALV1)

                If tftSpanneEinheit = True Then
                    Name = "Lokaler Kolk"
                Else
                    Name = "Local Scour"
                End If

                ColorF = Color.Blue
                TemplateA_STIL = Drawing.Drawing2D.DashStyle.Dot
                TemplateB_breite = 2.0

                GrafikFormat.FormatGraphik1(.SigmaVertikalKolkung(3), .SigmaVertikalKolkung(5), ProfilName, Name, NameY, NameX, ColorF, TemplateA_SYMBOL, _
TemplateA_STIL, TemplateB_breite, TemplateA_POINT, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateALV1)

                If tftSpanneEinheit = True Then
                    Name = "Reduzierte Überlagerungsspannung"
                Else
                    Name = "Reduced Profile"
                End If


                ' The reduced overburden curve from entry 4 is drawn solid red, unlike the two
                ' dotted scour curves before it.
                ColorF = Color.Red
                TemplateA_STIL = Drawing.Drawing2D.DashStyle.Solid
                TemplateB_breite = 2.0


                GrafikFormat.FormatGraphik1(.SigmaVertikalKolkung(4), .SigmaVertikalKolkung(5), ProfilName, Name, NameY, NameX, ColorF, TemplateA_SYMBOL, _
TemplateA_STIL, TemplateB_breite, TemplateA_POINT, ZedGraph.LegendPos.InsideTopRight, EingabeForm.TemplateALV1)
            End If

        End With
        
    End Sub




End Module
