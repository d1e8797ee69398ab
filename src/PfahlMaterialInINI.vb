''' <summary>
''' Builds the columns of the pile material grid DataGridView2 on the project form, choosing the
''' column set from Balkenmodelle. PfahlMaterialInitialisierungKomponente first empties the grid,
''' then calls AddTextboxColumnsPfahlMaterial once for each column, so the columns appear in call
''' order with the narrow "No." column first. Mode 0 gives No., E and weight columns, and mode 1
''' adds a ν column and a read-only gray G column. Any other value leaves the grid with no columns.
''' The widths of the data columns are derived from the grid width and then raised to at least 100
''' by the helper.
''' </summary>
Module PfahlMaterialInINI
    'Initialisierung der erweiterten Pfahlboden-Tabelle
    Public Sub PfahlMaterialInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)


        'Reset Pfahlsektion
        EingabeForm.DataGridView2.Columns.Clear()
        ' Clearing both columns and rows first lets the method run again without stacking a second
        ' set of columns onto the grid.
        EingabeForm.DataGridView2.Rows.Clear()
        ' With row headers hidden, the 30 wide "No." column plus the data columns span the whole
        ' DataGridView2.Width used in the width sums.
        EingabeForm.DataGridView2.RowHeadersVisible = False

        'Pfahlsektionsanzahl
        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = 0 Then
            ' With Balkenmodelle 0 there are three columns, and the data columns split the
            ' remaining width in half, e.g. a 430 wide grid gives (430 - 30) / 2 = 200 each.
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatNS", "No.", 30, False, Color.White)
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatE", "E" & vbCr & "[kN/m²]", (EingabeForm.DataGridView2.Width - 30) / 2, False, Color.White)
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatW", "γ" & Chr(209) & vbCr & "[kN/m³]", (EingabeForm.DataGridView2.Width - 30) / 2, False, Color.White)

        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = 1 Then
            ' Mode 1 splits the remaining width four ways, e.g. a 430 wide grid gives (430 - 30) /
            ' 4 = 100 per data column.
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatNS", "No.", 30, False, Color.White)
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatE", "E" & vbCr & "[kN/m²]", (EingabeForm.DataGridView2.Width - 30) / 4, False, Color.White)
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatW", "γ" & Chr(209) & vbCr & "[kN/m³]", (EingabeForm.DataGridView2.Width - 30) / 4, False, Color.White)
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatV", "ν" & vbCr & "[-]", (EingabeForm.DataGridView2.Width - 30) / 4, False, Color.White)
            ' Only the G column is passed True and LightGray, so it is the one data column users
            ' cannot edit.
            AddTextboxColumnsPfahlMaterial(EingabeForm, "PfahlMatG", "G" & Chr(208) & vbCr & "[kN/m²]", (EingabeForm.DataGridView2.Width - 30) / 4, True, Color.LightGray)

        End If


    End Sub

    'Initialisierung Textbox
    Public Sub AddTextboxColumnsPfahlMaterial(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double, ByVal SektionReadOnly As Boolean, ByVal Color As System.Drawing.Color)

        Dim oDataColumnText As New DataGridViewTextBoxColumn

        With oDataColumnText
            .DataPropertyName = DataPropertyName       'used to save to db
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Uses the first family in My.Application.Fonts, the same one that ProjektInINI
            ' applies to TextBoxALP6.
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' Same rules as the section table, except that the minimum data width is 100 instead
            ' of 110.
            If DataPropertyName = "PfahlMatNS" Then
                .DefaultCellStyle.Format = "d"
                ' SektionReadOnly and Color are ignored for the "No." column, so it keeps the
                ' grid's default back color and edit state.
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                ' The round-trip format "r" shows the stored double values without losing digits.
                .DefaultCellStyle.Format = "r"
                ' e.g. a 280 wide grid in mode 1 gives (280 - 30) / 4 = 62.5 per column, which is
                ' raised to 100.
                If Width <= 100 Then
                    Width = 100
                End If
                ' CInt rounds halves to even, e.g. a 431 wide grid in mode 0 gives (431 - 30) / 2
                ' = 200.5, which becomes 200.
                .Width = CInt(Width)
                .ReadOnly = SektionReadOnly
                .DefaultCellStyle.BackColor = Color
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If

        End With
        ' The 40 high header fits the two-line headers built with vbCr.
        EingabeForm.DataGridView2.ColumnHeadersHeight = 40
        ' Turning off resizing keeps the header height at 40 instead of letting the grid recompute
        ' it.
        EingabeForm.DataGridView2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Each call appends to the end of the grid, so the order of the calls in the caller sets
        ' the column order.
        EingabeForm.DataGridView2.Columns.Add(oDataColumnText)

    End Sub

End Module
