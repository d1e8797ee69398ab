''' <summary>
''' Rebuilds the column layout of seven result grids on the ProjektMaske form, leaving each grid
''' with no rows and a fresh set of fixed-width, unsortable text columns. The public routine works
''' through the grids in the order S1 to S7. For each grid it empties it, hides its row headers,
''' then calls that grid's own private helper once per column, passing a key, the header text and a
''' width. Every helper builds one DataGridViewTextBoxColumn the same way, treats one specific key
''' as the narrow numbering column, and appends the column to the single grid named in its body. No
''' state is kept between calls; repeated calls only stay clean because each grid is emptied before
''' its columns are added again.
''' </summary>
Module LateralSteifigkeitsmatrixSingleOutINI
    ' Die prozedur macht das Ergebnisforme jedesmal wenn LVSM berechnet ist .
    Public Sub LateralSteifigkeitsmatrixErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        ' S1
        Eingabeform.DataGridViewErgebnisLVSMS1.Columns.Clear()
        ' Columns.Add in the helpers appends, so if the columns and rows were not emptied first,
        ' every call would stack a second set of columns after the old ones. Emptying both here
        ' also means each run starts with nothing left from an earlier calculation.
        Eingabeform.DataGridViewErgebnisLVSMS1.Rows.Clear()
        ' With row headers hidden, the width split below covers the whole grid. If they were
        ' shown, their width would come on top of the columns sized here.
        Eingabeform.DataGridViewErgebnisLVSMS1.RowHeadersVisible = False
        ' The numbering column is a fixed 30 pixels. Its key ErgebnisK221 is exactly the string
        ' AddTextboxColumnsLateraleVerformungLVSM1 tests for integer formatting, so renaming one
        ' without the other changes how this column is formatted.
        AddTextboxColumnsLateraleVerformungLVSM1(Eingabeform, "ErgebnisK221", "No.", 30)
        ' Each data column gets an equal share of what is left after the 30-pixel numbering
        ' column. For a grid 530 pixels wide, (530 - 30) / 5 = 100, and 30 + 5 × 100 fills the
        ' grid exactly. The divisor must equal the number of data columns this grid receives, here
        ' five.
        AddTextboxColumnsLateraleVerformungLVSM1(Eingabeform, "ErgebnisK222", "H" & Chr(239) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS1.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM1(Eingabeform, "ErgebnisK223", "H" & Chr(242) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS1.Width - 30) / 5)
        ' Headers join a letter with characters built by Chr and a unit after vbCr. They are drawn
        ' in the header font taken from My.Application.Fonts rather than in Arial, so the glyph
        ' shown for each code depends on that font.
        AddTextboxColumnsLateraleVerformungLVSM1(Eingabeform, "ErgebnisK224", "U" & Chr(234) & Chr(238) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS1.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM1(Eingabeform, "ErgebnisK225", "U" & Chr(234) & Chr(242) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS1.Width - 30) / 5)
        ' The last column's unit, kN/m, is the force unit of the H columns over the length unit of
        ' the U columns in this grid.
        AddTextboxColumnsLateraleVerformungLVSM1(Eingabeform, "ErgebnisK226", "K" & Chr(238) & Chr(238) & vbCr & "[kN/m]", (Eingabeform.DataGridViewErgebnisLVSMS1.Width - 30) / 5)

        'S2
        Eingabeform.DataGridViewErgebnisLVSMS2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS2.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS2.RowHeadersVisible = False
        ' Same clear-and-rebuild as S1, but for DataGridViewErgebnisLVSMS2, whose helper
        ' recognises ErgebnisK231 as the numbering key.
        AddTextboxColumnsLateraleVerformungLVSM2(Eingabeform, "ErgebnisK231", "No.", 30)
        AddTextboxColumnsLateraleVerformungLVSM2(Eingabeform, "ErgebnisK232", "H" & Chr(240) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS2.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM2(Eingabeform, "ErgebnisK233", "H" & Chr(242) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS2.Width - 30) / 5)
        ' Θ is typed as a literal character, while the suffixes still come from Chr codes. This
        ' grid uses radians where S1 uses metres.
        AddTextboxColumnsLateraleVerformungLVSM2(Eingabeform, "ErgebnisK234", "Θ" & Chr(238) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS2.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM2(Eingabeform, "ErgebnisK235", "Θ" & Chr(242) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS2.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM2(Eingabeform, "ErgebnisK236", "K" & Chr(238) & Chr(239) & vbCr & "[kN/Rad]", (Eingabeform.DataGridViewErgebnisLVSMS2.Width - 30) / 5)
        'S3
        Eingabeform.DataGridViewErgebnisLVSMS3.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS3.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS3.RowHeadersVisible = False
        ' The numbering key for this grid is ErgebnisK321; it must match the test in
        ' AddTextboxColumnsLateraleVerformungLVSM3.
        AddTextboxColumnsLateraleVerformungLVSM3(Eingabeform, "ErgebnisK321", "No.", 30)
        AddTextboxColumnsLateraleVerformungLVSM3(Eingabeform, "ErgebnisK322", "M" & Chr(239) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS3.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM3(Eingabeform, "ErgebnisK323", "M" & Chr(242) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS3.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM3(Eingabeform, "ErgebnisK324", "U" & Chr(234) & Chr(238) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS3.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM3(Eingabeform, "ErgebnisK325", "U" & Chr(234) & Chr(242) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS3.Width - 30) / 5)
        ' This grid pairs M columns in kNm with U columns in m, so the last column's unit is
        ' kNm/m.
        AddTextboxColumnsLateraleVerformungLVSM3(Eingabeform, "ErgebnisK326", "K" & Chr(239) & Chr(238) & vbCr & "[kNm/m]", (Eingabeform.DataGridViewErgebnisLVSMS3.Width - 30) / 5)
        'S4
        Eingabeform.DataGridViewErgebnisLVSMS4.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS4.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS4.RowHeadersVisible = False
        ' The numbering key for this grid is ErgebnisK331; it must match the test in
        ' AddTextboxColumnsLateraleVerformungLVSM4.
        AddTextboxColumnsLateraleVerformungLVSM4(Eingabeform, "ErgebnisK331", "No.", 30)
        AddTextboxColumnsLateraleVerformungLVSM4(Eingabeform, "ErgebnisK332", "M" & Chr(240) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS4.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM4(Eingabeform, "ErgebnisK333", "M" & Chr(242) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS4.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM4(Eingabeform, "ErgebnisK334", "Θ" & Chr(238) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS4.Width - 30) / 5)
        AddTextboxColumnsLateraleVerformungLVSM4(Eingabeform, "ErgebnisK335", "Θ" & Chr(242) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS4.Width - 30) / 5)
        ' The K header here uses Chr(239) twice, and its unit, kNm/Rad, combines the units of the
        ' M and Θ columns above.
        AddTextboxColumnsLateraleVerformungLVSM4(Eingabeform, "ErgebnisK336", "K" & Chr(239) & Chr(239) & vbCr & "[kNm/Rad]", (Eingabeform.DataGridViewErgebnisLVSMS4.Width - 30) / 5)
        'S5 
        Eingabeform.DataGridViewErgebnisLVSMS5.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS5.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS5.RowHeadersVisible = False
        ' The numbering key for this grid is ErgebnisKLV1. From here on the keys no longer follow
        ' the numeric pattern of S1 to S4.
        AddTextboxColumnsLateraleVerformungLVSM5(Eingabeform, "ErgebnisKLV1", "No.", 30)
        ' This grid has four data columns, so the remaining width is divided by 4 instead of 5. A
        ' grid 430 pixels wide gives (430 - 30) / 4 = 100 per column.
        AddTextboxColumnsLateraleVerformungLVSM5(Eingabeform, "ErgebnisKLV2", "ΔH" & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS5.Width - 30) / 4)
        ' These headers are built mostly from literal Δ and ∑ characters; only the U columns
        ' append a Chr code.
        AddTextboxColumnsLateraleVerformungLVSM5(Eingabeform, "ErgebnisKLV3", "∑ΔH" & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS5.Width - 30) / 4)
        AddTextboxColumnsLateraleVerformungLVSM5(Eingabeform, "ErgebnisKLV4", "ΔU" & Chr(234) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS5.Width - 30) / 4)
        AddTextboxColumnsLateraleVerformungLVSM5(Eingabeform, "ErgebnisKLV5", "∑ΔU" & Chr(234) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS5.Width - 30) / 4)

        'S6
        Eingabeform.DataGridViewErgebnisLVSMS6.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS6.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS6.RowHeadersVisible = False
        ' The numbering key for this grid is ErgebnisKMV1, matched in
        ' AddTextboxColumnsLateraleVerformungLVSM6; the layout mirrors S5 with four data columns.
        AddTextboxColumnsLateraleVerformungLVSM6(Eingabeform, "ErgebnisKMV1", "No.", 30)
        AddTextboxColumnsLateraleVerformungLVSM6(Eingabeform, "ErgebnisKMV2", "ΔM" & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS6.Width - 30) / 4)
        AddTextboxColumnsLateraleVerformungLVSM6(Eingabeform, "ErgebnisKMV3", "∑ΔM" & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS6.Width - 30) / 4)
        AddTextboxColumnsLateraleVerformungLVSM6(Eingabeform, "ErgebnisKMV4", "ΔΘ" & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS6.Width - 30) / 4)
        AddTextboxColumnsLateraleVerformungLVSM6(Eingabeform, "ErgebnisKMV5", "∑ΔΘ" & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS6.Width - 30) / 4)

        'S7
        Eingabeform.DataGridViewErgebnisLVSMS7.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS7.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVSMS7.RowHeadersVisible = False
        ' The numbering key for this grid is ErgebnisK1, matched in
        ' AddTextboxColumnsLateraleVerformungLVSM7.
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK1", "No.", 30)
        ' Sixteen data columns share the remaining width, so shares here often reach the 30-pixel
        ' floor in the helper. For a grid 400 pixels wide, (400 - 30) / 16 = 23.125 is raised to
        ' 30, and the columns then total 30 + 16 × 30 = 510 pixels, more than the grid.
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK2", "H" & Chr(242) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK3", "H" & Chr(238) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        ' H, M, U and Θ each come as a group of three columns. Each group has two values, then a Δ
        ' column whose header joins the two Chr codes used in the pair before it.
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK4", "ΔH" & Chr(242) & Chr(238) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK5", "M" & Chr(242) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK6", "M" & Chr(238) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK7", "ΔM" & Chr(242) & Chr(238) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK8", "U" & Chr(234) & Chr(242) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK9", "U" & Chr(234) & Chr(238) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK10", "ΔU" & Chr(234) & Chr(242) & Chr(238) & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK11", "Θ" & Chr(242) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK12", "Θ" & Chr(238) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK13", "ΔΘ" & Chr(242) & Chr(238) & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        ' The four K columns together cover every ordered pairing of Chr(238) and Chr(239),
        ' repeating the K headers of S1 to S4 in one grid.
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK14", "K" & Chr(238) & Chr(238) & vbCr & "[kN/m]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK15", "K" & Chr(238) & Chr(239) & vbCr & "[kN/Rad]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK16", "K" & Chr(239) & Chr(238) & vbCr & "[kNm/m]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)
        AddTextboxColumnsLateraleVerformungLVSM7(Eingabeform, "ErgebnisK17", "K" & Chr(239) & Chr(239) & vbCr & "[kNm/Rad]", (Eingabeform.DataGridViewErgebnisLVSMS7.Width - 30) / 16)

    End Sub
    ''' <summary>
    ''' Builds one text column for DataGridViewErgebnisLVSMS1 and appends it at the right end, so
    ''' the call order in the public routine sets the column order. Width arrives as a Double and is
    ''' rounded with CInt, which rounds halves to even: 100.5 becomes 100, 100.6 becomes 101.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM1(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            ' DataPropertyName holds the key passed in. It is what the branch below compares
            ' against to detect the numbering column, and it names the data source field if a
            ' source is ever bound.
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Headers and cells use different fonts: headers take the first family in
            ' My.Application.Fonts, cells take Arial, both at 10 point regular. A new Font object
            ' is created for every column.
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            ' Because the column is not sortable, clicking a header does not reorder rows, and the
            ' numbering column stays in the order the rows were added.
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' Only the exact key of this grid's numbering column takes this branch. Every other
            ' key, including a mistyped numbering key, falls through to the data-column branch.
            If DataPropertyName = "ErgebnisK221" Then
                ' Format "d" shows integer cell values as plain decimal digits. The width passed
                ' for this column is used as is, with no floor.
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                ' Format "r" is the round-trip format, so Double cell values are not cut to a
                ' fixed number of decimal places. Long values can be wider than the narrow columns
                ' computed for S7.
                .DefaultCellStyle.Format = "r"
                ' Sets a floor of 30 pixels for data columns. Any computed share at or below 30
                ' becomes 30, including negative values when the grid is narrower than 30 pixels:
                ' a width of 20 gives (20 - 30) / 5 = -2, which is raised to 30. Width is ByVal,
                ' so only the local copy changes.
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        ' The header height and size mode are set again for every column, always to the same
        ' values. DisableResizing stops the user from dragging the header to another height.
        Eingabeform.DataGridViewErgebnisLVSMS1.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' The column is added only after all its properties are set, so it enters the grid fully
        ' configured.
        Eingabeform.DataGridViewErgebnisLVSMS1.Columns.Add(Column)
    End Sub
    ''' <summary>
    ''' Identical to AddTextboxColumnsLateraleVerformungLVSM1 except for the target grid,
    ''' DataGridViewErgebnisLVSMS2, and the numbering key. A column meant for a grid must go through
    ''' that grid's helper, because the target is fixed in the body.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM2(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' ErgebnisK231 must match the first key passed for S2 in the public routine.
            If DataPropertyName = "ErgebnisK231" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        Eingabeform.DataGridViewErgebnisLVSMS2.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVSMS2.Columns.Add(Column)
    End Sub
    ''' <summary>
    ''' Same column builder, tied to DataGridViewErgebnisLVSMS3.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM3(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' ErgebnisK321 must match the first key passed for S3 in the public routine.
            If DataPropertyName = "ErgebnisK321" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        Eingabeform.DataGridViewErgebnisLVSMS3.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVSMS3.Columns.Add(Column)
    End Sub
    ''' <summary>
    ''' Same column builder, tied to DataGridViewErgebnisLVSMS4.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM4(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' ErgebnisK331 must match the first key passed for S4 in the public routine.
            If DataPropertyName = "ErgebnisK331" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        Eingabeform.DataGridViewErgebnisLVSMS4.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVSMS4.Columns.Add(Column)
    End Sub
    ''' <summary>
    ''' Same column builder, tied to DataGridViewErgebnisLVSMS5, which receives four data columns
    ''' rather than five.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM5(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' ErgebnisKLV1 must match the first key passed for S5 in the public routine.
            If DataPropertyName = "ErgebnisKLV1" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                ' With four data columns, the floor applies once the grid is 150 pixels wide or
                ' less: (150 - 30) / 4 = 30.
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        Eingabeform.DataGridViewErgebnisLVSMS5.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS5.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVSMS5.Columns.Add(Column)
    End Sub
    ''' <summary>
    ''' Same column builder, tied to DataGridViewErgebnisLVSMS6.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM6(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' ErgebnisKMV1 must match the first key passed for S6 in the public routine.
            If DataPropertyName = "ErgebnisKMV1" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        Eingabeform.DataGridViewErgebnisLVSMS6.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS6.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVSMS6.Columns.Add(Column)
    End Sub
    ''' <summary>
    ''' Same column builder, tied to DataGridViewErgebnisLVSMS7, the grid with seventeen columns in
    ''' all.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformungLVSM7(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim Column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        With Column
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' ErgebnisK1 must match the first key passed for S7 in the public routine. A key such
            ' as ErgebnisK10 or ErgebnisK17 does not match, because the comparison is on the whole
            ' string.
            If DataPropertyName = "ErgebnisK1" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                ' With sixteen data columns, the floor applies once the grid is 510 pixels wide or
                ' less: (510 - 30) / 16 = 30.
                If Width <= 30 Then
                    Width = 30
                End If
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        Eingabeform.DataGridViewErgebnisLVSMS7.ColumnHeadersHeight = 60      ' a little higher than the default
        Eingabeform.DataGridViewErgebnisLVSMS7.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Each call adds one column to the right end, so S7 ends with the numbering column
        ' followed by sixteen data columns in the order of the calls.
        Eingabeform.DataGridViewErgebnisLVSMS7.Columns.Add(Column)
    End Sub

End Module
