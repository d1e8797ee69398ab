''' <summary>
''' Builds the layouts of two small result grids, DataGridViewErgebnisLVLG1 and
''' DataGridViewErgebnisLVLG2, each with a 30-wide numbering column and two data columns.
''' LateralGrenzlastErgebnisKomponente clears each grid and calls one private helper per grid. Each
''' helper creates, styles and appends a text column to its fixed target grid, and both can only be
''' called from within this module. The two data columns split the remaining width in half, based on
''' the grid width at the moment the routine runs.
''' </summary>
Module LateralGrenzLastOutINI

    ''' <summary>
    ''' Each data column is (Width - 30) / 2. A grid 330 wide gives two columns of 150 beside the
    ''' 30-wide numbering column, which fills it exactly.
    ''' </summary>
    Sub LateralGrenzlastErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        'Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, dass sie nicht verändert werden kann.

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisLVLG1.Columns.Clear()
        ' Clearing before adding keeps repeated calls from duplicating columns and leaves no old
        ' rows behind.
        Eingabeform.DataGridViewErgebnisLVLG1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVLG1.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsLateraleVerformung10(Eingabeform, "ErgebnisLGL1", "No.", 30)

        '*************** Spalte 2 ************
        Call AddTextboxColumnsLateraleVerformung10(Eingabeform, "ErgebnisLGL2", "H" & Chr(198) & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLVLG1.Width - 30) / 2)

        '*************** Spalte 3 ************
        Call AddTextboxColumnsLateraleVerformung10(Eingabeform, "ErgebnisLGL3", "uê" & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLVLG1.Width - 30) / 2)

        '*********************
        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        'Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, dass sie nicht verändert werden kann.

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisLVLG2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVLG2.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVLG2.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsLateraleVerformung11(Eingabeform, "ErgebnisLGL4", "No.", 30)

        '*************** Spalte 2 ************
        Call AddTextboxColumnsLateraleVerformung11(Eingabeform, "ErgebnisLGL5", "M" & Chr(198) & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLVLG2.Width - 30) / 2)

        '*************** Spalte 3 ************
        '' ''________________'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'
        ''___''_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_'_

        Call AddTextboxColumnsLateraleVerformung11(Eingabeform, "ErgebnisLGL6", "Θ" & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLVLG2.Width - 30) / 2)

        '*********************

    End Sub

    ''' <summary>
    ''' Helper bound to DataGridViewErgebnisLVLG1. The second helper below is identical apart from
    ''' its target grid and its numbering key.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformung10(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        'Komponentenhinzufügung der Spalte

        Dim TextboxColumn As New DataGridViewTextBoxColumn

        With TextboxColumn

            'Von hier weg:
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment() = DataGridViewContentAlignment.MiddleCenter
            ' The header font is taken from the first family in My.Application.Fonts, so that
            ' collection needs at least one entry.
            .HeaderCell.Style.Font() = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, System.Drawing.FontStyle.Regular)

            'Von hier aus kann jetzt die Höhe und breite jeder Spalte verändert werden.

            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' An exact match on ErgebnisLGL1 selects the integer-formatted numbering column; every
            ' other key gets the round-trip format r.
            If DataPropertyName = "ErgebnisLGL1" Then

                '**Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Elemente anzeigt.*'

                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"
                ' Data columns are kept at least 30 wide. A grid 80 wide would give (80 - 30) / 2
                ' = 25, which is raised to 30.
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        ' A fixed header height of 60 with resizing disabled gives the headers, with name and unit
        ' joined by vbCr, a constant height.
        Eingabeform.DataGridViewErgebnisLVLG1.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLVLG1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVLG1.Columns.Add(TextboxColumn)

    End Sub

    ''' <summary>
    ''' Same as the first helper, but writes into DataGridViewErgebnisLVLG2 and treats ErgebnisLGL4
    ''' as the numbering column.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformung11(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        'Komponentenhinzufügung der Spalte

        Dim TextboxColumn As New DataGridViewTextBoxColumn

        With TextboxColumn

            'Von hier weg:
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment() = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font() = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, System.Drawing.FontStyle.Regular)

            'Von hier aus kann jetzt die Höhe und breite jeder Spalte verändert werden.

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisLGL4" Then

                '**Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Elemente anzeigt.*'

                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"
                ' Same minimum of 30 as in the first helper, so both grids behave alike when
                ' narrow.
                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        Eingabeform.DataGridViewErgebnisLVLG2.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLVLG2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Columns are appended at the right end, so the call order in
        ' LateralGrenzlastErgebnisKomponente fixes their positions.
        Eingabeform.DataGridViewErgebnisLVLG2.Columns.Add(TextboxColumn)

    End Sub

End Module
