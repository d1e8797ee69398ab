''' <summary>
''' Builds the column layout of five result grids on the project form that show axial capacity
''' results. The entry routine runs one block per grid: it empties the grid's columns and rows,
''' hides row headers, then adds columns in display order through a helper tied to that grid. The
''' five helpers differ only in the grid they write to and the key of their counter column. Each
''' makes a centred, unsortable text column, and gives that key integer format. Every other column
''' gets round-trip format and a 50-pixel minimum width. Each helper also fixes the header band at
''' 60 pixels.
''' </summary>
Module AxialTragfaehigkeitOutINI
    Sub AxialeTragfaehigkeitErgebnisKomponente(ByVal Eingabeform As SytaTia.ProjektMaske)

        '##################################################################################################################################################################################################
        '1
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAT1.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAT1.Rows.Clear()

        ' Row headers are hidden so the grid starts with the "No." column and shows no selector
        ' strip on the left.
        Eingabeform.DataGridViewErgebnisAT1.RowHeadersVisible = False

        ' Calls run in display order, since each helper appends its column to the end.
        ' "ErgebnisAT1" is the key helper 1 treats as the counter column, so this column gets
        ' integer format and keeps its 50-pixel width unclamped.
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT1", "No.", 50)
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT11", "Z" & vbCr & "[m] ", 100)
        ' Header text is split into lines with vbCr: here symbol, plug state and unit, three lines
        ' in all, inside the 60-pixel header band the helper fixes.
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT12", "Rt,k" & vbCr & "Plugged" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT13", "Rt,k" & vbCr & "Unplugged" & vbCr & "[kN]", 100)
        ' The tension group ends with a column for the plugged or unplugged choice. The
        ' compression group at keys ErgebnisAT15 to ErgebnisAT17 repeats the same three-column
        ' pattern, so both groups share this header text and differ only by key.
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT14", "Plugged or Unplugged" & vbCr & "[-]", 100)

        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT15", "Rc,k" & vbCr & "Plugged" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT16", "Rc,k" & vbCr & "Unplugged" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit1(Eingabeform, "ErgebnisAT17", "Plugged or Unplugged" & vbCr & "[-]", 100)

        '##################################################################################################################################################################################################
        '2
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAT2.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAT2.Rows.Clear()

        ' Grid 2 is rebuilt the same way as grid 1 and must use the helper for grid 2, because
        ' each helper writes only to its own grid on the passed form.
        Eingabeform.DataGridViewErgebnisAT2.RowHeadersVisible = False

        ' ErgebnisAT2 is the key helper 2 checks for integer format; the four sum columns after it
        ' fall into the round-trip branch with width 100.
        AddTextboxColumnsAxialeTragfaehigkeit2(Eingabeform, "ErgebnisAT2", "No.", 50)
        AddTextboxColumnsAxialeTragfaehigkeit2(Eingabeform, "ErgebnisAT21", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit2(Eingabeform, "ErgebnisAT22", "∑F,t" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit2(Eingabeform, "ErgebnisAT23", "∑Fi,t" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit2(Eingabeform, "ErgebnisAT24", "∑F,c" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit2(Eingabeform, "ErgebnisAT25", "∑Fi,c" & vbCr & "[kN]", 100)


        '##################################################################################################################################################################################################
        '3
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAT3.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAT3.Rows.Clear()

        Eingabeform.DataGridViewErgebnisAT3.RowHeadersVisible = False

        ' Grid 3 has four columns: counter, depth, and the plugged and unplugged values.
        ' ErgebnisAT3 is the integer key of helper 3.
        AddTextboxColumnsAxialeTragfaehigkeit3(Eingabeform, "ErgebnisAT3", "No.", 50)
        AddTextboxColumnsAxialeTragfaehigkeit3(Eingabeform, "ErgebnisAT31", "Z" & vbCr & "[m] ", 100)
        AddTextboxColumnsAxialeTragfaehigkeit3(Eingabeform, "ErgebnisAT32", "Qb" & vbCr & "Plugged" & vbCr & "[kN]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit3(Eingabeform, "ErgebnisAT33", "Qb" & vbCr & "Unplugged" & vbCr & "[kN]", 100)

        '##################################################################################################################################################################################################
        '4
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAT4.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAT4.Rows.Clear()

        Eingabeform.DataGridViewErgebnisAT4.RowHeadersVisible = False

        ' Grid 4 has seven columns. The last, a method column, still goes through the round-trip
        ' branch because only ErgebnisAT4 is treated as the counter.
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT4", "No.", 50)
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT41", "Z" & vbCr & "[m]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT42", "f,t" & vbCr & "[kN/m²]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT43", "fi,t" & vbCr & "[kN/m²]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT44", "f,c" & vbCr & "[kN/m²]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT45", "fi,c" & vbCr & "[kN/m²]", 100)
        ' The cell format string only affects values that can be formatted, so any plain string
        ' placed in this column is shown as it is.
        AddTextboxColumnsAxialeTragfaehigkeit4(Eingabeform, "ErgebnisAT46", "Method" & vbCr & "[-]", 100)


        '##################################################################################################################################################################################################
        '5
        '##################################################################################################################################################################################################

        'Löschen der Inhalte im Grid und ggf. spaltentitel
        Eingabeform.DataGridViewErgebnisAT5.Columns.Clear()
        'Löschen von möglichen Zeilen im Grid, das Grid wurde "Rows.Add(" am Ende um eine leere Zeile erweitert.	
        Eingabeform.DataGridViewErgebnisAT5.Rows.Clear()

        Eingabeform.DataGridViewErgebnisAT5.RowHeadersVisible = False

        ' ErgebnisAT5 is helper 5's counter key; all other grid 5 columns get round-trip format.
        AddTextboxColumnsAxialeTragfaehigkeit5(Eingabeform, "ErgebnisAT5", "No.", 50)
        AddTextboxColumnsAxialeTragfaehigkeit5(Eingabeform, "ErgebnisAT51", "Z" & vbCr & "[m] ", 100)
        AddTextboxColumnsAxialeTragfaehigkeit5(Eingabeform, "ErgebnisAT52", "qb" & vbCr & "Plugged" & vbCr & "[kN/m²]", 100)
        AddTextboxColumnsAxialeTragfaehigkeit5(Eingabeform, "ErgebnisAT53", "qb" & vbCr & "Unplugged" & vbCr & "[kN/m²]", 100)
        ' Width 220 is above the 50-pixel minimum and is kept as passed, making this the widest
        ' column of the five grids.
        AddTextboxColumnsAxialeTragfaehigkeit5(Eingabeform, "ErgebnisAT54", "Method" & vbCr & "[-]", 220)

    End Sub

    '##################################################################################################################################################################################################
    '1
    '##################################################################################################################################################################################################


    Public Sub AddTextboxColumnsAxialeTragfaehigkeit1(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        ' Builds one text box column for grid 1 on the given form and appends it. Callers must
        ' invoke it once per column in display order, since nothing here sorts or positions the
        ' column.
        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            ' DataPropertyName binds the column to a data source member of this name when the grid
            ' is bound. It is also the key compared below to choose the counter style.
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' A new Font is created for the header and again for the cells on every call, so each
            ' column carries its own Arial 10 regular font objects.
            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)

            ' Sorting is switched off, so clicking a header cannot reorder the result rows away
            ' from the order in which they were filled.
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' Only the exact key "ErgebnisAT1" takes this branch. The test is plain string
            ' equality, so any other key, including a changed spelling, falls into the round-trip
            ' branch.
            If DataPropertyName = "ErgebnisAT1" Then

                ' Format "d" prints integral values as plain decimal digits with no fraction or
                ' grouping.
                .DefaultCellStyle.Format = "d"

                ' Width is applied unclamped in this branch, so a counter column may be narrower
                ' than 50 pixels. The Double parameter is converted to the column's integer width.
                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                ' Format "r" is the round-trip format, which for Double values prints enough
                ' digits to recover the exact value instead of a rounded display.
                .DefaultCellStyle.Format = "r"

                ' Widths of 50 or less are raised to 50: a call with 30 ends as 50, one with 100
                ' stays 100. Only the local copy changes, since Width is passed ByVal.
                If Width <= 50 Then Width = 50
                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If

        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAT1.ColumnHeadersHeight = 60
        ' Header height is fixed at 60 pixels with resizing disabled on every call. These are
        ' grid-wide settings, so repeating them per column gives the same result as setting them
        ' once.
        Eingabeform.DataGridViewErgebnisAT1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAT1.Columns.Add(ObjectNewPfahl)

    End Sub

    '##################################################################################################################################################################################################
    '2
    '##################################################################################################################################################################################################


    Public Sub AddTextboxColumnsAxialeTragfaehigkeit2(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        ' Same steps as helper 1, but every setting and the new column go to grid 2, and the
        ' counter key is ErgebnisAT2.
        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisAT2" Then

                .DefaultCellStyle.Format = "d"

                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"

                ' Grid 2's calls all pass 100 for value columns, above the minimum, so this clamp
                ' only matters for callers that pass 50 or less.
                If Width <= 50 Then Width = 50
                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If


        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAT2.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAT2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAT2.Columns.Add(ObjectNewPfahl)

    End Sub

    '##################################################################################################################################################################################################
    '3
    '##################################################################################################################################################################################################

    Public Sub AddTextboxColumnsAxialeTragfaehigkeit3(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        ' Helper for grid 3 with counter key ErgebnisAT3. A column meant for grid 3 must go
        ' through this helper, because the target grid is fixed in the code, not a parameter.
        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)


            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisAT3" Then

                .DefaultCellStyle.Format = "d"

                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"

                If Width <= 50 Then Width = 50
                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If
        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAT3.ColumnHeadersHeight = 60
        ' DisableResizing keeps the header band at the 60 pixels set just above, so neither the
        ' user nor automatic sizing changes it.
        Eingabeform.DataGridViewErgebnisAT3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAT3.Columns.Add(ObjectNewPfahl)

    End Sub

    '##################################################################################################################################################################################################
    '4
    '##################################################################################################################################################################################################

    Public Sub AddTextboxColumnsAxialeTragfaehigkeit4(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        ' Helper for grid 4 with counter key ErgebnisAT4; the method column at ErgebnisAT46 also
        ' goes through the round-trip branch here.
        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisAT4" Then

                .DefaultCellStyle.Format = "d"

                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"

                If Width <= 50 Then Width = 50
                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If
        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAT4.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAT4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAT4.Columns.Add(ObjectNewPfahl)

    End Sub

    '##################################################################################################################################################################################################
    '5
    '##################################################################################################################################################################################################


    Public Sub AddTextboxColumnsAxialeTragfaehigkeit5(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        ' Helper for grid 5 with counter key ErgebnisAT5, identical in steps to the other four.
        Dim ObjectNewPfahl As New System.Windows.Forms.DataGridViewTextBoxColumn

        With ObjectNewPfahl

            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName

            'Spaltentitel zentrieren
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


            .HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)

            .SortMode = DataGridViewColumnSortMode.NotSortable

            If DataPropertyName = "ErgebnisAT5" Then

                .DefaultCellStyle.Format = "d"

                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            Else

                .DefaultCellStyle.Format = "r"

                ' For the method column, the 220 passed in skips this raise; for the counter
                ' column the width is never checked, whatever value is passed.
                If Width <= 50 Then Width = 50
                .Width = Width

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If
        End With

        'Zugehöriges Eingabefeld ist Davon "Child instanzen" also Kinder von Eingabefeld

        Eingabeform.DataGridViewErgebnisAT5.ColumnHeadersHeight = 60
        Eingabeform.DataGridViewErgebnisAT5.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        'Neue Spalte in das Eingabefeld
        Eingabeform.DataGridViewErgebnisAT5.Columns.Add(ObjectNewPfahl)

    End Sub
End Module
