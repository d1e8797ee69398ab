''' <summary>
''' Fills the lateral results grid on the project form with one row per depth point for load case
''' index i. The rows come either from the deformation-rotation results or from the lateral
''' load-moment results held in PROJEKTNEW.Berechnung. For each method, the entry routine checks
''' that the method was selected in the input and that its run flag is set, then builds the grid
''' layout and writes the rows. Both fill routines use one column order, and they write the three
''' stress columns only when ThiekenExist is true.
''' </summary>
Module LateralAusgabeTabelleOut
    ''' <summary>
    ''' Removes all columns of the grid so it can be laid out again.
    ''' </summary>
    Public Sub projektAusgabeTabelleThiekenSauber(ByVal Eingabeform As ProjektMaske)
        Eingabeform.DataGridViewErgebnisLV10.Columns.Clear()
    End Sub

    Public Sub AusgabeTabelleThiekenDarstellung(ByVal Eingabeform As ProjektMaske, ByVal NummerGrafikLateralVerformung As Integer)
        ' And evaluates both flags without short-circuit, and the two blocks are independent, so
        ' when both methods are selected and executed, both run one after the other on the same
        ' grid.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung And PROJEKTNEW.Berechnung.VerschiebungExecute Then
            AusgabeTabelleKomponente(Eingabeform)
            AusgabeTabelleVerformungDarstellung(Eingabeform, NummerGrafikLateralVerformung)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment And PROJEKTNEW.Berechnung.LateralLastExecute Then
            AusgabeTabelleKomponente(Eingabeform)
            AusgabeTabelleLastMomentDarstellung(Eingabeform, NummerGrafikLateralVerformung)
        End If
    End Sub
    ''' <summary>
    ''' The depth vector sets the row count, and i selects the load case in each per-case list. Rows
    ''' are appended but then addressed by index j, so values reach the intended rows only when the
    ''' grid has no rows before the loop.
    ''' </summary>
    Public Sub AusgabeTabelleVerformungDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim Tiefez As Vector = PROJEKTNEW.Berechnung.VerformungsBerechnung.TiefeZVector
        Dim thiekenberechnung As VerformungsBerechnung = PROJEKTNEW.Berechnung.VerformungsBerechnung
        Dim MyThieken As Berechnung = PROJEKTNEW.Berechnung
        Dim spannungThiekenJN As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        For j = 0 To Tiefez.Count - 1
            Eingabeform.DataGridViewErgebnisLV10.Rows.Add()
            Eingabeform.DataGridViewErgebnisLV10.Item(0, j).Value = j + 1   'ID
            Eingabeform.DataGridViewErgebnisLV10.Item(1, j).Value = Tiefez.getElement(j).ToString   'tiefe
            Eingabeform.DataGridViewErgebnisLV10.Item(2, j).Value = thiekenberechnung.y(i).getElement(j).ToString 'Durchbiegung


            Eingabeform.DataGridViewErgebnisLV10.Item(3, j).Value = thiekenberechnung.beta(i).getElement(j).ToString   'Verdrehung
            ' Node values come from element results. Every node except the deepest reads entry 1
            ' of element j, and the deepest node, which has no element below it, reads entry 4 of
            ' element j - 1. With 3 depth points, nodes 0 and 1 read elements 0 and 1 and node 2
            ' reads element 1, so elemList(i) needs at least Tiefez.Count - 1 entries and Tiefez
            ' needs at least two points.
            If j < Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(4, j).Value = thiekenberechnung.elemList(i)(j).getElement(1).ToString 'Moment
            ElseIf j = Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(4, j).Value = thiekenberechnung.elemList(i)(j - 1).getElement(4).ToString 'Moment
            End If
            ' Shear uses the same split: entry 2 of element j, or entry 5 of element j - 1 at the
            ' deepest node.
            If j < Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(5, j).Value = thiekenberechnung.elemList(i)(j).getElement(2).ToString 'Scherkraft
            ElseIf j = Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(5, j).Value = thiekenberechnung.elemList(i)(j - 1).getElement(5).ToString  'Scherkraft
            End If
            Eingabeform.DataGridViewErgebnisLV10.Item(6, j).Value = thiekenberechnung.p_akt(i).getElement(j).ToString  'aktueller Erdwiderstand
            Eingabeform.DataGridViewErgebnisLV10.Item(7, j).Value = thiekenberechnung.p_ult(i).getElement(j).ToString  'Ultimative Kapazität
            ' Tip-pressure stress is one vector shared by all load cases, while bending and total
            ' stress are taken per case i.
            If spannungThiekenJN Then
                Eingabeform.DataGridViewErgebnisLV10.Item(8, j).Value = thiekenberechnung.SFpyTip.getElement(j).ToString    ' Spannung aus Spitzendruck
                Eingabeform.DataGridViewErgebnisLV10.Item(9, j).Value = thiekenberechnung.SFpyBend(i).getElement(j).ToString   ' Spannung aus Biegemoment inkl. Spannung aus Sekundärmoment
                Eingabeform.DataGridViewErgebnisLV10.Item(10, j).Value = thiekenberechnung.SFpyTotal(i).getElement(j).ToString   ' Gesamtspannung inkl. Spitzendruck, Biegung, Sekundärbiegung...
            End If

        Next
    End Sub
    ''' <summary>
    ''' Same row layout and preconditions as the deformation table, but the values come from the
    ''' lateral load-moment calculation.
    ''' </summary>
    Public Sub AusgabeTabelleLastMomentDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim Tiefez As Vector = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.TiefeZVector
        Dim LastMomentBerechnung As LateralLastMomentBerechnung = PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung
        Dim MyThieken As Berechnung = PROJEKTNEW.Berechnung
        Dim spannungJN As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        For j = 0 To Tiefez.Count - 1
            Eingabeform.DataGridViewErgebnisLV10.Rows.Add()
            Eingabeform.DataGridViewErgebnisLV10.Item(0, j).Value = j + 1   'ID
            Eingabeform.DataGridViewErgebnisLV10.Item(1, j).Value = Tiefez.getElement(j).ToString   'tiefe
            Eingabeform.DataGridViewErgebnisLV10.Item(2, j).Value = LastMomentBerechnung.y(i).getElement(j).ToString 'Durchbiegung
            Eingabeform.DataGridViewErgebnisLV10.Item(3, j).Value = LastMomentBerechnung.beta(i).getElement(j).ToString   'Verdrehung

            ' Element results are laid out differently here: moment is entry 0 of element j, or
            ' entry 2 of element j - 1 at the deepest node, and shear below uses entries 1 and 3
            ' in the same way.
            If j < Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(4, j).Value = LastMomentBerechnung.elemList(i)(j).getElement(0).ToString 'Moment
            ElseIf j = Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(4, j).Value = LastMomentBerechnung.elemList(i)(j - 1).getElement(2).ToString 'Moment
            End If
            If j < Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(5, j).Value = LastMomentBerechnung.elemList(i)(j).getElement(1).ToString 'Scherkraft
            ElseIf j = Tiefez.Count - 1 Then
                Eingabeform.DataGridViewErgebnisLV10.Item(5, j).Value = LastMomentBerechnung.elemList(i)(j - 1).getElement(3).ToString  'Scherkraft
            End If

            Eingabeform.DataGridViewErgebnisLV10.Item(6, j).Value = LastMomentBerechnung.p_akt(i).getElement(j).ToString  'aktueller Erdwiderstand
            Eingabeform.DataGridViewErgebnisLV10.Item(7, j).Value = LastMomentBerechnung.p_ult(i).getElement(j).ToString  'Ultimative Kapazität

            If spannungJN Then
                Eingabeform.DataGridViewErgebnisLV10.Item(8, j).Value = LastMomentBerechnung.SFpyTip.getElement(j).ToString    ' Spannung aus Spitzendruck
                Eingabeform.DataGridViewErgebnisLV10.Item(9, j).Value = LastMomentBerechnung.SFpyBend(i).getElement(j).ToString   ' Spannung aus Biegemoment inkl. Spannung aus Sekundärmoment
                Eingabeform.DataGridViewErgebnisLV10.Item(10, j).Value = LastMomentBerechnung.SFpyTotal(i).getElement(j).ToString   ' Gesamtspannung inkl. Spitzendruck, Biegung, Sekundärbiegung...
            End If

        Next

    End Sub
End Module
