''' <summary>
''' Builds the column layout of four result grids on the ProjektMaske form: DataGridViewErgebnisAV1
''' to AV4 get three, three, four and seven text columns. The main routine first clears each grid's
''' columns and rows and hides its row headers. It then calls one column helper per grid. Each
''' helper creates a DataGridViewTextBoxColumn, styles it and appends it to the one grid it is
''' hard-wired to. Column order on screen is the call order, so the first call for each grid yields
''' the numbering column, which the helper recognises by its DataPropertyName. No cell values are
''' written here.
''' </summary>
Module AxialVerformungOutINI


    '***************************************************************************************
    '*       AUSGABE ERGEBNIS: KOMPONENTENINITIATIERUNG/BERECHNUNG und EXCELAUSGABE       
    '***************************************************************************************

    Sub AxialeVerformungErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        'Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, dass sie nicht verändert werden kann.

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisAV1.Columns.Clear()
        ' Columns are cleared before any are added, so calling this routine again rebuilds the
        ' layout instead of appending a second set of columns. Rows are cleared as well, so no
        ' results from an earlier run stay visible in the grid.
        Eingabeform.DataGridViewErgebnisAV1.Rows.Clear()
        ' With row headers hidden, the No. column added next is the only label a row has.
        Eingabeform.DataGridViewErgebnisAV1.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsAxialeVerformung1(Eingabeform, "ErgebnisAV1", "No.", 60)

        '*************** Spalte 2 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung1(Eingabeform, "ErgebnisAV2", "Z" & vbCr & "[m]", 100)

        '*************** Spalte 3 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung1(Eingabeform, "ErgebnisAV3", "uã" & vbCr & "[m]", 100)


        '*********************
        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        'Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, dass sie nicht verändert werden kann.

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisAV2.Columns.Clear()
        ' Same reset for the second grid. The four grid blocks are independent and could be moved
        ' around without affecting one another. The calls inside a block must keep their order,
        ' because that order defines the left-to-right column positions.
        Eingabeform.DataGridViewErgebnisAV2.Rows.Clear()
        Eingabeform.DataGridViewErgebnisAV2.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsAxialeVerformung2(Eingabeform, "ErgebnisAVK1", "No.", 60)

        '*************** Spalte 2 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung2(Eingabeform, "ErgebnisAVK2", "Z" & vbCr & "[m]", 100)

        '*************** Spalte 3 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung2(Eingabeform, "ErgebnisAVK3", "N" & vbCr & "[kN]", 100)

        '*********************
        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        ' Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, 
        'dass sie nicht verändert werden kann.

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisAV3.Columns.Clear()
        ' The third grid gets four columns. Like the second grid, its helper uses Arial for the
        ' header, whereas the first and fourth grids take the header font from
        ' My.Application.Fonts.
        Eingabeform.DataGridViewErgebnisAV3.Rows.Clear()
        Eingabeform.DataGridViewErgebnisAV3.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsAxialeVerformung3(Eingabeform, "ErgebnisAVA1", "No.", 60)

        '*************** Spalte 2 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung3(Eingabeform, "ErgebnisAVA2", "Z" & vbCr & "[m]", 100)

        '*************** Spalte 3 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung3(Eingabeform, "ErgebnisAVA3", "Fu" & vbCr & "[kN]", 100)

        '*************** Spalte 4 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung3(Eingabeform, "ErgebnisAVA4", "Fqb" & vbCr & "[kN]", 100)

        '*********************
        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        'Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, dass sie nicht verändert werden kann.

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisAV4.Columns.Clear()
        ' The fourth grid is the widest, with seven columns. Its numbering column is 30 wide
        ' instead of 60, and its helper also lowers the minimum width of the data columns to 30.
        Eingabeform.DataGridViewErgebnisAV4.Rows.Clear()
        Eingabeform.DataGridViewErgebnisAV4.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB1", "No.", 30)

        '*************** Spalte 2 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB2", "Z" & vbCr & "[m]", 80)

        '*************** Spalte 3 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB3", "f" & Chr(193) & Chr(194) & Chr(211) & vbCr & "[kN/m²]", 100)

        '*************** Spalte 4 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB4", "f" & Chr(212) & Chr(199) & Chr(211) & vbCr & "[kN/m²]", 100)

        '*************** Spalte 5 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB5", "f" & Chr(207) & Chr(225) & Chr(209) & vbCr & "[kN/m²]", 100)

        '*************** Spalte 6 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB6", "f/fu" & vbCr & "[-]", 60)

        '*************** Spalte 7 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsAxialeVerformung4(Eingabeform, "ErgebnisAVB7", "f" & Chr(226) & Chr(225) & Chr(194) & vbCr & "[kN/m²]", 100)

        '*********************

    End Sub


    '***************************************************************************************
    '*          AUSGABE ERGEBNIS: KOMPONENTEHENZUFÜGUNG UND INITIATIERUNG 
    '***************************************************************************************

    Public Sub AddTextboxColumnsAxialeVerformung1(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        'Komponentenhinzufügung der Spalte.

        Dim TextboxColumn As New DataGridViewTextBoxColumn

        ' This helper serves the first grid only. Whatever layout is requested, the finished
        ' column always lands in DataGridViewErgebnisAV1, so using it for another grid would put
        ' the column into the wrong table.
        With TextboxColumn

            'Von hier weg:
            .DataPropertyName = DataPropertyName
            ' Callers join the quantity name and its unit with vbCr. The header height of 60 set
            ' below gives the header cell room for more than one line of text.
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment() = DataGridViewContentAlignment.MiddleCenter
            ' The header font is the first family in My.Application.Fonts, so that collection
            ' needs at least one entry. Index 0 of an empty collection fails before the column is
            ' ever added.
            .HeaderCell.Style.Font() = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, System.Drawing.FontStyle.Regular)

            'Von hier aus kann jetzt die Höhe und Breite jeder Spalte verändert werden.

            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' The numbering column is recognised only by an exact match on its DataPropertyName.
            ' If the caller's key were renamed without changing this string, that column would go
            ' through the Else branch and get format r and the width minimum.
            If DataPropertyName = "ErgebnisAV1" Then

                'Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Iterrationsschritte anzeigt.

                .DefaultCellStyle.Format = "d"
                ' The numbering column takes the caller's width as is, with no lower bound, unlike
                ' the data columns below.
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                ' When the cells hold floating-point values, format r is the round-trip format,
                ' which shows enough digits to reproduce the stored number. Format d on the
                ' numbering column shows integers without decimals.
                .DefaultCellStyle.Format = "r"
                ' Width is clamped to at least 60: a request of 45 becomes 60, while the 100
                ' passed by the caller is kept. Width is a Double parameter, so assigning it to
                ' the Integer column width rounds it to a whole number.
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        ' Header height and the no-resize mode are applied again with every column added. The
        ' values never change, so repeating them is harmless, and the user cannot drag the header
        ' row to another height.
        Eingabeform.DataGridViewErgebnisAV1.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAV1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Adding the column last appends it at the right end, which is why the call order in the
        ' main routine fixes the column positions.
        Eingabeform.DataGridViewErgebnisAV1.Columns.Add(TextboxColumn)

    End Sub

    ''' <summary>
    ''' Same construction as the first helper, but bound to DataGridViewErgebnisAV2. It uses Arial
    ''' for the header font instead of the My.Application.Fonts family.
    ''' </summary>
    Public Sub AddTextboxColumnsAxialeVerformung2(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        'Komponentenhinzufügung der Spalte.

        Dim TextboxColumn As New DataGridViewTextBoxColumn

        With TextboxColumn

            'Von hier weg:
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment() = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            'Von hier aus kann jetzt die Höhe und Breite jeder Spalte verändert werden.

            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' The numbering column of the second grid is keyed by ErgebnisAVK1, so the key must
            ' match the first call in the main routine.
            If DataPropertyName = "ErgebnisAVK1" Then

                'Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Iterrationsschritte anzeigt.

                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        Eingabeform.DataGridViewErgebnisAV2.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAV2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisAV2.Columns.Add(TextboxColumn)

    End Sub

    ''' <summary>
    ''' Copy of the second helper that targets DataGridViewErgebnisAV3. Its key for the numbering
    ''' column is ErgebnisAVA1.
    ''' </summary>
    Public Sub AddTextboxColumnsAxialeVerformung3(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        'Komponentenhinzufügung der Spalte.

        Dim TextboxColumn As New DataGridViewTextBoxColumn

        With TextboxColumn

            'Von hier weg:
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment() = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            'Von hier aus kann jetzt die Höhe und Breite jeder Spalte verändert werden.

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisAVA1" Then

                'Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Iterrationsschritte anzeigt.

                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        Eingabeform.DataGridViewErgebnisAV3.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAV3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisAV3.Columns.Add(TextboxColumn)

    End Sub

    ''' <summary>
    ''' Helper for the fourth grid. It takes its header font from the same source as the first
    ''' helper, and it applies a lower width minimum of 30.
    ''' </summary>
    Public Sub AddTextboxColumnsAxialeVerformung4(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        'Komponentenhinzufügung der Spalte.

        Dim TextboxColumn As New DataGridViewTextBoxColumn

        With TextboxColumn

            'Von hier weg:
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment() = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font() = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, System.Drawing.FontStyle.Regular)

            'Von hier aus kann jetzt die Höhe und Breite jeder Spalte verändert werden.

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisAVB1" Then

                'Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Iterrationsschritte anzeigt.

                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"
                ' The minimum here is 30, matching this grid's 30-wide numbering column. All
                ' widths the caller passes (60 to 100) lie above it, so the clamp only acts on
                ' smaller requests.
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        ' As with the other grids, the header height is 60 regardless of how many columns the grid
        ' has.
        Eingabeform.DataGridViewErgebnisAV4.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAV4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisAV4.Columns.Add(TextboxColumn)

    End Sub

End Module
