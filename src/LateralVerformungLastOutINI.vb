''' <summary>
''' Builds the column layout of nine result grids on a ProjektMaske form, each showing a running
''' number, a depth Z and one or more result values. The entry routine empties each grid, hides its
''' row headers and then calls that grid's own helper once per column, so the columns appear in call
''' order. Each helper makes a read-only-styled text column, chooses integer or round-trip
''' formatting by testing the property name against the grid's first-column name, and applies a
''' width floor. Helpers 1 to 5 use a floor of 60 and helpers 6 to 9 a floor of 30. Every helper
''' also fixes its grid's header height before appending the column.
''' </summary>
Module LateralVerformungLastOutINI

    Public Sub LateraleVerformungErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        ' Columns and rows are cleared first so that running this routine again on the same form
        ' rebuilds the grid instead of appending a second set of columns after the first.
        Eingabeform.DataGridViewErgebnisLV1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV1.Rows.Clear()
        ' With row headers hidden, the "No." column becomes the leftmost visible column of the
        ' grid.
        Eingabeform.DataGridViewErgebnisLV1.RowHeadersVisible = False
        ' The first call for each grid passes the exact name that the helper compares against.
        ' That makes the column use the integer "d" format and keep its given width. Renaming it
        ' here without changing the helper sends it through the "r" branch and its width floor
        ' instead.
        AddTextboxColumnsLateraleVerformung1(Eingabeform, "ErgebnisLV1", "No.", 60)
        ' Each header puts the symbol, a vbCr and the unit in brackets. The helper fixes the
        ' header height at 60 for every grid, which gives that text its room.
        AddTextboxColumnsLateraleVerformung1(Eingabeform, "ErgebnisLV2", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsLateraleVerformung1(Eingabeform, "ErgebnisLV3", "uê" & vbCr & "[m]", 100)

        Eingabeform.DataGridViewErgebnisLV2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV2.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV2.RowHeadersVisible = False
        ' Grids 2 to 5 follow the same three-column pattern as grid 1: number 60 wide, then Z and
        ' one result at 100. Their helpers are built the same way, so only the tested first-column
        ' name differs between them.
        AddTextboxColumnsLateraleVerformung2(Eingabeform, "ErgebnisLVE1", "No.", 60)
        AddTextboxColumnsLateraleVerformung2(Eingabeform, "ErgebnisLVE2", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsLateraleVerformung2(Eingabeform, "ErgebnisLVE3", "Θ" & vbCr & "[Rad]", 100)

        Eingabeform.DataGridViewErgebnisLV3.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV3.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV3.RowHeadersVisible = False
        AddTextboxColumnsLateraleVerformung3(Eingabeform, "ErgebnisLVQ1", "No.", 60)
        AddTextboxColumnsLateraleVerformung3(Eingabeform, "ErgebnisLVQ2", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsLateraleVerformung3(Eingabeform, "ErgebnisLVQ3", "Q" & vbCr & "[kN]", 100)


        Eingabeform.DataGridViewErgebnisLV4.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV4.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV4.RowHeadersVisible = False
        AddTextboxColumnsLateraleVerformung4(Eingabeform, "ErgebnisLVM1", "No.", 60)
        AddTextboxColumnsLateraleVerformung4(Eingabeform, "ErgebnisLVM2", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsLateraleVerformung4(Eingabeform, "ErgebnisLVM3", "M" & vbCr & "[kNm] ", 100)

        Eingabeform.DataGridViewErgebnisLV5.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV5.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV5.RowHeadersVisible = False
        AddTextboxColumnsLateraleVerformung5(Eingabeform, "ErgebnisLVA1", "No.", 60)
        AddTextboxColumnsLateraleVerformung5(Eingabeform, "ErgebnisLVA2", "Z" & vbCr & "[m] ", 100)
        AddTextboxColumnsLateraleVerformung5(Eingabeform, "ErgebnisLVA3", "Fy" & vbCr & "[kN]", 100)

        Eingabeform.DataGridViewErgebnisLV6.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV6.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV6.RowHeadersVisible = False
        ' For grids 6 to 9 the number column is 30 wide and Z is 80. Their helpers use a floor of
        ' 30 rather than 60, so none of the widths passed below is changed by the clamp.
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB1", "No.", 30)
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB2", "Z" & vbCr & "[m]", 80)
        ' The header symbol is assembled from Chr calls. Chr maps codes above 127 through the
        ' system's ANSI code page, so what these headers show depends on that code page as well as
        ' on the header font.
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB3", "p" & Chr(193) & Chr(194) & Chr(211) & vbCr & "[kN/m]", 100)
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB4", "p" & Chr(212) & Chr(199) & Chr(211) & vbCr & "[kN/m]", 100)
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB5", "p" & Chr(207) & Chr(225) & Chr(209) & vbCr & "[kN/m]", 100)
        ' This ratio column passes 60. That is above helper 6's floor of 30, so it keeps exactly
        ' 60.
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB6", "p/pu" & vbCr & "[-]", 60)
        AddTextboxColumnsLateraleVerformung6(Eingabeform, "ErgebnisLVB7", "p" & Chr(226) & Chr(225) & Chr(194) & vbCr & "[kN/m]", 100)

        Eingabeform.DataGridViewErgebnisLV7.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV7.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV7.RowHeadersVisible = False
        AddTextboxColumnsLateraleVerformung7(Eingabeform, "ErgebnisLVF1", "No.", 30)
        AddTextboxColumnsLateraleVerformung7(Eingabeform, "ErgebnisLVF2", "Z" & vbCr & "[m]", 80)
        ' The safety-factor headers share the "SF" prefix and the same first two Chr codes. Only
        ' the trailing Chr calls distinguish the three columns.
        AddTextboxColumnsLateraleVerformung7(Eingabeform, "ErgebnisLVF3", "SF" & Chr(204) & Chr(234) & Chr(219) & Chr(211) & Chr(221) & Chr(204) & vbCr & "[-]", 100)
        AddTextboxColumnsLateraleVerformung7(Eingabeform, "ErgebnisLVF4", "SF" & Chr(204) & Chr(234) & Chr(219) & Chr(233) & Chr(225) & Chr(201) & Chr(226) & vbCr & "[-]", 100)
        AddTextboxColumnsLateraleVerformung7(Eingabeform, "ErgebnisLVF5", "SF" & Chr(204) & Chr(234) & vbCr & "[-]", 100)

        Eingabeform.DataGridViewErgebnisLV8.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV8.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV8.RowHeadersVisible = False
        AddTextboxColumnsLateraleVerformung8(Eingabeform, "ErgebnisLVEd1", "No.", 30)
        AddTextboxColumnsLateraleVerformung8(Eingabeform, "ErgebnisLVEd2", "Z" & vbCr & "[m]", 80)
        AddTextboxColumnsLateraleVerformung8(Eingabeform, "ErgebnisLVEd3", "E" & Chr(209) & vbCr & "[kN/m²]", 100)

        Eingabeform.DataGridViewErgebnisLV9.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV9.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV9.RowHeadersVisible = False
        AddTextboxColumnsLateraleVerformung9(Eingabeform, "ErgebnisLVG01", "No.", 30)
        AddTextboxColumnsLateraleVerformung9(Eingabeform, "ErgebnisLVG02", "Z" & vbCr & "[m]", 80)
        AddTextboxColumnsLateraleVerformung9(Eingabeform, "ErgebnisLVG03", "G" & Chr(218) & vbCr & "[kN/m²]", 100)


    End Sub

    ''' <summary>
    ''' Configures one DataGridViewTextBoxColumn for grid 1 and appends it. DataPropertyName only
    ''' selects data if the grid is later bound to a source whose column or property names match.
    ''' Here it also decides the formatting branch.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung1(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The header font comes from the first family in My.Application.Fonts, while the cell
            ' text below is always Arial 10.
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            ' Because columns are not sortable, clicking a header does not reorder rows, so rows
            ' stay in the order in which they were supplied.
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' Only the exact name "ErgebnisLV1" selects the number-column branch. Every other
            ' name, including a misspelled first column, gets the value formatting.
            If DataPropertyName = "ErgebnisLV1" Then
                ' The "d" format is the integer decimal format, which suits the running number
                ' column.
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                ' The "r" round-trip format prints a Double with as many digits as are needed to
                ' parse back the same value. For example, 0.1 shows as 0.1 and 1/3 as
                ' 0.3333333333333333.
                .DefaultCellStyle.Format = "r"
                ' This is a width floor for value columns. For example, 100 stays 100 while 40
                ' would be raised to 60. Width is a Double and goes through VB's implicit
                ' conversion to the integer Width property, which rounds half to even, so 60.5
                ' becomes 60.
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If

        End With

        ' The header height is reassigned on every call with the same value, so it does not matter
        ' which column call comes first. DisableResizing keeps the height at 60 instead of letting
        ' the user change it.
        Eingabeform.DataGridViewErgebnisLV1.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' The column is appended at the end, so its position in the grid equals the order of the
        ' calls in LateraleVerformungErgebnisKomponente.
        Eingabeform.DataGridViewErgebnisLV1.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' Builds the same kind of column for grid 2. It uses Arial for the header font and treats
    ''' "ErgebnisLVE1" as the number column.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung2(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The first-column name must match the first call for grid 2 character for character,
            ' or the number column gets "r" formatting and the 60 floor.
            If DataPropertyName = "ErgebnisLVE1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV2.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV2.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' Builds the same kind of column for grid 3, with "ErgebnisLVQ1" as the number column and a 60
    ''' width floor for the others.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung3(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "ErgebnisLVQ1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV3.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV3.Columns.Add(col)

    End Sub


    ''' <summary>
    ''' Builds the same kind of column for grid 4, with "ErgebnisLVM1" as the number column. The
    ''' trailing space in its third header is passed through unchanged.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung4(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "ErgebnisLVM1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV4.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV4.Columns.Add(col)

    End Sub


    ''' <summary>
    ''' Builds the same kind of column for grid 5, with "ErgebnisLVA1" as the number column and
    ''' Arial headers.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung5(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "ErgebnisLVA1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV5.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV5.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV5.Columns.Add(col)

    End Sub


    ''' <summary>
    ''' Builds columns for grid 6, which has seven columns. The header font is taken from
    ''' My.Application.Fonts, and the width floor for non-number columns is 30.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung6(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)

            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "ErgebnisLVB1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                ' A floor of 30 rather than 60 means that narrow columns passed by the caller,
                ' down to 30, are kept as given. The ratio column at 60 is one example.
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV6.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV6.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV6.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' Builds columns for grid 7, with "ErgebnisLVF1" as the number column and a width floor of 30
    ''' for the three safety-factor columns.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung7(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "ErgebnisLVF1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                ' The safety-factor values use round-trip formatting like every other non-number
                ' column, so they show full precision rather than a fixed number of decimals.
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV7.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV7.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV7.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' Builds columns for grid 8, with "ErgebnisLVEd1" as the number column. The "Ed" infix must
    ''' match the caller's spelling exactly.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung8(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "ErgebnisLVEd1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        Eingabeform.DataGridViewErgebnisLV8.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV8.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV8.Columns.Add(col)

    End Sub

    ''' <summary>
    ''' Builds columns for grid 9. Here the number column is "ErgebnisLVG01", spelled with a
    ''' zero-padded suffix unlike the other grids.
    ''' </summary>
    Public Sub AddTextboxColumnsLateraleVerformung9(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim col As New DataGridViewTextBoxColumn
        With col
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' Because of the zero padding, passing "ErgebnisLVG1" would not match, and the number
            ' column would be formatted as a value.
            If DataPropertyName = "ErgebnisLVG01" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        ' This is the last grid configured by the entry routine. Its header height is fixed at 60
        ' like all the others, so the headers line up in size across the nine grids.
        Eingabeform.DataGridViewErgebnisLV9.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV9.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV9.Columns.Add(col)

    End Sub

End Module
