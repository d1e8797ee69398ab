''' <summary>
''' Shows the lateral limit-load results as two tables and two ZedGraph charts, read from
''' PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung. One pair shows load against pile-head
''' displacement, and the other shows moment against pile-head rotation. The entry routine runs only
''' when the method was selected and its run flag is set. It then builds the components and fills
''' the table and chart of each pair in a fixed order inside one Try block. Chart labels switch
''' between German and English on the Sprache flag.
''' </summary>
Module LateralGrenzLastOut
    ''' <summary>
    ''' Resets both charts and both grids so a new result does not mix with the previous one.
    ''' </summary>
    Public Sub projektLateralGrenzlastSauber(ByVal Eingabeform As ProjektMaske)
        GraphikSauber(Eingabeform.TemplateLVLG1)
        GraphikSauber(Eingabeform.TemplateLVLG2)
        Eingabeform.DataGridViewErgebnisLVLG1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVLG2.Rows.Clear()
    End Sub

    Public Sub LateralGrenzlastErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast And PROJEKTNEW.Berechnung.LateralGrenzlastExecute Then
            ' An exception in any step skips the remaining steps and only shows a critical
            ' message, so a partly filled set of tables and charts can remain on screen.
            Try
                LateralGrenzlastErgebnisKomponente(Eingabeform)
                LateralGrenzlastErgebnisTabelleDarstellung(Eingabeform)
                LateralGrenzlastErgebnisGrafikDarstellung(Eingabeform)
                LateralGrenzMomentErgebnisTabelleDarstellung(Eingabeform)
                LateralGrenzMomentErgebnisGrafikDarstellung(Eingabeform)

            Catch ex As Exception
                AnalyseBeschreibung(Eingabeform, "Das Programm wurde unterbrochen!", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    Public Sub LateralGrenzlastErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim GrenzHu As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.Grenzlast
        Dim Grenzy As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.GrenzVerschiebung
        ' Rows are cleared first because each value is written to row i directly after the Add.
        ' The loop length comes from the displacement vector, so the load vector needs at least as
        ' many elements.
        EingabeForm.DataGridViewErgebnisLVLG1.Rows.Clear()
        For i = 0 To Grenzy.Count - 1
            EingabeForm.DataGridViewErgebnisLVLG1.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVLG1.Item(0, i).Value = i + 1
            EingabeForm.DataGridViewErgebnisLVLG1.Item(1, i).Value = GrenzHu.getElement(i).ToString
            EingabeForm.DataGridViewErgebnisLVLG1.Item(2, i).Value = Grenzy.getElement(i).ToString
        Next
    End Sub

    Public Sub LateralGrenzlastErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim lateralGrenzLast As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.Grenzlast
        Dim lateralGrenzVerschiebung As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.GrenzVerschiebung
        Dim Titeltext As String
        Dim Legendbeschriftung As String
        Dim xAchsebeschriftung As String
        Dim yAchsebeschriftung As String
        ' Sprache True selects German labels and False selects English, and the legend text stays
        ' empty in both cases.
        If Sprache Then
            Titeltext = "Last-Verschiebung"
            Legendbeschriftung = ""
            yAchsebeschriftung = "Laterale Last [kN]"
            xAchsebeschriftung = "Pfahlkopfverschiebung [m]"
        Else
            Titeltext = "Load-Deflection"
            Legendbeschriftung = ""
            yAchsebeschriftung = "Lateral Load [kN]"
            xAchsebeschriftung = "Pile Head Displacement [m]"
        End If
        Dim symboltyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim linientyp As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        ' Each call picks a new random colour, so the curve colour changes every time the chart is
        ' redrawn.
        Dim linienfarbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim dickeDerLinie As Double = 1
        Dim achsenunterteilung As Boolean = False

        ' The load vector and the y-axis label are passed before the displacement vector and the
        ' x-axis label, and the moment chart uses the same order.
        FormatGraphik5(lateralGrenzLast, lateralGrenzVerschiebung, Titeltext, Legendbeschriftung, yAchsebeschriftung, xAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, EingabeForm.TemplateLVLG1)
    End Sub
    Public Sub LateralGrenzMomentErgebnisTabelleDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim GrenzHu As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.GrenzMoment
        Dim Grenzy As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.GrenzVerdrehung
        ' Same table pattern for the moment pair: rows are cleared first and the count is taken
        ' from the rotation vector, so the moment vector needs at least as many elements.
        EingabeForm.DataGridViewErgebnisLVLG2.Rows.Clear()
        For i = 0 To Grenzy.Count - 1
            EingabeForm.DataGridViewErgebnisLVLG2.Rows.Add()
            EingabeForm.DataGridViewErgebnisLVLG2.Item(0, i).Value = i + 1
            EingabeForm.DataGridViewErgebnisLVLG2.Item(1, i).Value = GrenzHu.getElement(i).ToString
            EingabeForm.DataGridViewErgebnisLVLG2.Item(2, i).Value = Grenzy.getElement(i).ToString
        Next
    End Sub
    Public Sub LateralGrenzMomentErgebnisGrafikDarstellung(ByVal EingabeForm As ProjektMaske)
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim lateralGrenzMoment As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.GrenzMoment
        Dim lateralGrenzVerdrehung As Vector = PROJEKTNEW.Berechnung.LateralGrenzlastBerechnung.GrenzVerdrehung
        Dim Titeltext As String
        Dim Legendbeschriftung As String
        Dim xAchsebeschriftung As String
        Dim yAchsebeschriftung As String
        If Sprache Then
            Titeltext = "Moment-Verdrehung"
            Legendbeschriftung = ""
            yAchsebeschriftung = "Moment [kNm]"
            xAchsebeschriftung = "Pfahlkopfverdrehung [Rad]"
        Else
            Titeltext = "Moment-Rotation"
            Legendbeschriftung = ""
            yAchsebeschriftung = "Moment [kNm]"
            xAchsebeschriftung = "Pile Head Rotation [Rad]"
        End If
        Dim symboltyp As ZedGraph.SymbolType = ZedGraph.SymbolType.Triangle
        Dim linientyp As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Dim linienfarbe As Color = Color.FromArgb(RandomNumber.Next(0, 255), RandomNumber.Next(0, 255), RandomNumber.Next(0, 255))
        Dim achsenunterteilung As Boolean = False
        ' No value is assigned, so it is passed as the Double default of 0, while the load chart
        ' passes 1.
        Dim dickeDerLinie As Double

        FormatGraphik5(lateralGrenzMoment, lateralGrenzVerdrehung, Titeltext, Legendbeschriftung, yAchsebeschriftung, xAchsebeschriftung, linienfarbe, symboltyp, linientyp, dickeDerLinie, achsenunterteilung, EingabeForm.TemplateLVLG2)
    End Sub
End Module
