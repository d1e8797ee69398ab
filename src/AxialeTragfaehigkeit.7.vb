' Copies the axial soil-capacity settings held by this class into the controls of a ProjektMaske
' form: the per-layer method grid, the scalar inputs and options, and the partial safety factors.
' Each scalar goes into its text box through aktualisierenFormat2 or aktualisierenFormat3. A False
' result from those calls is reported through AnalyseBeschreibung as a critical message. The
' message is in German when the project's Sprache flag is set and in English otherwise. The grid
' is filled one row per bodenAxialeMethode entry by aktualisierenBodenAxialCellZeile, so the
' grid's rows must already exist before that call.
Partial Public Class AxialeTragfaehigkeit

    ''' <summary>
    ''' Runs the initialisation step, then creates all grid rows at once and fills them in order.
    ''' </summary>
    Public Sub aktualisierenBodenAxialCell1(ByVal EingabeForm As ProjektMaske)
        AxialTragfaehigkeitInINI.AxialBodenInitialisierungKomponente1(EingabeForm)

        ' DataGridView Rows.Add with a count throws when the count is below 1, so an empty list
        ' skips the add and the loop below then does nothing. With 3 methods, three rows are
        ' appended and indices 0 to 2 are filled.
        If bodenAxialeMethode.Count - 1 >= 0 Then EingabeForm.DataGridView3.Rows.Add(bodenAxialeMethode.Count)
        For i As Integer = 0 To bodenAxialeMethode.Count - 1
            aktualisierenBodenAxialCellZeile(EingabeForm, i)
        Next
    End Sub

    ''' <summary>
    ''' Refills rows without adding any, so DataGridView3 must already hold at least
    ''' bodenAxialeMethode.Count rows, for example after aktualisierenBodenAxialCell1 has run.
    ''' </summary>
    Public Sub aktualisierenBodenAxialCell2(ByVal EingabeForm As ProjektMaske)
        For i As Integer = 0 To bodenAxialeMethode.Count - 1
            aktualisierenBodenAxialCellZeile(EingabeForm, i)
        Next
    End Sub

    Public Sub aktualisierenBodenAxialCell3(ByVal EingabeForm As ProjektMaske)
        ' Language flag read once per call to pick the message text for every failed load below.
        Dim sp As Boolean
        sp = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If aktualisierenFormat2(tRest, EingabeForm.TextBoxAB13) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der Restwert (Ton) wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The residual value (clay) was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat3(DiamCPT, EingabeForm.TextBoxAB11) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der CPT-Durchmesser wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The diameter CPT was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat3(Rauigkeit, EingabeForm.TextBoxAB12) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Die Pfahl-Rauigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The roughness of pile was not correctly loaded!", MsgBoxStyle.Critical)

        ' The item is selected by value, so axialesTragverhalten has to match one of the combo
        ' box's items.
        EingabeForm.ComboBoxAB11.SelectedItem = axialesTragverhalten

        ' Only 0 and 1 map to a selection; any other ICPBedingung value leaves the combo box's
        ' current index as it was.
        If ICPBedingung = 0 Then EingabeForm.ComboBoxAB12.SelectedIndex = 0 Else If ICPBedingung = 1 Then EingabeForm.ComboBoxAB12.SelectedIndex = 1

        ' Each check box mirrors its Boolean field directly: True checks it and False clears it.
        If TenComGrenzMantel = True Then EingabeForm.CheckBoxABT1.Checked = True Else EingabeForm.CheckBoxABT1.Checked = False
        If InOutGrenzMantel = True Then EingabeForm.CheckBoxABT2.Checked = True Else EingabeForm.CheckBoxABT2.Checked = False

        If innereMantelreibung = True Then EingabeForm.CheckBoxABV1.Checked = True Else EingabeForm.CheckBoxABV1.Checked = False
        If Pfahlgewicht = True Then EingabeForm.CheckBoxAB1.Checked = True Else EingabeForm.CheckBoxAB1.Checked = False
        If Bodengewicht = True Then EingabeForm.CheckBoxAB2.Checked = True Else EingabeForm.CheckBoxAB2.Checked = False
        If bodenCBSpitabmO = True Then EingabeForm.CheckBoxAS1.Checked = True Else EingabeForm.CheckBoxAS1.Checked = False
        If bodenCBSpitabmU = True Then EingabeForm.CheckBoxAS2.Checked = True Else EingabeForm.CheckBoxAS2.Checked = False


        ' The upper and lower end-bearing reductions share one message text, so a failure report
        ' does not say which of the two values failed.
        If aktualisierenFormat2(bodenTBSpitabmO, EingabeForm.TextBoxAB21) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Die Spitzendruckabminderung wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The reduction of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat2(bodenTBSpitabmU, EingabeForm.TextBoxAB22) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Die Spitzendruckabminderung wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The reduction of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Loads the five partial safety factors, which all report failure with the same message, and
    ''' then sets the soil-weight action option.
    ''' </summary>
    Public Sub aktualisierenBodenAxialCell4(ByVal EingabeForm As ProjektMaske)
        Dim sp As Boolean
        sp = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If aktualisierenFormat2(axialGEO2Druckpfahlwiderstand, EingabeForm.TextBoxAT11) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat2(axialGEO2StaendEinwirkung, EingabeForm.TextBoxAT13) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat2(axialGEO2Zugpfahlwiderstand, EingabeForm.TextBoxAT12) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat2(axialGEO2GuenstaendEinwirkung, EingabeForm.TextBoxAT14) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly loaded!", MsgBoxStyle.Critical)
        If aktualisierenFormat2(axialGEO2unguenVeraendEinwirkung, EingabeForm.TextBoxAT15) = False Then If sp Then AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical) Else AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly loaded!", MsgBoxStyle.Critical)

        ' The soil-weight action box is usable only when soil weight is switched on.
        If Bodengewicht = True Then EingabeForm.CheckBoxAT01.Enabled = True Else EingabeForm.CheckBoxAT01.Enabled = False
        ' Its checked state comes from BodengewichtEinwirkung even when the box is disabled.
        If BodengewichtEinwirkung = True Then EingabeForm.CheckBoxAT01.Checked = True Else EingabeForm.CheckBoxAT01.Checked = False

    End Sub
End Class
