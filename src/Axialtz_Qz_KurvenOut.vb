' Shows the t-z and Q-z curve results for one index j, each in a grid (AVK1 for t-z, AVK2 for Q-z)
' and a ZedGraph chart (TemplateAVK1, TemplateAVK2). For each curve type, a Sauber routine clears
' chart and grid rows. An ErgebnisDarstellung routine checks that the type is selected and
' executed, then rebuilds the components, writes the table and draws the chart. Curves come from
' PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung as TZKurven(j)(i) and QZKurven(j)(i), each a pair of
' vectors plotted with the Z axis text for element 0 and the t or Q text for element 1. Each curve
' is labelled with the i-th entry of VerformungPfahlKennwerte(0).
Imports ZedGraph
Module Axialtz_Qz_KurvenOut
    Public NummerGrafikTZKurven As Integer
    Public NummerGrafikQZKurven As Integer
    ''' <summary>
    ''' Only the rows are removed here, so the grid keeps its columns, unlike the axial capacity
    ''' clearing.
    ''' </summary>
    Public Sub projektTZKurvenSauber(ByVal Eingabeform As ProjektMaske)

        GraphikSauber(Eingabeform.TemplateAVK1)
        Eingabeform.DataGridViewErgebnisAVK1.Rows.Clear()

    End Sub

    ''' <summary>
    ''' j is passed unchanged to both steps and selects which curve set (TZKurven(j)) and which load
    ''' Vload(j) are shown. Both flags are evaluated, since And does not short-circuit.
    ''' </summary>
    Public Sub TZKurvenErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven And PROJEKTNEW.Berechnung.tzKurvenExecute Then
            'dynamische Ergebniskomponenten (Gruppenboxen, Tabellen, Grafik, usw.)
            Axialtz_Qz_KurvenOutINI.TZKurvenErgebnisKomponente(Eingabeform)
            'Schreiben der Ergebnisse in die Tabelle
            TZKurvenErgebnisTabelleDarstellung(Eingabeform, j)
            'Schreiben der Ergebnisse in die Grafik
            TZKurvenErgebnisGrafikDarstellung(Eingabeform, j)
        End If
    End Sub

    ''' <summary>
    ''' Lists every point of TZKurven(j) as one row, curves one after another. The innermost With is
    ''' VerformungPfahlKennwerte(0), so .Count and .getElement(i) below read that vector: it sets
    ''' how many curves are listed and labels each curve's rows in column 1. zeile counts the rows
    ''' written so far, so the row just added is zeile - 1; e.g. curves of 3 and 4 points fill rows
    ''' 0-2 and 3-6, numbered 1-3 and 1-4 in column 0.
    ''' </summary>
    Public Sub TZKurvenErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)

        With PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung
            With PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector
                With PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0)
                    Dim zeile As Integer = 0
                    ' Clearing first keeps the counter zeile in step with the grid's row indices
                    ' when the table is rebuilt for another j.
                    Eingabeform.DataGridViewErgebnisAVK1.Rows.Clear()

                    'Loop über alle Kalibrier- bzw. Lageruner-Vektoren
                    For i = 0 To .Count - 1
                        'Loop über die Scherweg bzw. Alpha Kurve

                        If PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector.getElement(i) <> 12.0 And PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector.getElement(i) <> 13.0 Then
                            For k = 0 To PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(0).length - 1
                                Eingabeform.DataGridViewErgebnisAVK1.Rows.Add()
                                zeile += 1
                                Eingabeform.DataGridViewErgebnisAVK1.Item(0, zeile - 1).Value = k + 1
                                Eingabeform.DataGridViewErgebnisAVK1.Item(1, zeile - 1).Value = .getElement(i).ToString
                                Eingabeform.DataGridViewErgebnisAVK1.Item(2, zeile - 1).Value = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(0).getElement(k).ToString
                                Eingabeform.DataGridViewErgebnisAVK1.Item(3, zeile - 1).Value = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(1).getElement(k).ToString
                            Next
                        Else
                            For k = 0 To PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(0).length - 1
                                Eingabeform.DataGridViewErgebnisAVK1.Rows.Add()
                                zeile += 1
                                Eingabeform.DataGridViewErgebnisAVK1.Item(0, zeile - 1).Value = k + 1
                                Eingabeform.DataGridViewErgebnisAVK1.Item(1, zeile - 1).Value = .getElement(i).ToString
                                Eingabeform.DataGridViewErgebnisAVK1.Item(2, zeile - 1).Value = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(0).getElement(k).ToString
                                Eingabeform.DataGridViewErgebnisAVK1.Item(3, zeile - 1).Value = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(1).getElement(k).ToString
                            Next
                        End If

                    Next

                End With
            End With
        End With

    End Sub

    ''' <summary>
    ''' Redraws the t-z chart for index j in three steps: the template is reset, the current state
    ''' is added as a black triangle series when axial deformation is selected, and then one line
    ''' per entry of VerformungPfahlKennwerte(0) is drawn from TZKurven(j). Every FormatGraphik2
    ''' call gets the same VK text as third argument and the axis texts in the order Z, then t,
    ''' matching the first and second vectors.
    ''' </summary>
    Public Sub TZKurvenErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)

        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        With PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven
            With PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0)
                With PROJEKTNEW.Berechnung.VerformungsBerechnung
                    With PROJEKTNEW.Berechnung
                        ' Vload supplies the load shown in VK. It is read only when axial
                        ' deformation is selected.
                        Dim Vplus As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload
                        Dim kennung As String = ""
                        Dim achse1, achse2 As String
                        Dim Farbe As System.Drawing.Color
                        Dim Strich As System.Drawing.Drawing2D.DashStyle
                        Dim Zeichen As SymbolType = ZedGraph.SymbolType.None
                        Dim zweiAchsen As Boolean
                        Dim randgroesse As Double
                        Dim VK As String = ""
                        ' GraphikSauber runs before any series is added, so the reset of the
                        ' template precedes the curves for this j.
                        GrafikFormat.GraphikSauber(Eingabeform.TemplateAVK1)
                        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung Then
                            ' Bounds check on the load list; e.g. with three loads, j = 0 to 2
                            ' gives a VK text and j = 3 leaves VK empty.
                            If Vplus.Count - 1 >= j Then
                                VK = "Vk = " & Vplus(j).ToString & " [kN]"
                            End If
                        Else
                            VK = ""
                        End If
                        Select Case Sprache
                            Case Is = True
                                kennung = "Aktuell"
                            Case Else
                                kennung = "Current"
                        End Select
                        achse1 = "t [kN/m²]"
                        achse2 = "Z [m] - Z/D [-]"


                        ' The current-state series plots uDTZKurven(j) against f_akt(j) with
                        ' zweiAchsen False, while the curve family below uses True. At this point
                        ' kennung still holds the Aktuell/Current label.
                        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung Then
                            Zeichen = ZedGraph.SymbolType.Triangle ''dp
                            Strich = Drawing2D.DashStyle.Solid
                            Farbe = Color.Black
                            randgroesse = 1.0
                            zweiAchsen = False
                            GrafikFormat.FormatGraphik2(PROJEKTNEW.Berechnung.VerformungsBerechnung.uDTZKurven(j), PROJEKTNEW.Berechnung.VerformungsBerechnung.f_akt(j), _
                                          VK, kennung, achse2, achse1, _
                                          Farbe, Zeichen, Strich, randgroesse, _
                                          zweiAchsen, Eingabeform.TemplateAVK1)
                        End If

                        ' These values are reset after the deformation branch, so the curve family
                        ' is drawn as plain solid lines whether or not that branch ran.
                        Zeichen = ZedGraph.SymbolType.None
                        Strich = Drawing2D.DashStyle.Solid
                        randgroesse = 1.0
                        zweiAchsen = True
                        For i = 0 To PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0).Count - 1
                            ' Three RandomNumber.Next(0, 255) calls supply the red, green and blue
                            ' components passed to Color.FromArgb for each curve.
                            Farbe = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
                            ' kennung is overwritten here, so the Aktuell/Current label applies
                            ' only to the deformation series.
                            kennung = "T = " & PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0).getElement(i).ToString
                            GrafikFormat.FormatGraphik2(PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(0), PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.TZKurven(j)(i)(1), VK, kennung, achse2, achse1, Farbe, Zeichen, Strich, randgroesse, zweiAchsen, Eingabeform.TemplateAVK1)
                        Next

                    End With
                End With
            End With

        End With

    End Sub

    ''' <summary>
    ''' Same reset as projektTZKurvenSauber, applied to the Q-z chart and grid.
    ''' </summary>
    Public Sub projektQZKurvenSauber(ByVal Eingabeform As ProjektMaske)
        GraphikSauber(Eingabeform.TemplateAVK2)
        Eingabeform.DataGridViewErgebnisAVK2.Rows.Clear()
    End Sub

    Public Sub QZKurvenErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven And PROJEKTNEW.Berechnung.QzKurvenExecute Then
            'dynamische Ergebniskomponenten (Gruppenboxen, Tabellen, Grafik, usw.)
            Axialtz_Qz_KurvenOutINI.QZKurvenErgebnisKomponente(Eingabeform)
            'Schreiben der Ergebnisse in die Tabelle
            QZKurvenErgebnisTabelleDarstellung(Eingabeform, j)
            'Schreiben der Ergebnisse in die Grafik
            QZKurvenErgebnisGrafikDarstellung(Eingabeform, j)
        End If
    End Sub

    ''' <summary>
    ''' Lists every point of QZKurven(j) row by row. The number of curves comes from
    ''' QZKurven(j).Count, while the column 1 labels come from VerformungPfahlKennwerte(0) through
    ''' the inner With, so that vector must hold at least as many entries.
    ''' </summary>
    Public Sub QZKurvenErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)
        With PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung

            With PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0)
                ' Cleared first, because Rows.Add appends at the end and rows from an earlier j
                ' would otherwise stay above the new ones.
                Eingabeform.DataGridViewErgebnisAVK2.Rows.Clear()
                For i = 0 To PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j).Count - 1
                    For k = 0 To PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j)(i)(0).length - 1
                        Dim zeileQZ As Integer = Eingabeform.DataGridViewErgebnisAVK2.Rows.Add()
                        ' The values go into the row just added, so curves of any point count
                        ' follow one another without gaps.
                        Eingabeform.DataGridViewErgebnisAVK2.Item(0, zeileQZ).Value = k + 1
                        Eingabeform.DataGridViewErgebnisAVK2.Item(1, zeileQZ).Value = .getElement(i).ToString
                        Eingabeform.DataGridViewErgebnisAVK2.Item(2, zeileQZ).Value = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j)(i)(0).getElement(k).ToString
                        Eingabeform.DataGridViewErgebnisAVK2.Item(3, zeileQZ).Value = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j)(i)(1).getElement(k).ToString
                    Next
                Next

            End With

        End With
    End Sub

    ''' <summary>
    ''' Follows the same sequence as TZKurvenErgebnisGrafikDarstellung on TemplateAVK2, with Q as
    ''' the value-axis text and Z/D as the coordinate-axis text. Here the curve count is
    ''' QZKurven(j).Count, and VerformungPfahlKennwerte(0) only provides legend labels.
    ''' </summary>
    Public Sub QZKurvenErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske, ByVal j As Integer)

        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        With PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven

            With PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0)
                With PROJEKTNEW.Berechnung.VerformungsBerechnung
                    With PROJEKTNEW.Berechnung
                        Dim Vplus As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload
                        Dim kennung As String = ""
                        Dim achse1, achse2 As String
                        Dim Farbe As System.Drawing.Color
                        Dim Strich As System.Drawing.Drawing2D.DashStyle
                        Dim Zeichen As SymbolType = ZedGraph.SymbolType.None
                        Dim zweiAchsen As Boolean
                        Dim randgroesse As Double
                        Dim VK As String = ""
                        GrafikFormat.GraphikSauber(Eingabeform.TemplateAVK2)
                        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung Then
                            If Vplus.Count - 1 >= j Then
                                VK = "Vk = " & Vplus(j).ToString & " [kN]"
                            End If
                        Else
                            VK = ""
                        End If

                        Select Case Sprache
                            Case Is = True
                                kennung = "Aktuell"
                            Case Else
                                kennung = "Current"
                        End Select
                        achse1 = "Q [kN]"
                        achse2 = "Z/D [-]"

                        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung Then
                            Zeichen = ZedGraph.SymbolType.Triangle ''dQ
                            Strich = Drawing2D.DashStyle.Solid
                            Farbe = Color.Black
                            randgroesse = 1.0
                            zweiAchsen = False
                            ' fqb(j) is multiplied by -1 just for this plot and by -1 again right
                            ' after it, so the vector ends with its original sign for later users;
                            ' e.g. 120.0 is plotted as -120.0 and then restored to 120.0.
                            PROJEKTNEW.Berechnung.VerformungsBerechnung.fqb(j).multiplicationConstante(-1.0)
                            GrafikFormat.FormatGraphik2(PROJEKTNEW.Berechnung.VerformungsBerechnung.uDQZKurven(j), PROJEKTNEW.Berechnung.VerformungsBerechnung.fqb(j), VK, kennung, achse2, achse1, Farbe, Zeichen, Strich, randgroesse, zweiAchsen, Eingabeform.TemplateAVK2)
                            PROJEKTNEW.Berechnung.VerformungsBerechnung.fqb(j).multiplicationConstante(-1.0)
                        End If

                        Zeichen = ZedGraph.SymbolType.None
                        Strich = Drawing2D.DashStyle.Solid
                        randgroesse = 1.0
                        zweiAchsen = True
                        ' The loop runs over the entries of QZKurven(j), while the legend reads
                        ' VerformungPfahlKennwerte(0).getElement(i), so that vector must be at
                        ' least as long as QZKurven(j).
                        For i = 0 To PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j).Count - 1
                            Farbe = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
                            kennung = "T = " & PROJEKTNEW.Berechnung.VerformungPfahlKennwerte(0).getElement(i).ToString

                            GrafikFormat.FormatGraphik2(PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j)(i)(0), PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.QZKurven(j)(i)(1), VK, kennung, achse2, achse1, Farbe, Zeichen, Strich, randgroesse, zweiAchsen, Eingabeform.TemplateAVK2)
                        Next

                    End With
                End With
            End With

        End With

    End Sub
End Module
