''' <summary>
''' Builds the column layout of DataGridViewErgebnisLV10 on the ProjektMaske form: a 60-wide
''' numbering column, seven data columns and, when ThiekenExist is set, three more.
''' AusgabeTabelleKomponente resets the grid and decides which columns appear.
''' AddTextboxColumnsAusgabeTabelle creates and styles each column, appends it and marks the grid
''' read-only. The flag is read from Input.PROJEKTNEW.Berechnung at call time, so it must be set
''' before this runs. Running the routine again after the flag changes rebuilds the grid with the
''' matching column count.
''' </summary>
Module LateralAusgabeTabelleOutINI

    ''' <summary>
    ''' Each data column gets a tenth of the grid width minus the 60 of the numbering column. For a
    ''' grid 1060 wide that is (1060 - 60) / 10 = 100, so ten data columns exactly fill the grid,
    ''' while with ThiekenExist false only seven tenths are used.
    ''' </summary>
    Sub AusgabeTabelleKomponente(ByVal Eingabeform As ProjektMaske)

        '****************************************************************
        ' ALLOCATION
        '****************************************************************
        'Setzt Spaltennamen und Kopfzeilengröße fest und sorgt dafür, dass sie nicht verändert werden kann.

        Dim ThiekenExist As Boolean = Input.PROJEKTNEW.Berechnung.ThiekenExist

        '*************** Allgemeine Einstellungen der Tabelle ************

        Eingabeform.DataGridViewErgebnisLV10.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLV10.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLV10.RowHeadersVisible = False

        '*************** Spalte 1 ************

        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT0", "No.", 60)

        '*************** Spalte 2 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT1", "Z" & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
        '*************** Spalte 3 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT2", "y" & vbCr & "[m]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
        '*************** Spalte 4 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT3", "Θ" & vbCr & "[Rad]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
        '*************** Spalte 5 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT4", "Q" & vbCr & "[kN]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
        '*************** Spalte 6 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT5", "M" & vbCr & "[kNm]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
        '*************** Spalte 7 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT6", "p" & vbCr & "[kN/m]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
        '*************** Spalte 8 ************
        Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT7", "pu" & vbCr & "[kN/m]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)

        ' The three extra columns exist only when ThiekenExist is true; otherwise the grid ends
        ' after the eighth column.
        If ThiekenExist Then

            '*************** Spalte 9 ************
            Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT8", "SF" & Chr(204) & Chr(234) & Chr(219) & Chr(211) & Chr(221) & Chr(204) & vbCr & "[-]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
            '*************** Spalte 10 ************
            Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT9", "SF" & Chr(204) & Chr(234) & Chr(219) & Chr(233) & Chr(225) & Chr(201) & Chr(226) & vbCr & "[-]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)
            '*************** Spalte 11 ************
            Call AddTextboxColumnsAusgabeTabelle(Eingabeform, "ErgebnisOT10", "SF" & Chr(204) & Chr(234) & vbCr & "[-]", (Eingabeform.DataGridViewErgebnisLV10.Width - 60) / 10)

        End If

    End Sub

    Public Sub AddTextboxColumnsAusgabeTabelle(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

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

            If DataPropertyName = "ErgebnisOT0" Then

                '**Ausnahmeeinstellung für die erste Spalte, da sie die Nummerierung der Elemente anzeigt.*'

                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"
                ' For a grid narrower than 660 the computed share falls below 60. For example,
                ' (560 - 60) / 10 = 50 is raised to 60, and the columns then together exceed the
                ' grid width.
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font() = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

            End If

        End With

        Eingabeform.DataGridViewErgebnisLV10.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLV10.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLV10.Columns.Add(TextboxColumn)

        ' Read-only applies to the whole grid, so no cell can be edited. It is set again after
        ' each column, which is harmless.
        Eingabeform.DataGridViewErgebnisLV10.ReadOnly = True

    End Sub

End Module
