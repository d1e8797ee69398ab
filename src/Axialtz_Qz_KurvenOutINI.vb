''' <summary>
''' Sets up the two grids that list t-z and Q-z curve results on the project form. Each entry
''' routine clears its grid, hides row headers and adds four columns through its own helper. The
''' helper makes a centred, unsortable text column, gives the first key integer format and every
''' other key round-trip format with a minimum width, and fixes the header height at 60 pixels. The
''' two helpers differ only in target grid, counter key and minimum width: 30 for the t-z grid and
''' 60 for the Q-z grid.
''' </summary>
Module Axialtz_Qz_KurvenOutINI
    Sub TZKurvenErgebnisKomponente(ByVal Eingabeform As SytaTia.ProjektMaske)

        '##################################################################################################################################################################################################
        'Axialvertikalkraft von Boden auf Pfahl TZKurve
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAVK1.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAVK1.Rows.Clear()

        ' Row headers are hidden so the counter column at key TZKurvenAV1 is the leftmost one.
        Eingabeform.DataGridViewErgebnisAVK1.RowHeadersVisible = False

        ' TZKurvenAV1 is the key the helper treats as the counter, so this 30-pixel column keeps
        ' its width. The other three pass 60, above the 30-pixel minimum, and keep it too.
        AddTextboxColumnsTZKurvenErgebnis(Eingabeform, "TZKurvenAV1", "No.", 30)
        AddTextboxColumnsTZKurvenErgebnis(Eingabeform, "TZKurvenAV2", "Z" & vbCr & "[m]", 60)
        AddTextboxColumnsTZKurvenErgebnis(Eingabeform, "TZKurvenAV3", "Z [m]" & vbCr & "z/D [-]", 60)
        AddTextboxColumnsTZKurvenErgebnis(Eingabeform, "TZKurvenAV4", "t" & vbCr & "[kN/m²]", 60)

    End Sub

    ''' <summary>
    ''' Appends one column to grid AVK1 only. Its minimum width for non-counter columns is 30
    ''' pixels, so a call with 20 would give 30 while 60 stays 60.
    ''' </summary>
    Public Sub AddTextboxColumnsTZKurvenErgebnis(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)

            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' An exact match on the counter key decides between integer format "d" and round-trip
            ' format "r".
            If DataPropertyName = "TZKurvenAV1" Then

                .DefaultCellStyle.Format = "d"

                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"

                If Width <= 30 Then Width = 30
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If
        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAVK1.ColumnHeadersHeight = 60
        ' The 60-pixel header height, fixed against resizing, is set again on every call with the
        ' same values.
        Eingabeform.DataGridViewErgebnisAVK1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAVK1.Columns.Add(ObjectNewPfahl)

    End Sub

    ''' <summary>
    ''' Rebuilds grid AVK2 the same way; it uses its own helper, which alone writes to that grid.
    ''' </summary>
    Sub QZKurvenErgebnisKomponente(ByVal Eingabeform As SytaTia.ProjektMaske)

        '##################################################################################################################################################################################################
        'Axialvertikalkraft von Boden auf Pfahl QZKurven
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAVK2.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAVK2.Rows.Clear()

        Eingabeform.DataGridViewErgebnisAVK2.RowHeadersVisible = False

        ' QZKurvenAV1 is this grid's counter key, so the "N" column gets integer format and keeps
        ' its 30 pixels, which the other branch would raise to 60.
        AddTextboxColumnsQZKurvenErgebnis(Eingabeform, "QZKurvenAV1", "N", 30)
        AddTextboxColumnsQZKurvenErgebnis(Eingabeform, "QZKurvenAV2", "Z" & vbCr & "[m]", 60)
        AddTextboxColumnsQZKurvenErgebnis(Eingabeform, "QZKurvenAV3", "Z/D" & vbCr & "[-]", 60)
        AddTextboxColumnsQZKurvenErgebnis(Eingabeform, "QZKurvenAV4", "Q [kN] ", 60)

    End Sub

    Sub AddTextboxColumnsQZKurvenErgebnis(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "QZKurvenAV1" Then

                .DefaultCellStyle.Format = "d"

                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"

                ' The minimum here is 60, not 30. Every value column in this grid passes exactly
                ' 60, meets the condition and is set to 60 again, so the raise changes nothing for
                ' the shown calls.
                If Width <= 60 Then Width = 60
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If
        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAVK2.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAVK2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAVK2.Columns.Add(ObjectNewPfahl)

    End Sub

End Module
