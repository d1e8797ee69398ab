''' <summary>
''' Prepares two result grids, DataGridViewErgebnisLVE1 and DataGridViewErgebnisLVE2. Each is
''' cleared and given an index column, a Z column and one value column. The same form is then passed
''' to WirsameVertikalSpannungOutINI.wirsameVertikalspannungErgebnisKomponente, so its setup runs as
''' part of this step. Each grid has its own private helper; the helpers differ only in the grid
''' they target and in the key that selects integer formatting. A key sent through the other grid's
''' helper lands on that helper's grid and gets "r" formatting.
''' </summary>
Module LateralPfahlkopfverdrehungOutINI

    Public Sub PfahlkopfverdrehungErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        'lv3
        Eingabeform.DataGridViewErgebnisLVE1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVE1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVE1.RowHeadersVisible = False

        ' Call order fixes column order. The keys ErgebnisKV1 to ErgebnisKV3 are the field names
        ' the columns read when the grid is bound to a data source.
        AddTextboxColumnsLateraleVerformung9(Eingabeform, "ErgebnisKV1", "No.", 30)
        AddTextboxColumnsLateraleVerformung9(Eingabeform, "ErgebnisKV2", "Z" & vbCr & "[m]", 80)
        AddTextboxColumnsLateraleVerformung9(Eingabeform, "ErgebnisKV3", "uê" & vbCr & "[m]", 110)

        'lv4
        Eingabeform.DataGridViewErgebnisLVE2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVE2.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVE2.RowHeadersVisible = False

        ' Numbering continues at ErgebnisKV4 instead of restarting, so the keys of the two grids
        ' stay distinct. This grid's helper therefore tests for ErgebnisKV4.
        AddTextboxColumnsLateraleVerformung10(Eingabeform, "ErgebnisKV4", "No.", 30)
        AddTextboxColumnsLateraleVerformung10(Eingabeform, "ErgebnisKV5", "Z" & vbCr & "[m]", 80)
        AddTextboxColumnsLateraleVerformung10(Eingabeform, "ErgebnisKV6", "Θ" & vbCr & "[Rad]", 100)

        ' Called last, after both grids are built, so the setup it performs follows this
        ' routine's.
        WirsameVertikalSpannungOutINI.wirsameVertikalspannungErgebnisKomponente(Eingabeform)

    End Sub

    ''' <summary>
    ''' Adds one column to DataGridViewErgebnisLVE1 and sets its header to 60 pixels, not resizable.
    ''' For example, width 110 stays 110, while a non-index width of 25 is raised to 30 before CInt.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformung9(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim TextBoxColumn As New DataGridViewTextBoxColumn
        With TextBoxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The header uses the first family in My.Application.Fonts; cell text uses Arial.
            .HeaderCell.Style.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisKV1" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then Width = 30
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            End If

        End With

        Eingabeform.DataGridViewErgebnisLVE1.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLVE1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVE1.Columns.Add(TextBoxColumn)

    End Sub

    ''' <summary>
    ''' Same steps as the DataGridViewErgebnisLVE1 helper, but this one targets
    ''' DataGridViewErgebnisLVE2 and treats ErgebnisKV4 as its index column.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformung10(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim TextBoxColumn As New DataGridViewTextBoxColumn
        With TextBoxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisKV4" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                If Width <= 30 Then Width = 30
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            End If

        End With

        Eingabeform.DataGridViewErgebnisLVE2.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLVE2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVE2.Columns.Add(TextBoxColumn)

    End Sub

End Module
