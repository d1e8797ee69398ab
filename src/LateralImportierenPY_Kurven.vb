''' <summary>
''' Adds one pair of Y and P columns for a single curve to DataGridView4, with that curve's Z value
''' in both headers. The initialisation routine clears only rows, not columns, so calling it for
''' several indices appends one pair after another. The public helper builds each column and fixes a
''' 40-pixel header.
''' </summary>
Module LateralImportierenPY_Kurven

    'py-Kurven Z-Werte:
    Public Sub PYKurvenInitialisierungKomponente(ByVal EingabeForm As ProjektMaske, ByVal ZKurvenImp As List(Of Double), ByVal i As Integer)

        With EingabeForm
            .DataGridView4.Rows.Clear()
            .DataGridView4.RowHeadersVisible = False
        End With
        ' ZKurvenImp(i) must exist, or the list indexer throws. For example, i = 2 with value 1.5
        ' gives the keys Y-Werte2 and P-Werte2 and the header "Y" over "(T= 1.5)". ToString
        ' follows the current culture.
        AddTextboxColumnsBodenLateralPYKurven2(EingabeForm, "Y-Werte" & i, "Y" & vbCr & "(T= " & ZKurvenImp(i).ToString & ")", 100)
        AddTextboxColumnsBodenLateralPYKurven2(EingabeForm, "P-Werte" & i, "P" & vbCr & "(T= " & ZKurvenImp(i).ToString & ")", 100)

    End Sub
    Public Sub AddTextboxColumnsBodenLateralPYKurven2(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim TextBoxColumn As New DataGridViewTextBoxColumn
        With TextBoxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Format = "r"
            .Width = CInt(Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

        End With

        EingabeForm.DataGridView4.ColumnHeadersHeight = 40
        EingabeForm.DataGridView4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView4.Columns.Add(TextBoxColumn)

    End Sub

End Module
