''' <summary>
''' Builds the pile-section input table on a ProjektMaske form.
''' PfahlabschnitteInitialisierungKomponente empties DataGridView1 and then calls
''' AddTextboxColumnsPfahlsektion once per column. Each call creates one text column, styles it and
''' appends it, so the order of the calls is the column order. The No. column is 30 pixels wide, and
''' each of the other columns gets one ninth of the remaining grid width.
''' </summary>
Module PfahlsektionInINI
    'Initialisierung der erweiterten Pfahlsektionen-Tabelle
    Public Sub PfahlabschnitteInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)


        'Reset Pfahlsektion
        EingabeForm.DataGridView1.Columns.Clear()
        ' Columns and rows are both cleared, so running the setup again rebuilds the ten columns
        ' instead of adding them a second time.
        EingabeForm.DataGridView1.Rows.Clear()
        ' Hiding the row headers leaves the narrow No. column as the first thing shown in each
        ' row.
        EingabeForm.DataGridView1.RowHeadersVisible = False

        'Pfahlsektionsanzahl
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlNS", "No.", 30, False, Color.White)
        'PfahlNM
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlNM", "Material" & vbCr & "No.", (EingabeForm.DataGridView1.Width - 30) / 9, False, Color.White)
        'PfahlT
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlT", "Z" & Chr(210) & Chr(203) & Chr(204) & vbCr & "[m]", (EingabeForm.DataGridView1.Width - 30) / 9, True, Color.LightGray)
        'PfahlUT
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlUT", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & vbCr & "[m]", (EingabeForm.DataGridView1.Width - 30) / 9, False, Color.White)
        'PfahlD
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlD", "D" & vbCr & "[m]", (EingabeForm.DataGridView1.Width - 30) / 9, False, Color.White)
        'Pfahlt
        AddTextboxColumnsPfahlsektion(EingabeForm, "Pfahlt", "t" & vbCr & "[m]", (EingabeForm.DataGridView1.Width - 30) / 9, False, Color.White)
        'PfahlSG
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlSG", "W" & vbCr & "[kN]", (EingabeForm.DataGridView1.Width - 30) / 9, True, Color.LightGray)
        'PfahlRF
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlRF", "A" & Chr(192) & Chr(201) & Chr(201) & Chr(212) & Chr(199) & Chr(193) & Chr(207) & vbCr & "[m²]", (EingabeForm.DataGridView1.Width - 30) / 9, True, Color.LightGray)
        '"PfahlKF"
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlKF", "A" & Chr(195) & Chr(221) & Chr(207) & Chr(194) & Chr(199) & Chr(225) & vbCr & "[m²]", (EingabeForm.DataGridView1.Width - 30) / 9, True, Color.LightGray)
        'PfahlI
        AddTextboxColumnsPfahlsektion(EingabeForm, "PfahlI", "I" & vbCr & "[m⁴]", (EingabeForm.DataGridView1.Width - 30) / 9, True, Color.LightGray)

    End Sub


    'Initialisierung Textbox
    Public Sub AddTextboxColumnsPfahlsektion(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double, ByVal SektionReadOnly As Boolean, ByVal Color As System.Drawing.Color)

        Dim oDataColumnText As New DataGridViewTextBoxColumn

        With oDataColumnText
            .DataPropertyName = DataPropertyName       'used to save to db
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The No. column skips the ReadOnly and BackColor arguments, so it keeps the grid's
            ' defaults for editing and colour.
            If DataPropertyName = "PfahlNS" Then
                ' The "d" format is meant for whole-number section counts.
                .DefaultCellStyle.Format = "d"
                .Width = CInt(Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                ' The "r" round-trip format shows numeric values without losing digits.
                .DefaultCellStyle.Format = "r"
                ' This sets a minimum width of 110. If the grid is 930 wide, (930-30)/9 gives 100,
                ' which is raised to 110. If it is 1200 wide, the result is 130 and stays as it
                ' is.
                If Width <= 110 Then
                    Width = 110
                End If
                .Width = CInt(Width)
                ' Only the columns passed True here are locked. In the setup these are the
                ' light-gray ones.
                .ReadOnly = SektionReadOnly
                .DefaultCellStyle.BackColor = Color
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If

        End With
        ' A fixed header height of 40 leaves room for the two-line headers split by vbCr. It is
        ' set again on every call.
        EingabeForm.DataGridView1.ColumnHeadersHeight = 40
        EingabeForm.DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView1.Columns.Add(oDataColumnText)

    End Sub
End Module
