''' <summary>
''' Builds the axial soil-parameter input area of the ProjektMaske form: a layer grid on
''' DataGridView3 and a legend of labels on PanelAB4. AxialBodenInitialisierungKomponente1 clears
''' the grid and appends its columns in display order through two helpers, one for the method
''' drop-down and one for the numeric text columns. AxialBodenInitialisierungKomponente2 stacks the
''' legend labels through AddLabelAxialBoden. The two setup routines touch different controls and
''' share no state, so neither relies on the other having run first.
''' </summary>
Module AxialTragfaehigkeitInINI

    ''' <summary>
    ''' Rebuilds the grid's column set. The order of the calls below is the left-to-right column
    ''' order, and each DataPropertyName is the name a bound data source must supply for that
    ''' column.
    ''' </summary>
    Public Sub AxialBodenInitialisierungKomponente1(EingabeForm As ProjektMaske)


        ' Clearing first lets this routine run again without doubling the columns, since both
        ' helpers only ever append.
        EingabeForm.DataGridView3.Columns.Clear()
        EingabeForm.DataGridView3.RowHeadersVisible = False

        ' The 30 here bypasses the 87-pixel minimum, because AddTextboxColumnsBodenAxial skips the
        ' clamp for this one name.
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialNS", "No.", 30)
        AddComboBoxColumnsBodenAxial(EingabeForm, "bodenAxialM", "Method", 220)
        ' The 250 reserved here equals the fixed widths of the first two columns (30 + 220), and
        ' 17 is the count of the remaining text columns, so they share the rest evenly. For a grid
        ' 1780 wide, (1780 - 250) / 17 = 90 each; for a grid 1000 wide, 750 / 17 ≈ 44.1, which the
        ' helper raises to 87, so the columns overflow the grid.
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialT", "Z" & Chr(210) & Chr(203) & Chr(204) & vbCr & "[m]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialZ", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & vbCr & "[m]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialGamma", "γ'" & vbCr & "[kN/m³]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialPhi", "φ'" & vbCr & "[°]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialBeta", "ß" & vbCr & "[-]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialGM", "f" & Chr(200) & Chr(221) & Chr(202) & vbCr & "[kN/m²]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialNB", "Nq" & vbCr & "[-]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialGS", "Nq" & Chr(200) & Chr(221) & Chr(202) & vbCr & "[kN/m²]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialqcOben", "Qc" & Chr(210) & Chr(203) & Chr(204) & vbCr & "[kN/m²]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialqcUnten", "Qc" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & vbCr & "[kN/m²]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialdelta", "δ" & Chr(194) & Chr(213) & vbCr & "[°]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialCuOben", "Cu" & Chr(210) & Chr(203) & Chr(204) & vbCr & "[kN/m²]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialCuUnten", "Cu" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & vbCr & "[kN/m²]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialOCR", "YSR/OCR" & vbCr & "[-]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialSt", "ΔI" & Chr(213) & Chr(234) & vbCr & "[-]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialTenCom", "Ten/Com" & vbCr & "[-]", (EingabeForm.DataGridView3.Width - 250) / 17)
        AddTextboxColumnsBodenAxial(EingabeForm, "bodenAxialInOut", "In/Out" & vbCr & "[-]", (EingabeForm.DataGridView3.Width - 250) / 17)

    End Sub
    ''' <summary>
    ''' Creates the method drop-down column with a fixed list of choices and appends it to
    ''' DataGridView3.
    ''' </summary>
    Public Sub AddComboBoxColumnsBodenAxial(EingabeForm As ProjektMaske, DataPropertyName As String, HeaderTextName As String, Width As Double)
        Dim TextBoxColumn As DataGridViewComboBoxColumn
        TextBoxColumn = New DataGridViewComboBoxColumn
        With TextBoxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DropDownWidth = 160

            ' Width is passed ByVal, so raising it to the minimum here does not change the
            ' caller's value. The 220 from the caller is above the floor and stays as given.
            If Width < 87 Then
                Width = 87
            End If
            .Width = CInt(Width)
            ' With 14 entries and only 3 shown at once, the open list scrolls. Its 160-pixel width
            ' is independent of the column width.
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat


            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ' These strings are the values the cell holds. A bound value must match one of them
            ' exactly, or the combo cell will not accept it and the grid raises a DataError.
            .Items.Add("Sand (Qc) (API 2007)")
            .Items.Add("Sand (β) (API 2007)")
            .Items.Add("Sand (β = VERY LOOSE) (API 2000)")
            .Items.Add("Sand (β = LOOSE) (API 2007)")
            .Items.Add("Sand (β = MEDIUM DENSE) (API 2007)")
            .Items.Add("Sand (β = DENSE) (API 2007)")
            .Items.Add("Sand (β = VERY DENSE) (API 2007)")
            .Items.Add("Sand (JARDINE 2005)")
            .Items.Add("Sand (SIMPLIFIED ICP-05) (API 2007)")
            .Items.Add("Sand (OFFSHORE UWA-05) (API 2007)" & vbTab)
            .Items.Add("Sand (FUGRO-05) (API 2007)")
            .Items.Add("Sand (NGI-05) (API 2007)")
            .Items.Add("CLAY (API 2007)")
            .Items.Add("CLAY (JARDINE 2005)")
        End With
        EingabeForm.DataGridView3.Columns.Add(TextBoxColumn)
    End Sub
    ''' <summary>
    ''' Creates one text column, applies the shared header styling and appends it to DataGridView3.
    ''' The layer-number column is formatted as an integer; all others get the minimum width and
    ''' round-trip number formatting.
    ''' </summary>
    Public Sub AddTextboxColumnsBodenAxial(EingabeForm As ProjektMaske, DataPropertyName As String, HeaderTextName As String, Width As Double)
        Dim TextBoxColumn As DataGridViewTextBoxColumn
        TextBoxColumn = New DataGridViewTextBoxColumn

        With TextBoxColumn

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' Only the layer-number column takes this branch. It keeps its caller-given width
            ' without the floor and uses the "d" integer format.
            If DataPropertyName = "bodenAxialNS" Then

                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            Else

                ' The floor applies to every text column except the layer number, so the computed
                ' share never falls below 87 pixels. CInt then rounds any fraction to a whole
                ' pixel.
                If Width < 87 Then Width = 87
                ' The "r" round-trip format shows double values without losing digits.
                .DefaultCellStyle.Format = "r"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            End If

        End With

        ' These header settings are reapplied on every text-column add. The fixed 40-pixel height,
        ' with user resizing disabled, leaves room for headers whose text is split by vbCr before
        ' the unit.
        EingabeForm.DataGridView3.ColumnHeadersHeight = 40
        EingabeForm.DataGridView3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView3.Columns.Add(TextBoxColumn)
    End Sub

    ''' <summary>
    ''' Fills PanelAB4 with the legend describing each grid column plus three further quantities.
    ''' Each call is 20 pixels below the previous one, starting at 10.
    ''' </summary>
    Public Sub AxialBodenInitialisierungKomponente2(EingabeForm As ProjektMaske)

        ' The heading goes in bold; every entry after it is regular weight.
        AddLabelAxialBoden(EingabeForm, "LabelAB", "Axiale Bodenkennwerte:", 10, FontStyle.Bold)
        AddLabelAxialBoden(EingabeForm, "LabelAB0", "No.: Schichtnummer", 35, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB1", "Method: Berechnungsmethode", 55, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB2", "Z" & Chr(210) & Chr(203) & Chr(204) & ": Tiefe obere Schichtgrenze", 75, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB3", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Tiefe untere Schichtgrenze", 95, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB4", "γ': Bodenwichte", 115, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB5", "φ': Reibungswinkel", 135, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB6", "ß: Mantelreibungsbeiwert", 155, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB7", "f" & Chr(200) & Chr(221) & Chr(202) & ": Grenzwert der Mantelreibung", 175, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB8", "Nq: Spitzendruckfaktor", 195, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB9", "Nq" & Chr(200) & Chr(221) & Chr(202) & ": Grenzwert des Spitzendrucks", 215, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB10", "Qc" & Chr(210) & Chr(203) & Chr(204) & ": Sondierungsspitzendruck-Oben", 235, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB11", "Qc" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Sondierungsspitzendruck-Unten", 255, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB12", "δ" & Chr(194) & Chr(213) & ": Kritische Wandreibungswinkel", 275, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB13", "Cu" & Chr(210) & Chr(203) & Chr(204) & ": Undranierte Scherfestigkeit-Oben", 295, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB14", "Cu" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Undranierte Scherfestigkeit-Unten", 315, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB15", "YSR/OCR: Überkonsolidierungsrate", 335, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB16", "ΔI" & Chr(213) & Chr(234) & ": Relativer Porenindex an der Fließgrenze (Ton)", 355, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB17", "Ten/Com: Abminderungsfaktor Mantelreibung Zug/Druck", 375, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB18", "In/Out: Abminderungsfaktor Mantelreibung Innen/Außen", 395, FontStyle.Regular)
        ' These last three entries describe no grid column and use the LabelLB prefix; the
        ' legend's y-spacing continues unchanged through them.
        AddLabelAxialBoden(EingabeForm, "LabelLB22", "Pa: Atmosphärischer Druck", 415, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelLB23", "DiamCPT: CPT-Durchmesser", 435, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelLB24", "ICP-Base: ICP-Bedingung", 455, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Adds one fixed-position label to PanelAB4. The label is not cleared or replaced, so calling
    ''' this again with the same name adds a second control.
    ''' </summary>
    Public Sub AddLabelAxialBoden(EingabeForm As ProjektMaske, DataPropertyName As String, TextName As String, LocationY As Integer, FontStyle As FontStyle)
        Dim LabelName As Label
        LabelName = New Label
        With LabelName
            .Location = New Point(15, LocationY)
            .Name = DataPropertyName
            .Text = TextName
            ' The label font comes from the first family in My.Application.Fonts.Families, the
            ' same source the text-column headers use, while grid cells use Arial.
            .Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle)
            ' A height of 20 matches the 20-pixel step between LocationY values, so stacked labels
            ' touch without overlapping. The 500-pixel width bounds how much of a long text shows.
            .Size = New Size(500, 20)
        End With
        EingabeForm.PanelAB4.Controls.Add(LabelName)

    End Sub


End Module
