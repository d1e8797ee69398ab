''' <summary>
''' Shows, for load case j, how the pile head displacement and the pile head rotation vary with
''' embedment length, each as a table and a chart. PfahlkopfverdrehungErgebnisDarstellung runs only
''' when the pile head rotation option is selected and its calculation has run. It builds the result
''' components, then fills the displacement table and chart, followed by the rotation table and
''' chart. All four routines read list entry j of
''' PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung, where PermVerdrehungTiefeZ(j) supplies the
''' embedment lengths for both results. projektPfahlkopfverdrehungSauber clears both chart templates
''' and both grids.
''' </summary>
Module LateralPfahlkopfverdrehungOut


    Public NummerGrafikPfahlkopfverdrehung As Integer

    ''' <summary>
    ''' Resets the two charts and two grids without reading any calculation data.
    ''' </summary>
    Sub projektPfahlkopfverdrehungSauber(ByVal Eingabeform As ProjektMaske)

        'Grafik
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLVE1)
        GrafikFormat.GraphikSauber(Eingabeform.TemplateLVE2)

        'Ergebnis Tabelle 
        Eingabeform.DataGridViewErgebnisLVE1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVE2.Rows.Clear()


    End Sub


    Sub PfahlkopfverdrehungErgebnisDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)


        ' Both flags must be True. Each table routine clears its own grid first, so repeated calls
        ' for another case j replace the rows rather than append to them.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True And _
            PROJEKTNEW.Berechnung.PfahlkopfverdrehungExecute = True Then
            'Ergebnis Tabelle komponente erstellen
            LateralPfahlkopfverdrehungOutINI.PfahlkopfverdrehungErgebnisKomponente(Eingabeform)
            'Berechnungsausgabe Tabelle Pfahlkopfverschiebung(z)
            PfahlkopfverschiebungErgebnisTabelleDarstellung(Eingabeform, i)
            'Berechnungsausgabe Grafik Pfahlkopfverschiebung(z)
            PfahlkopfverschiebungErgebnisGrafikDarstellung(Eingabeform, i)
            'Berechnungsausgabe Tabelle Pfahlkopfverdrehung(z)
            PfahlkopfverdrehungErgebnisTabelleDarstellung(Eingabeform, i)
            'Berechnungsausgabe Grafik Pfahlkopfverdrehung(z)
            PfahlkopfverdrehungErgebnisGrafikDarstellung(Eingabeform, i)
        End If

    End Sub
    'Ergebnistabelle Pfahlkopfverschiebung


    Sub PfahlkopfverschiebungErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske, ByVal j As Integer)


      
        Dim PermLateralVerschiebung As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermLateralVerschiebung
        Dim PermVerdrehungTiefeZ As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermVerdrehungTiefeZ

        ' Clearing keeps row i aligned with the row just added. The row count comes from
        ' PermVerdrehungTiefeZ(j), so PermLateralVerschiebung(j) needs at least that many
        ' elements.
        EingabeForm.DataGridViewErgebnisLVE1.Rows.Clear()

        For i = 0 To PermVerdrehungTiefeZ.Item(j).Count() - 1

            'Ergebnistabelle alle Einbindelängen mit permanenter Verschiebung yk = 0.5", für alle Bemessungsfälle
            EingabeForm.DataGridViewErgebnisLVE1.Rows.Add()
            ' Column 0 is the 1-based row number, column 1 the embedment length and column 2 the
            ' lateral head displacement for that length.
            EingabeForm.DataGridViewErgebnisLVE1.Item(0, i).Value = i + 1
            EingabeForm.DataGridViewErgebnisLVE1.Item(1, i).Value = PermVerdrehungTiefeZ.Item(j).getElement(i).ToString
            EingabeForm.DataGridViewErgebnisLVE1.Item(2, i).Value = PermLateralVerschiebung.Item(j).getElement(i).ToString
        Next

    End Sub

    Sub PfahlkopfverschiebungErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske, ByVal j As Integer)

        'Tiefe zvector
        Dim PermLateralVerschiebung As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermLateralVerschiebung
        Dim PermVerdrehungTiefeZ As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermVerdrehungTiefeZ

        'Lastfall Horizontalkraft Hk
        Dim Hload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload

        'Lastfall Momentenbelastung Mk
        Dim Mload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload

        'Graphic Option
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        '###############################################
        ' Laterale Pfahlkopfverschiebung
        'Überschrift Grafik1 und x-achse Beschriftung
        Dim Ueberschrift1, kurvenBeschriftung1, UeberschriftXachse1, UeberschriftYachse1 As String
        ' The captions start empty, so the curve label stays blank when Hload has no entry for
        ' case j.
        kurvenBeschriftung1 = ""
        UeberschriftXachse1 = ""
        UeberschriftYachse1 = ""


        If sprache = True Then

            Ueberschrift1 = "Minimale Einbindelänge"
            UeberschriftXachse1 = "Einbindelänge [m]"
            UeberschriftYachse1 = "Laterale Pfahlkopfverschiebung [m]"

        Else

            Ueberschrift1 = "Minimum Pile Length"
            UeberschriftXachse1 = "Pile Tip at Depth [m]"
            UeberschriftYachse1 = "Lateral Pile Head Displacement [m]"

        End If

        'Kurvenbeschriftung  
        If Hload.Count - 1 >= j Then

            ' Mload(j) is read under the Hload check, so Mload must be at least as long as Hload.
            kurvenBeschriftung1 = "Hk = " + Hload(j).ToString + " [kN], Mk = " + Mload(j).ToString + " [kNm]"

        End If

        ' The color comes from three RandomNumber draws. FormatGraphik5 plots the displacement
        ' against the embedment length with triangle markers on TemplateLVE1.
        Dim kurvenfarbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))

        'Grafikdarstellung
        GrafikFormat.FormatGraphik5(PermVerdrehungTiefeZ.Item(j),
                                    PermLateralVerschiebung.Item(j),
                                    Ueberschrift1,
                                    kurvenBeschriftung1,
                                    UeberschriftXachse1,
                                    UeberschriftYachse1,
                                    kurvenfarbe,
                                    ZedGraph.SymbolType.Triangle,
                                    Drawing2D.DashStyle.Solid,
                                    1,
                                    True,
                                    EingabeForm.TemplateLVE1)

    End Sub
    'Ergebnistabelle Pfahlkopfverdrehung


    Sub PfahlkopfverdrehungErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske, ByVal j As Integer)


       
        Dim PermVerdrehungTiefeZ As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermVerdrehungTiefeZ
        Dim PermVerdrehungbeta As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermVerdrehungbeta

        ' Same layout as the displacement table, with PermVerdrehungbeta(j) in column 2. Clearing
        ' again keeps row index i aligned with the added row.
        EingabeForm.DataGridViewErgebnisLVE2.Rows.Clear()
        For i = 0 To PermVerdrehungTiefeZ.Item(j).Count() - 1

            'Ergebnistabelle alle Einbindelängen mit permanenter Verdrehung bei yk = 0.5", für alle Bemessungsfälle
            EingabeForm.DataGridViewErgebnisLVE2.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVE2.Item(0, i).Value = i + 1
            EingabeForm.DataGridViewErgebnisLVE2.Item(1, i).Value = PermVerdrehungTiefeZ.Item(j).getElement(i).ToString
            EingabeForm.DataGridViewErgebnisLVE2.Item(2, i).Value = PermVerdrehungbeta.Item(j).getElement(i).ToString
        Next
    End Sub


    Sub PfahlkopfverdrehungErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske, ByVal j As Integer)


        'Tiefe zvector
        Dim PermVerdrehungbeta As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermVerdrehungbeta
        Dim PermVerdrehungTiefeZ As List(Of Vector) = PROJEKTNEW.Berechnung.PfahlkopfverdrehungBerechnung.PermVerdrehungTiefeZ

        'Lastfall Horizontalkraft Hk
        Dim Hload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload

        'Lastfall Momentenbelastung Mk
        Dim Mload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload


        'Graphic Option
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        '###############################################
        ' Pfahlkopfverdrehung
        'Überschrift Grafik1 und x-achse Beschriftung
        Dim Ueberschrift1, kurvenBeschriftung1, UeberschriftXachse1, UeberschriftYachse1 As String


        ' Unlike the displacement chart, this curve label is built from Hload(j) and Mload(j)
        ' without a count check. Both lists must therefore hold an entry for case j before this
        ' chart is drawn.
        If sprache = True Then

            Ueberschrift1 = "Minimale Einbindelänge"
            UeberschriftXachse1 = "Einbindelänge [m]"
            UeberschriftYachse1 = "Pfahlkopfverdrehung [Rad]"

        Else

            Ueberschrift1 = "Minimum Pile Length"
            UeberschriftXachse1 = "Pile Tip at Depth [m]"
            UeberschriftYachse1 = "Lateral Pile Head Rotation [Rad]"

        End If

        'Kurvenbeschriftung Lastfall
        kurvenBeschriftung1 = "Hk = " + Hload(j).ToString + " [kN], Mk = " + Mload(j).ToString + " [kNm]"
        ' The rotation curve also gets a random color and triangle markers. It is drawn on
        ' TemplateLVE2 against the same embedment lengths as the displacement chart.
        Dim kurvenfarbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))

        'Grafikdarstellung
        GrafikFormat.FormatGraphik5(PermVerdrehungTiefeZ.Item(j),
                                    PermVerdrehungbeta.Item(j),
                                    Ueberschrift1,
                                    kurvenBeschriftung1,
                                    UeberschriftXachse1,
                                    UeberschriftYachse1,
                                    kurvenfarbe,
                                    ZedGraph.SymbolType.Triangle,
                                    Drawing2D.DashStyle.Solid,
                                    1,
                                    True,
                                    EingabeForm.TemplateLVE2)

    End Sub
    '###############################################################################
End Module
