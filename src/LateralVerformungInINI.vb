''' <summary>
''' Builds the lateral soil-parameter input area of the ProjektMaske form.
''' LateralBodenInitialisierungKomponente1 clears DataGridView4 and adds its columns in a fixed
''' order through the text-box and combo-box helpers. LateralBodenInitialisierungKomponente2 fills
''' PanelLB5 with a legend of labels that pairs each column symbol with a German description. The
''' combo-box helpers read PYKurvenOption from the project input data to decide which method names
''' the Method column offers. Column position follows call order, but
''' AddComboBoxColumnsBodenLateral2 inserts its column at index 1 and pushes later columns right.
''' </summary>
Module LateralVerformungInINI

    Sub LateralBodenInitialisierungKomponente1(ByVal EingabeForm As ProjektMaske)

        Dim Optionnummer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

        ' Clearing first lets the grid be rebuilt without duplicate columns. The adds below then
        ' define column indexes 0 (No.) through 16 (J) in the order written.
        EingabeForm.DataGridView4.Columns.Clear()
        EingabeForm.DataGridView4.RowHeadersVisible = False

        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralNS", "No.", 30)
        ' Width 220 is above the 80 minimum in the helper, so it is used as given.
        AddComboBoxColumnsBodenLateral(EingabeForm, "bodenLateralM", "Method", 220)
        ' The 250 subtracted is the 30 of No. plus the 220 of Method, and the rest is split across
        ' the 15 text columns that follow. A 1600-pixel grid gives (1600 - 250) / 15 = 90 each. A
        ' 1000-pixel grid gives 50, which AddTextboxColumnsBodenLateral raises to its 90 minimum.
        ' Each header puts the unit on a second line after vbCr.
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralT", "Z" & Chr(210) & Chr(203) & Chr(204) & vbCr & "[m]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralZ", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & vbCr & "[m]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralGamma", "γ'" & vbCr & "[kN/m³]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralPhi", "φ'" & vbCr & "[°]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralApiK", "k" & Chr(192) & Chr(232) & Chr(199) & vbCr & "[kN/m³]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralEsref", "E" & Chr(209) & Chr(219) & Chr(207) & Chr(225) & Chr(224) & vbCr & "[kN/m²]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralLambEsref", "λç" & Chr(209) & " ; aë" & vbCr & "[-]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralG0ref", "G" & Chr(218) & Chr(219) & Chr(207) & Chr(225) & Chr(224) & vbCr & "[kN/m²]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralLambG0ref", "λ" & Chr(222) & Chr(218) & vbCr & "[-]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralPoisson", "ν" & vbCr & "[-]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralPat", "PÏ" & Chr(225) & Chr(224) & vbCr & "[kN/m²]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralCuOben", "Cu" & Chr(210) & Chr(203) & Chr(204) & vbCr & "[kN/m²]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralCuUnten", "Cu" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & vbCr & "[kN/m²]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralEpsilon50", "ε" & Chr(217) & Chr(218) & vbCr & "[-]", (EingabeForm.DataGridView4.Width - 250) / 15)
        AddTextboxColumnsBodenLateral(EingabeForm, "bodenLateralJ", "J" & vbCr & "[-]", (EingabeForm.DataGridView4.Width - 250) / 15)

    End Sub

    ' Add ComboBox Column

    Public Sub AddComboBoxColumnsBodenLateral(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        ' The option is read at each call, so a column reflects the option current when it is
        ' built. Changing the option later does not alter the items of an existing column.
        Dim Optionnummer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

        Dim col = New DataGridViewComboBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DropDownWidth = 160

            ' Widths below 80 are raised to 80, so a small or negative computed width still yields
            ' a usable column. The 160-pixel drop-down width is set independently of it.
            If Width < 80 Then Width = 80
            .Width = CInt(Width)
            ' At most three entries show at once, so the longer method list scrolls inside the
            ' open drop-down.
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)


            ' Option 0 offers all thirteen methods including user-defined curves, and option 1
            ' offers the same list without that last entry. Any other value leaves the list empty.
            ' A DataGridView combo-box cell whose value is not among the column's items is
            ' reported by the grid as a data error, so the list decides which stored method names
            ' are accepted.
            If Optionnummer = 0 Then
                .Items.Add("LINEAR ELASTIC SYSTEM")
                .Items.Add("SAND (DIN 1054 2010-12)")
                .Items.Add("SAND (REESE ET AL. 1974)")
                .Items.Add("SAND (O'NEILL & MURCHINSON 1983)")
                .Items.Add("SAND (WIEMANN ET AL. 2004)")
                .Items.Add("SAND (SÖRENSEN ET AL. 2010)")
                .Items.Add("SAND (SÖRENSEN 2012)")
                .Items.Add("SAND (KALLEHAVE ET AL. 2012)")
                .Items.Add("SAND (KIRSCH ET AL. 2014)")
                .Items.Add("SAND (THIEKEN ET AL. 2015)")
                .Items.Add("SOFT CLAY (MATLOCK 1970)")
                .Items.Add("STIFF CLAY (REESE & COX 1975)")
                .Items.Add("USER-DEFINED CURVES")

            ElseIf Optionnummer = 1 Then
                .Items.Add("LINEAR ELASTIC SYSTEM")
                .Items.Add("SAND (DIN 1054 2010-12)")
                .Items.Add("SAND (REESE ET AL. 1974)")
                .Items.Add("SAND (O'NEILL & MURCHINSON 1983)")
                .Items.Add("SAND (WIEMANN ET AL. 2004)")
                .Items.Add("SAND (SÖRENSEN ET AL. 2010)")
                .Items.Add("SAND (SÖRENSEN 2012)")
                .Items.Add("SAND (KALLEHAVE ET AL. 2012)")
                .Items.Add("SAND (KIRSCH ET AL. 2014)")
                .Items.Add("SAND (THIEKEN ET AL. 2015)")
                .Items.Add("SOFT CLAY (MATLOCK 1970)")
                .Items.Add("STIFF CLAY (REESE & COX 1975)")

            End If

        End With

        ' Appended at the end, so its index equals the number of columns added before it. In
        ' Komponente1 that is index 1.
        EingabeForm.DataGridView4.Columns.Add(col)

    End Sub

    ' Add ComboBox Column

    Public Sub AddComboBoxColumnsBodenLateral2(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim Optionnummer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

        Dim col = New DataGridViewComboBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DropDownWidth = 160

            If Width < 80 Then Width = 80
            .Width = CInt(Width)
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

            ' Only option 1 fills this list, with the twelve entries that exclude user-defined
            ' curves. For option 0 or any other value the column has no items.
            If Optionnummer = 1 Then
                .Items.Add("LINEAR ELASTIC SYSTEM")
                .Items.Add("SAND (DIN 1054 2010-12)")
                .Items.Add("SAND (REESE ET AL. 1974)")
                .Items.Add("SAND (O'NEILL & MURCHINSON 1983)")
                .Items.Add("SAND (WIEMANN ET AL. 2004)")
                .Items.Add("SAND (SÖRENSEN ET AL. 2010)")
                .Items.Add("SAND (SÖRENSEN 2012)")
                .Items.Add("SAND (KALLEHAVE ET AL. 2012)")
                .Items.Add("SAND (KIRSCH ET AL. 2014)")
                .Items.Add("SAND (THIEKEN ET AL. 2015)")
                .Items.Add("SOFT CLAY (MATLOCK 1970)")
                .Items.Add("STIFF CLAY (REESE & COX 1975)")

            End If

        End With

        ' Index 1 places the column right after the first one however many columns already exist,
        ' shifting the former column 1 and all later ones one place right. Insert requires the
        ' index not to exceed the column count, so at least one column must exist beforehand.
        EingabeForm.DataGridView4.Columns.Insert(1, col)

    End Sub

    ' Add Text Box Columns - allgemeine Daten

    Public Sub AddTextboxColumnsBodenLateral(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col = New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Header text uses the first family in My.Application.Fonts, while cell text below
            ' uses Arial. The Chr-built header strings are therefore drawn in that header font.
            .HeaderCell.Style.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' The layer-number column keeps its given width with no minimum and uses the "d"
            ' format, which shows integer values as plain whole numbers.
            If DataPropertyName = "bodenLateralNS" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else
                ' Every other text column is at least 90 pixels wide.
                If Width < 90 Then Width = 90
                ' "r" is the round-trip format, which displays a Double with all the digits needed
                ' to read back the same value.
                .DefaultCellStyle.Format = "r"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            End If

        End With

        ' Headers hold two lines because of the vbCr in their text, so the height is fixed at 40
        ' and user resizing is turned off. These grid settings are reapplied on every call with
        ' the same result.
        EingabeForm.DataGridView4.ColumnHeadersHeight = 40
        EingabeForm.DataGridView4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView4.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' Every legend label sits at x = 15 on PanelLB5. The bold heading is at y = 10, and the
    ''' entries start at 35 and step by 20, matching each label's 20-pixel height. They therefore
    ''' stack without overlap, ending at 355 to 375 for J.
    ''' </summary>
    Public Sub LateralBodenInitialisierungKomponente2(ByVal EingabeForm As ProjektMaske)

        AddLabelLateralBoden(EingabeForm, "LabelLB", "Laterale Bodenkennwerte:", 10, FontStyle.Bold)
        AddLabelLateralBoden(EingabeForm, "LabelLB0", "No.: Schichtnummer", 35, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB1", "Method: Berechungsmethode", 55, FontStyle.Regular)
        ' Each legend text repeats the symbol of the matching grid header, built from the same Chr
        ' sequence, but without the unit line.
        AddLabelLateralBoden(EingabeForm, "LabelLB2", "Z" & Chr(210) & Chr(203) & Chr(204) & ": Tiefe obere Schichtgrenze", 75, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB3", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Tiefe untere Schichtgrenze", 95, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB4", "γ': Bodenwichte", 115, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB5", "φ': Reibungswinkel des Bodens", 135, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB6", "k" & Chr(192) & Chr(232) & Chr(199) & ": Beiwert der Anfangssteifigkeit", 155, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB7", "E" & Chr(209) & Chr(219) & Chr(207) & Chr(225) & Chr(224) & ": Referenzwert des Steifemoduls", 175, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB8", "λç" & Chr(209) & " ; aë: Exponent des Steifemoduls / Exponent der Methode Wiemann", 195, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB9", "G" & Chr(218) & Chr(219) & Chr(207) & Chr(225) & Chr(224) & ": Referenzwert des dynamischen Schubmoduls", 215, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB10", "λ" & Chr(222) & Chr(218) & ": Exponent des dynamischen Schubmoduls", 235, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB11", "ν: Poissonzahl", 255, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB12", "PÏ" & Chr(225) & Chr(224) & ": Referenzwert der Vergleichsspannung", 275, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB13", "Cu" & Chr(210) & Chr(203) & Chr(204) & ": Undränierte Scherfestigkeit-Oben", 295, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB14", "Cu" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Undränierte Scherfestigkeit-Unten", 315, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB15", "ε" & Chr(217) & Chr(218) & ": Dehnung bei 50% der Bruchspannung", 335, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB16", "J: Empirischer Wert", 355, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' The FontStyle parameter shadows the enum name inside this method, so the New Font call uses
    ''' the caller's style, bold for the heading and regular for the entries.
    ''' </summary>
    Public Sub AddLabelLateralBoden(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String,
                                    ByVal TextName As String, ByVal LocationY As Integer, ByVal FontStyle As FontStyle)

        Dim lbl As New Label
        With lbl
            .Location = New Point(15, LocationY)
            ' The control Name comes from the passed DataPropertyName, so each label gets a
            ' distinct name from LabelLB to LabelLB16.
            .Name = DataPropertyName
            .Text = TextName
            .Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle)
            ' Size is fixed at 500 by 20 rather than auto-sized, so the height matches the
            ' 20-pixel vertical step used by the callers.
            .Size = New Size(500, 20)
        End With

        EingabeForm.PanelLB5.Controls.Add(lbl)

    End Sub

End Module
