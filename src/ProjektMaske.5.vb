' Event handlers of the ProjektMaske form that carry user edits from text boxes, radio buttons,
' check boxes, combo boxes and grids into the PROJEKTNEW.Eingabedaten object tree, then refresh
' the views that depend on them. Most edit handlers run a fixed chain on one data object,
' ueberpruefen, then speichern, then aktualisieren, and pass the form itself rather than the
' sender. The paired grids 5/6, 7/8 and 9/10 keep their selected rows aligned when two calculation
' flags are both set. The cyclic compression and tension inputs each drive a grid, a ZedGraph
' chart and a histogram redrawn from two scroll bars. Input tab pages reload from PROJEKTNEW only
' when entered from outside, which is tracked in a set shared by the Enter and Leave handlers.
Imports ZedGraph

Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form

#Region " TextBOX "

    ''' <summary>
    ''' The soil chain takes the whole form, not the sender. Leaving AB42, AB43 or any of LK31 to
    ''' LK33 therefore runs the same group-wide check, store and cell refresh, whichever box was
    ''' left.
    ''' </summary>
    Private Sub TextBoxAB42_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAB42.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(Me)
    End Sub

    Private Sub TextBoxAB43_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAB43.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(Me)
    End Sub


#Region " RadioButtonAK "

    ''' <summary>
    ''' AK1 and AK2 both write bodenKolkniveau. When one button becomes checked, its partner
    ''' unchecks and raises its own CheckedChanged. For example, checking AK2 sets True and the
    ''' unchecked AK1 also sets True, so the two handlers agree whichever one runs last.
    ''' </summary>
    Private Sub RadioButtonAK2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonAK2.CheckedChanged
        If RadioButtonAK2.Checked Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the AK2 handler with inverted values: checked AK1 means False, unchecked AK1 means
    ''' True.
    ''' </summary>
    Private Sub RadioButtonAK1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonAK1.CheckedChanged
        If RadioButtonAK1.Checked Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = False
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = True
        End If
    End Sub

#End Region

#End Region

#Region " DataGridView "

    ' The combo box of the method column stores each choice through the current soil object.
    Private Sub dataGridView4_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView4.EditingControlShowing
        ' DataGridView reuses its editing control, so the same ComboBox can be shown again and
        ' again. Removing the handler first keeps it attached once rather than once per edit.
        ' RemoveHandler on a handler that is not attached does nothing.
        If TypeOf e.Control Is ComboBox Then
            RemoveHandler CType(e.Control, ComboBox).SelectionChangeCommitted, AddressOf bodenLateralComboBox_SelectionChangeCommitted
            AddHandler CType(e.Control, ComboBox).SelectionChangeCommitted, AddressOf bodenLateralComboBox_SelectionChangeCommitted
        End If
    End Sub
    ''' <summary>
    ''' Hands the committed combo choice on to Verformung with the original sender and event args,
    ''' so the receiver sees the ComboBox that raised the event.
    ''' </summary>
    Private Sub bodenLateralComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.selectedIndexChangedBodenLateralComboBox(sender, e)
    End Sub
    ''' <summary>
    ''' Reads the column from CurrentCellAddress at end-edit time rather than from e.ColumnIndex.
    ''' Soil data is checked and stored first, then lateral soil data, then the lateral cells and
    ''' soil cells are refreshed. After that the soil supplement is computed and shown.
    ''' </summary>
    Private Sub dataGridView4_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEndEdit
        ' Edits in column 1 run none of this chain and return at once.
        If DataGridView4.CurrentCellAddress.X <> 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden1(Me)

            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell2(Me)

            PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.ErgaenzungBodenCell()
            PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(Me)

            ' Only an edit in column 5 also supplements and redraws the lateral data of the edited
            ' row, identified by CurrentCellAddress.Y.
            If DataGridView4.CurrentCellAddress.X = 5 Then
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ErgaenzungBodenLateralCellZeile(DataGridView4.CurrentCellAddress.Y)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCellZeileErgaenzung(Me, DataGridView4.CurrentCellAddress.Y)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any index other than 0 or 1, such as -1 after the selection is cleared, leaves Balkenmodelle
    ''' unchanged but still runs all the refreshes below.
    ''' </summary>
    Private Sub ComboBoxLB11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLB11.SelectedIndexChanged
        If ComboBoxLB11.SelectedIndex = 0 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = 0
        ElseIf ComboBoxLB11.SelectedIndex = 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = 1
        End If
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell1(Me)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell1(Me)

        ' For both section and material, the supplement call that takes no form runs before the
        ' call that writes the supplement into the form.
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(Me)

        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(Me)
    End Sub

    ''' <summary>
    ''' Stores the load type as the string "stat" for index 0 or "cyc" for index 1. Any other index
    ''' leaves the stored value as it was, and nothing is refreshed here.
    ''' </summary>
    Private Sub ComboBoxLB12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLB12.SelectedIndexChanged
        If ComboBoxLB12.SelectedIndex = 0 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.belastungsart = "stat"
        ElseIf ComboBoxLB12.SelectedIndex = 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.belastungsart = "cyc"
        End If
    End Sub

    ''' <summary>
    ''' Same 0/1 mapping as ComboBoxLB11, but only the layered-soil flag is stored and only the
    ''' Cell4 view of the lateral soil data is refreshed.
    ''' </summary>
    Private Sub ComboBoxLB13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLB13.SelectedIndexChanged
        If ComboBoxLB13.SelectedIndex = 0 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.GeschichteteBoden = 0
        ElseIf ComboBoxLB13.SelectedIndex = 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.GeschichteteBoden = 1
        End If
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(Me)
    End Sub

#End Region

#Region " TextBOX LK "

    ''' <summary>
    ''' Same soil chain as AB42 and AB43. LK31, LK32 and LK33 all lead to one shared group update.
    ''' </summary>
    Private Sub TextBoxLK31_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLK31.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(Me)
    End Sub
    Private Sub TextBoxLK33_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLK33.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(Me)
    End Sub
    Private Sub TextBoxLK32_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLK32.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(Me)
    End Sub

#End Region

#Region " radioButtonLK "

    ''' <summary>
    ''' The LK pair writes the same bodenKolkniveau field as the AK pair, so the last pair changed
    ''' decides the stored value.
    ''' </summary>
    Private Sub RadioButtonLK2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonLK2.CheckedChanged
        If RadioButtonLK2.Checked Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = False
        End If
    End Sub

    Private Sub RadioButtonLK1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonLK1.CheckedChanged
        If RadioButtonLK1.Checked Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = False
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = True
        End If
    End Sub

#End Region

#Region " TextBoxLT "

    ''' <summary>
    ''' LT11, LT12 and LT13 all run the Lateral2 check and store and the Cell3 refresh. Each call
    ''' reads the form, so all three boxes are handled together.
    ''' </summary>
    Private Sub TextBoxLT11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLT11.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell3(Me)
    End Sub
    Private Sub TextBoxLT12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLT12.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell3(Me)
    End Sub
    Private Sub TextBoxLT13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLT13.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell3(Me)
    End Sub

#End Region

#Region " TextBoxLG "

    ''' <summary>
    ''' The LG boxes feed the Lateral3 group and refresh through Cell4, the same view ComboBoxLB13
    ''' refreshes.
    ''' </summary>
    Private Sub TextBoxLG21_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLG21.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(Me)
    End Sub

    Private Sub TextBoxLG22_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLG22.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(Me)
    End Sub

    Private Sub TextBoxLG23_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLG23.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(Me)
    End Sub

#End Region

#Region " TextBoxLSF "

    ''' <summary>
    ''' All six LSF boxes run the Lateral4 check, store and Cell5 refresh, each with the form as
    ''' argument.
    ''' </summary>
    Private Sub TextBoxLSF41_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLSF41.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(Me)
    End Sub
    Private Sub TextBoxLSF42_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLSF42.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(Me)
    End Sub
    Private Sub TextBoxLSF43_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLSF43.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(Me)
    End Sub
    Private Sub TextBoxLSF44_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLSF44.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(Me)
    End Sub
    Private Sub TextBoxLSF45_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLSF45.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(Me)
    End Sub
    Private Sub TextBoxLSF46_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLSF46.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(Me)
    End Sub

#End Region

#Region " DataGridView5-10 "

    ''' <summary>
    ''' Axial static loads: the grid content is checked and stored through AxialStatischLast, then
    ''' shown again through Cell2.
    ''' </summary>
    Private Sub dataGridView5_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellEndEdit
        PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.ueberpruefenAxialLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.speichernAxialLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.aktualisierenAxialLastCell2(Me)
    End Sub

    ''' <summary>
    ''' With both deformation flags set, a click in grid 5 moves grid 6 to column 1 of the same row.
    ''' For example, a click in row 3 selects cell (1,3) in grid 6. Grid 6 must have at least as
    ''' many rows as grid 5 for the indexer to succeed. Setting CurrentCell in code does not raise
    ''' CellClick, so the two handlers do not call each other back and forth.
    ''' </summary>
    Private Sub dataGridView5_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellClick
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
            DataGridView6.CurrentCell = DataGridView6(1, DataGridView5.CurrentCellAddress.Y)
        End If
    End Sub

    ''' <summary>
    ''' Lateral static loads use the same check, store and refresh chain as grid 5, through
    ''' LateralStatischLast.
    ''' </summary>
    Private Sub dataGridView6_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView6.CellEndEdit
        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.ueberpruefenLateralLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.speichernLateralLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.aktualisierenLateralLastCell2(Me)
    End Sub

    ''' <summary>
    ''' Reverse direction of the grid 5 handler, under the same two flags.
    ''' </summary>
    Private Sub dataGridView6_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView6.CellClick
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
            DataGridView5.CurrentCell = DataGridView5(1, DataGridView6.CurrentCellAddress.Y)
        End If
    End Sub

#End Region

#Region " TextBoxL "

    ''' <summary>
    ''' TextBoxL1 is part of the lateral load input, so leaving it runs the same LateralStatischLast
    ''' chain as an edit in grid 6.
    ''' </summary>
    Private Sub TextBoxL1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxL1.Leave
        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.ueberpruefenLateralLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.speichernLateralLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.aktualisierenLateralLastCell2(Me)
    End Sub

#End Region



#Region " DataGridView7,8 "

    ''' <summary>
    ''' Limit-state axial loads: check, store and refresh through GrenzzustandAxialStatischLast.
    ''' </summary>
    Private Sub DataGridView7_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellEndEdit
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.ueberpruefenGrenzzustandAxialLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.speichernGrenzzustandAxialLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.aktualisierenGrenzzustandAxialLastCell2(Me)
    End Sub

    ''' <summary>
    ''' Grids 7 and 8 are linked only when both GEO2 verification flags are set. Each then selects
    ''' column 1 of the other grid in the clicked row.
    ''' </summary>
    Private Sub DataGridView7_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellClick
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
            DataGridView8.CurrentCell = DataGridView8(1, DataGridView7.CurrentCellAddress.Y)
        End If
    End Sub

    ''' <summary>
    ''' Limit-state lateral loads use the same three-step chain as grid 7, through
    ''' GrenzzustandLateralStatischLast.
    ''' </summary>
    Private Sub DataGridView8_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView8.CellEndEdit
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.ueberpruefenGrenzzustandLateralLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.speichernGrenzzustandLateralLast(Me)
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.aktualisierenGrenzzustandLateralLastCell2(Me)
    End Sub

    Private Sub DataGridView8_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView8.CellClick
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
            DataGridView7.CurrentCell = DataGridView7(1, DataGridView8.CurrentCellAddress.Y)
        End If
    End Sub

#End Region

#Region " DataGridView9,10 "

    ''' <summary>
    ''' Axial deformation cases: check, store and refresh through AxialStatischVerformung.
    ''' </summary>
    Private Sub DataGridView9_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellEndEdit
        PROJEKTNEW.Eingabedaten.FaelleVerformung.AxialStatischVerformung.ueberpruefenAxialVerformung(Me)
        PROJEKTNEW.Eingabedaten.FaelleVerformung.AxialStatischVerformung.speichernAxialVerformung(Me)
        PROJEKTNEW.Eingabedaten.FaelleVerformung.AxialStatischVerformung.aktualisierenAxialVerformungCell2(Me)
    End Sub

    ''' <summary>
    ''' Grids 9 and 10 are linked by the load flags axialeLast and lateraleLastMoment, not by the
    ''' deformation flags that link grids 5 and 6.
    ''' </summary>
    Private Sub DataGridView9_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellClick
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Then
            DataGridView10.CurrentCell = DataGridView10(1, DataGridView9.CurrentCellAddress.Y)
        End If
    End Sub

    ''' <summary>
    ''' Lateral deformation cases: check, store and refresh through LateralStatischVerformung.
    ''' </summary>
    Private Sub DataGridView10_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView10.CellEndEdit
        PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.ueberpruefenLateralVerformung(Me)
        PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.speichernLateralVerformung(Me)
        PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.aktualisierenLateralVerformungCell2(Me)
    End Sub

    Private Sub DataGridView10_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView10.CellClick
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Then
            DataGridView9.CurrentCell = DataGridView9(1, DataGridView10.CurrentCellAddress.Y)
        End If
    End Sub

#End Region

#Region " CheckBoxV "

    ''' <summary>
    ''' Copies the check state straight into Pfahlspitzen, with no check step and no refresh.
    ''' </summary>
    Private Sub CheckBoxV1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxV1.CheckedChanged
        If CheckBoxV1.Checked = True Then
            PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen = True
        Else
            PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the check state straight into Kopfeinspannung, again without a refresh.
    ''' </summary>
    Private Sub CheckBoxV2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxV2.CheckedChanged
        If CheckBoxV2.Checked = True Then
            PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung = True
        Else
            PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung = False
        End If
    End Sub

#End Region

#Region " axialZyklischLastInput "

#Region " DataGridView "

    ''' <summary>
    ''' Only a cell past the first row and the first column is passed to Druckschwelllast. A click
    ''' at (0,3) or (2,0), for example, empties the compression chart and redraws it without curves
    ''' instead.
    ''' </summary>
    Private Sub DataGridViewZLD1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewZLD1.Click
        If DataGridViewZLD1.CurrentCellAddress.Y > 0 And DataGridViewZLD1.CurrentCellAddress.X > 0 Then
            PROJEKTNEW.Eingabedaten.AxialZyklischLast.Druckschwelllast(Me, DataGridViewZLD1.CurrentCell)
        Else
            TemplateZLD1.GraphPane.CurveList.Clear()
            TemplateZLD1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other grids, the chain here gets the grid's DataSource and the edited cell's
    ''' column and row from the event args, not from the form alone.
    ''' </summary>
    Private Sub DataGridViewZLD1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewZLD1.CellEndEdit
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischDruckLast(Me, DataGridViewZLD1.DataSource, e.ColumnIndex, e.RowIndex)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.speichernAxialZyklischDruckLast(Me, DataGridViewZLD1.DataSource, e.ColumnIndex, e.RowIndex)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischDruckLast(Me, DataGridViewZLD1.DataSource, e.ColumnIndex, e.RowIndex)
    End Sub

    ''' <summary>
    ''' A key press that yields character code 22 hands the grid over to
    ''' zyklischLastInINI.DruckPaketKeyPress. Every other key press is left to the grid.
    ''' </summary>
    Private Sub DataGridViewZLD1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridViewZLD1.KeyPress
        If e.KeyChar = Convert.ToChar(22) Then
            zyklischLastInINI.DruckPaketKeyPress(Me)
        End If
    End Sub

#End Region

#Region " HscrollBar "

    ''' <summary>
    ''' Both scroll bar handlers pass the current values of both bars, so the histogram is always
    ''' redrawn from the full pair, whichever bar moved.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.GrafikDruck3dHistogramm(Me, HScrollBar1.Value, VScrollBar1.Value)
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.GrafikDruck3dHistogramm(Me, HScrollBar1.Value, VScrollBar1.Value)
    End Sub

#End Region

#Region " Radiobutton "

    ''' <summary>
    ''' This runs whenever the button's state changes, checked or unchecked, and always writes True.
    ''' The tension-page pair ZAZ1 and ZAZ2 writes the same AxialZyklischMethod flag.
    ''' </summary>
    Private Sub RadioButtonZAD1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonZAD1.CheckedChanged
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = True
    End Sub

    ''' <summary>
    ''' Like ZAD1, it writes on every state change, here always False.
    ''' </summary>
    Private Sub RadioButtonZZLA2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonZLA2.CheckedChanged
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = False
    End Sub

#End Region

#Region " Checkbox "

    ''' <summary>
    ''' AsymmetrischeWechsellast is shared with CheckBoxZAZ1 on the tension side, so the box changed
    ''' last sets the stored value.
    ''' </summary>
    Private Sub CheckBoxZLA1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxZLA1.CheckedChanged
        If CheckBoxZLA1.Checked = True Then
            PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast = True
        Else
            PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast = False
        End If
    End Sub

#End Region

#Region " TextBox "

    ''' <summary>
    ''' The total field of the compression grid goes through the ...Total chain, which gets the
    ''' grid's DataSource but no cell position.
    ''' </summary>
    Private Sub TextBoxZLD1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxZLD1.Leave
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischDruckLastTotal(Me, DataGridViewZLD1.DataSource)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.speichernAxialZyklischDruckLastTotal(Me, DataGridViewZLD1.DataSource)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischDruckLastTotal(Me, DataGridViewZLD1.DataSource)
    End Sub

#End Region

#End Region

#Region " axialZyklischLastInput "

#Region " DataGridView "

    ''' <summary>
    ''' Tension counterpart of DataGridViewZLD1_Click. Cells in the first row or column clear the
    ''' tension chart TemplateZLZ1 instead of drawing.
    ''' </summary>
    Private Sub DataGridViewZLZ1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewZLZ1.Click
        If DataGridViewZLZ1.CurrentCellAddress.Y > 0 And DataGridViewZLZ1.CurrentCellAddress.X > 0 Then
            PROJEKTNEW.Eingabedaten.AxialZyklischLast.Zugschwelllast(Me, DataGridViewZLZ1.CurrentCell)
        Else
            TemplateZLZ1.GraphPane.CurveList.Clear()
            TemplateZLZ1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Tension counterpart of the ZLD1 end-edit chain, with the same DataSource and event-arg cell
    ''' position.
    ''' </summary>
    Private Sub DataGridViewZLZ1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewZLZ1.CellEndEdit
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischZugLast(Me, DataGridViewZLZ1.DataSource, e.ColumnIndex, e.RowIndex)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.speichernAxialZyklischZugLast(Me, DataGridViewZLZ1.DataSource, e.ColumnIndex, e.RowIndex)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischZugLast(Me, DataGridViewZLZ1.DataSource, e.ColumnIndex, e.RowIndex)
    End Sub

    ''' <summary>
    ''' The same character code 22 check as the compression grid, handed here to ZugPaketKeyPress.
    ''' </summary>
    Private Sub DataGridViewZLZ1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridViewZLZ1.KeyPress
        If e.KeyChar = Convert.ToChar(22) Then
            zyklischLastInINI.ZugPaketKeyPress(Me)
        End If
    End Sub

#End Region

#Region " HscrollBar "

    ''' <summary>
    ''' As with the compression histogram, both tension bar values are passed on every scroll of
    ''' either bar.
    ''' </summary>
    Private Sub VScrollBar2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar2.Scroll
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.GrafikZug3dHistogramm(Me, HScrollBar2.Value, VScrollBar2.Value)
    End Sub

    Private Sub HScrollBar2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.GrafikZug3dHistogramm(Me, HScrollBar2.Value, VScrollBar2.Value)
    End Sub

#End Region

#Region " Radiobutton "

    ''' <summary>
    ''' Writes the same AxialZyklischMethod flag as ZAD1, on every change of this button.
    ''' </summary>
    Private Sub RadioButtonZAZ1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonZAZ1.CheckedChanged
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = True
    End Sub

    Private Sub RadioButtonZAZ2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonZAZ2.CheckedChanged
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = False
    End Sub

#End Region

#Region " Checkbox "

    ''' <summary>
    ''' Shares AsymmetrischeWechsellast with CheckBoxZLA1.
    ''' </summary>
    Private Sub CheckBoxZAZ1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxZAZ1.CheckedChanged
        If CheckBoxZAZ1.Checked = True Then
            PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast = True
        Else
            PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast = False
        End If
    End Sub

#End Region

#Region " TextBox "

    ''' <summary>
    ''' The tension total goes through the ...ZugLastTotal chain, with the ZLZ1 grid's DataSource.
    ''' </summary>
    Private Sub TextBoxZLZ1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxZLZ1.Leave
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischZugLastTotal(Me, DataGridViewZLZ1.DataSource)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.speichernAxialZyklischZugLastTotal(Me, DataGridViewZLZ1.DataSource)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischZugLastTotal(Me, DataGridViewZLZ1.DataSource)
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' The menu items and the LabelEn and LabelDe labels call the same two Sprache routines, so
    ''' either control switches the whole form.
    ''' </summary>
    Private Sub EnglischMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglischMenuItem.Click
        Sprache.EnglischSprache(Me)
    End Sub

    Private Sub DeutschMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschMenuItem.Click
        Sprache.DeutschSprache(Me)
    End Sub

    Private Sub LabelEn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelEn.Click
        Sprache.EnglischSprache(Me)
    End Sub

    Private Sub LabelDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDe.Click
        Sprache.DeutschSprache(Me)
    End Sub


    ' Mono raises a page's Enter on every focus move inside it, which reloaded the page from
    ' PROJEKTNEW before an edited cell was stored. An input page is therefore loaded only when it
    ' is entered from outside; its Leave ends the visit.
    Private betreteneSeiten As HashSet(Of Object)
    ''' <summary>
    ''' HashSet.Add returns False when the page is already in the set. For example, entering page 3
    ''' adds it and returns True, so the page loads. A focus move inside page 3 raises Enter again,
    ''' Add returns False, and nothing reloads. After Leave removes it, the next entry loads again.
    ''' The set is created on first use.
    ''' </summary>
    Private Function erstesBetreten(ByVal seite As Object) As Boolean
        If betreteneSeiten Is Nothing Then betreteneSeiten = New HashSet(Of Object)
        Return betreteneSeiten.Add(seite)
    End Function
    ''' <summary>
    ''' One handler covers every input page, including the 7_x subpages, so each Leave frees its
    ''' page for the next load. Removing a page that is not in the set does nothing.
    ''' </summary>
    Private Sub TabPageINPUT_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT1.Leave, TabPageINPUT2.Leave, TabPageINPUT3.Leave, TabPageINPUT4.Leave, TabPageINPUT5.Leave, TabPageINPUT6.Leave, TabPageINPUT7.Leave, TabPageINPUT7_1.Leave, TabPageINPUT7_2.Leave, TabPageINPUT7_3.Leave, TabPageINPUT7_4.Leave
        If betreteneSeiten IsNot Nothing Then betreteneSeiten.Remove(sender)
    End Sub

    ''' <summary>
    ''' AndAlso skips erstesBetreten when PROJEKTNEW is Nothing, so the page is not marked and will
    ''' still load on a later entry once a project exists.
    ''' </summary>
    Private Sub TabPageINPUT1_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageINPUT1.Enter
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            Input.MaskeInputLadenTabPageINPUT1(Me)
        End If
    End Sub

    ''' <summary>
    ''' This also handles TabPageINPUT1.Leave, alongside the shared set handler. It empties grids 1
    ''' and 2 when a project exists, so they start with no rows before the next load.
    ''' </summary>
    Private Sub TabPageINPUT1_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT1.Leave
        If Not PROJEKTNEW Is Nothing Then
            DataGridView1.Rows.Clear()
            DataGridView2.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Same first-entry guard as page 1, loading through MaskeInputLadenTabPageINPUT2.
    ''' </summary>
    Private Sub TabPageINPUT2_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageINPUT2.Enter
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            Input.MaskeInputLadenTabPageINPUT2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Leaving page 2 empties DataGridView3 when a project exists.
    ''' </summary>
    Private Sub TabPageINPUT2_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT2.Leave
        If Not PROJEKTNEW Is Nothing Then
            DataGridView3.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Page 3 holds the soil grid DataGridView4 whose edits are handled above. It loads only on
    ''' entry from outside, so focus moves inside the page do not reload it from PROJEKTNEW.
    ''' </summary>
    Private Sub TabPageINPUT3_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageINPUT3.Enter
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            Input.MaskeInputLadenTabPageINPUT3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Leaving page 3 empties DataGridView4 when a project exists.
    ''' </summary>
    Private Sub TabPageINPUT3_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT3.Leave
        If Not PROJEKTNEW Is Nothing Then
            DataGridView4.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Page 4 holds the load grids 5 and 6 and loads under the same first-entry rule.
    ''' </summary>
    Private Sub TabPageINPUT4_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPageINPUT4.Enter
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            Input.MaskeInputLadenTabPageINPUT4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Both linked load grids are emptied together, so a new load fills both of them from
    ''' PROJEKTNEW.
    ''' </summary>
    Private Sub TabPageINPUT4_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT4.Leave
        If Not PROJEKTNEW Is Nothing Then
            DataGridView5.Rows.Clear()
            DataGridView6.Rows.Clear()
        End If
    End Sub


End Class
