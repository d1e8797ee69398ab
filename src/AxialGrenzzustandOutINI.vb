''' <summary>
''' Builds the empty column layout of the result grid DataGridViewErgebnisATG1 for the axial limit
''' state output. AxialeGrenzzustandErgebnisKomponente wipes the grid and then calls
''' AddTextboxColumnsAxialeGrenzzustand once per column. Columns therefore appear on screen in call
''' order. Each call also reapplies the fixed header height to the grid.
''' </summary>
Module AxialGrenzzustandOutINI

    Sub AxialeGrenzzustandErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        'Clear rows and columns
        Eingabeform.DataGridViewErgebnisATG1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATG1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisATG1.RowHeadersVisible = False

        ' Each DataPropertyName string is also the key the helper uses to pick the cell format, so
        ' renaming ErgebnisAZ1, ErgebnisAZ5 or ErgebnisAZ8 changes how that column is formatted.
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ1", "No.", 50)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ2", "Z" & Chr(13) & " [m] ", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ3", "Rt,d" & Chr(13) & "Plugged" & Chr(13) & "[kN]", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ4", "Rt,d" & Chr(13) & "Unplugged" & Chr(13) & "[kN]", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ5", "Plugged or Unplugged" & Chr(13) & "[]", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ6", "Rc,d" & Chr(13) & "Plugged" & Chr(13) & "[kN]", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ7", " Rc,d" & Chr(13) & "Unplugged" & Chr(13) & "[kN]", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ8", "Plugged or Unplugged" & Chr(13) & "[-]", 100)
        AddTextboxColumnsAxialeGrenzzustand(Eingabeform, "ErgebnisAZ9", "Caseload" & Chr(13) & "[kN]", 100)

    End Sub

    ''' <summary>
    ''' Creates one centered, unsortable text column bound through DataPropertyName and appends it
    ''' to the right of the existing columns.
    ''' </summary>
    Sub AddTextboxColumnsAxialeGrenzzustand(ByVal Eingabeform As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)

        Dim TextboxColumn As New System.Windows.Forms.DataGridViewTextBoxColumn()

        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable

            ' ErgebnisAZ1 gets the integer format "d", the two plugged/unplugged columns get "s",
            ' and all others get "r"; a format string only affects cell values that support
            ' formatting.
            If DataPropertyName = "ErgebnisAZ1" Then
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            ElseIf DataPropertyName = "ErgebnisAZ5" Or DataPropertyName = "ErgebnisAZ8" Then
                .DefaultCellStyle.Format = "s"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                ' Only the numeric columns enforce a minimum width, so a requested 30 becomes 50
                ' while 100 passes unchanged; CInt rounds a fractional width to a whole pixel
                ' count.
                If Width <= 50 Then Width = 50
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With

        With Eingabeform.DataGridViewErgebnisATG1
            ' This is set on every call, so the grid keeps a fixed 60-pixel header row that the
            ' user cannot resize, whatever column was added last.
            .ColumnHeadersHeight = 60
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .Columns.Add(TextboxColumn)
        End With

    End Sub

End Module
