''' <summary>
''' Sets up the result grid DataGridViewErgebnisLVG1 as an empty table with seven unsortable text
''' columns. The public routine wipes the grid's columns and rows, then calls the private helper
''' once per column, so the order of the calls fixes the column order from left to right. Each
''' helper call builds and styles one column and reapplies the grid's header settings before adding
''' it.
''' </summary>
Module LateralGrenzzustandOutINI

    Public Sub LateraleGrenzzustandErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        Eingabeform.DataGridViewErgebnisLVG1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVG1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisLVG1.RowHeadersVisible = False

        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ1", "No.", 30)
        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ2", "Z" & vbCr & "[m]", 90)
        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ3", "BÞÛâ" & vbCr & "[kN]", 90)
        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ4", "BÎÛâ" & vbCr & "[kN]", 90)
        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ5", "BÞÛâ+BÎÛâ" & vbCr & "[kN]", 90)
        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ6", "EÌñÛâ" & vbCr & "[kN]", 90)
        AddTextboxColumnsLateraleVerformung12(Eingabeform, "ErgebnisGZ7", "ɳ" & vbCr & "[-]", 90)

    End Sub

    ''' <summary>
    ''' Width arrives as a Double and is stored through CInt, so it is rounded to a whole number.
    ''' Only columns other than the index column get a floor of 30: for example, 20 becomes 30 while
    ''' 90 stays 90.
    ''' </summary>
    Private Sub AddTextboxColumnsLateraleVerformung12(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim TextBoxColumn As New DataGridViewTextBoxColumn
        With TextBoxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The header font comes from the first family in My.Application.Fonts, while cell text
            ' is set to Arial.
            .HeaderCell.Style.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' Only the exact key ErgebnisGZ1 takes the index branch, with the standard "d" integer
            ' format. Every other key gets "r" (round-trip), so doubles keep full precision.
            If DataPropertyName = "ErgebnisGZ1" Then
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

        ' A height of 60 with resizing disabled leaves room for the two-line headers built with
        ' vbCr. It is set again on every call, with the same result each time.
        Eingabeform.DataGridViewErgebnisLVG1.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisLVG1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Eingabeform.DataGridViewErgebnisLVG1.Columns.Add(TextBoxColumn)

    End Sub

End Module
