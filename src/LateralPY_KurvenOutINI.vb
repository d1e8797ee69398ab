''' <summary>
''' Resets the grid DataGridViewErgebnisLVK1 and gives it four unsortable text columns, in call
''' order: an index column and then three value columns. The helper is public, so other code can
''' append more columns to this grid. Each call resets the 60-pixel, non-resizable header height
''' before adding its column.
''' </summary>
Module LateralPY_KurvenOutINI

    Public Sub PYKurvenErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        Eingabeform.DataGridViewErgebnisLVK1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVK1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVK1.RowHeadersVisible = False

        AddTextboxColumnsPYKurvenErgebnis7(Eingabeform, "PYKurven1", "No.", 30)
        AddTextboxColumnsPYKurvenErgebnis7(Eingabeform, "PYKurven2", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsPYKurvenErgebnis7(Eingabeform, "PYKurven3", "Y" & vbCr & "[m]", 100)
        AddTextboxColumnsPYKurvenErgebnis7(Eingabeform, "PYKurven4", "P" & vbCr & "[kN/m] ", 100)

    End Sub

    ''' <summary>
    ''' Unlike its sibling helpers, this one uses Arial for both header and cells. The width floor
    ''' of 30 applies only outside the index column, and CInt rounds the Double width.
    ''' </summary>
    Public Sub AddTextboxColumnsPYKurvenErgebnis7(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim TextBoxColumn As New DataGridViewTextBoxColumn
        With TextBoxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' Only the key PYKurven1 gets the "d" integer format. Z, Y and P use "r", so their
            ' doubles keep full round-trip precision.
            If DataPropertyName = "PYKurven1" Then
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

        Eingabeform.DataGridViewErgebnisLVK1.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLVK1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVK1.Columns.Add(TextBoxColumn)
    End Sub

End Module
