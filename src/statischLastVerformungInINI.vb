' Sets up the load and displacement pages of a ProjektMaske form: five DataGridViews get fixed
' sets of text columns, and three panels get stacked legend labels. Each grid has an
' initialisation sub that empties the grid, hides the row headers and calls its own column helper
' once per column. Each call passes a width computed from the grid's current width. Each helper
' matches its number column by binding name, fixes it at 30 pixels, and reapplies the same
' grid-wide header and scroll settings. The legend subs place labels at fixed vertical offsets on
' PanelL2, PanelG4 and PanelV2. The module holds no state of its own, so the form's grids and
' panels must exist, and the grids must already have their final width, before any of these subs
' runs.
Imports System.Drawing.Drawing2D
Module statischLastVerformungInINI

    '1. Axiale Last
#Region "Axiale Last"
    ''' <summary>
    ''' Rebuilds DataGridView5 as a two-column table: a 30-pixel number column and one load column.
    ''' Clearing columns and rows first means a repeated call replaces the layout instead of
    ''' stacking columns, and any values already entered are discarded.
    ''' </summary>
    Sub AxialLastInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        EingabeForm.DataGridView5.Columns.Clear()
        EingabeForm.DataGridView5.Rows.Clear()
        EingabeForm.DataGridView5.RowHeadersVisible = False
        AddTextboxColumnsAxialLast(EingabeForm, "AxialLastN", "No.", 30)
        ' The load column takes the grid width minus the number column, so a 300-pixel grid gives
        ' 270. The width is read once here, so a later resize of the grid does not resize the
        ' column.
        AddTextboxColumnsAxialLast(EingabeForm, "ALast", "V" & Chr(198) & vbCr & "[kN]", EingabeForm.DataGridView5.Width - 30)
    End Sub

    ''' <summary>
    ''' Builds one text column from a binding name, header text and width, then sets grid-wide
    ''' options before adding it to DataGridView5. Those options are the same on every call, so
    ''' repeating them for each column changes nothing.
    ''' </summary>
    Sub AddTextboxColumnsAxialLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim TextboxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Header cells use the first family of the application's font collection, while body
            ' cells below use Arial.
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The number column is recognised only by this binding-name string, not by position.
            ' It ignores the Width argument and is always 30 pixels with format "d". If the
            ' caller's key no longer matches this literal, the column falls into the other branch
            ' and takes the passed width.
            If DataPropertyName = "AxialLastN" Then 'fëäê
                .DefaultCellStyle.Format = "d"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                ' Data columns use the "r" format. A format string only changes cells whose values
                ' are numeric, so text typed into the cell shows as entered.
                .DefaultCellStyle.Format = "r"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        ' The fixed 40-pixel header height, with user resizing turned off, leaves room for the
        ' headers, which are written as a symbol, a vbCr, then the unit in brackets.
        EingabeForm.DataGridView5.ColumnHeadersHeight = 40
        EingabeForm.DataGridView5.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Only a vertical scrollbar is offered, because the column widths are computed to fill the
        ' grid exactly.
        EingabeForm.DataGridView5.ScrollBars = ScrollBars.Vertical
        EingabeForm.DataGridView5.Columns.Add(TextboxColumn)
    End Sub
#End Region

    '2. Laterale Last
#Region "Laterale Last"
    ''' <summary>
    ''' Same pattern as the axial grid, but for DataGridView6, with a number column and two data
    ''' columns.
    ''' </summary>
    Sub LateralLastInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        EingabeForm.DataGridView6.Columns.Clear()
        EingabeForm.DataGridView6.Rows.Clear()
        EingabeForm.DataGridView6.RowHeadersVisible = False
        AddTextboxColumnsLateralLast(EingabeForm, "LateraleLastN", "No.", 30)
        ' The two data columns split the remaining width evenly: a 330-pixel grid gives (330 − 30)
        ' / 2 = 150 each. With an odd remainder the .5 is rounded to the nearest even integer when
        ' assigned to Width, so 331 gives 150.5, which becomes 150.
        AddTextboxColumnsLateralLast(EingabeForm, "HLast", "H" & Chr(198) & vbCr & "[kN]", (EingabeForm.DataGridView6.Width - 30) / 2)
        AddTextboxColumnsLateralLast(EingabeForm, "Moment", "M" & Chr(198) & vbCr & "[kNm]", (EingabeForm.DataGridView6.Width - 30) / 2)
    End Sub
    ''' <summary>
    ''' Column builder for DataGridView6; apart from the target grid and the number-column key, it
    ''' behaves like the axial one.
    ''' </summary>
    Sub AddTextboxColumnsLateralLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim TextboxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' Key must match the "LateraleLastN" passed by LateralLastInitialisierungKomponente,
            ' or the number column would take the width argument instead of 30.
            If DataPropertyName = "LateraleLastN" Then 'fëäê
                .DefaultCellStyle.Format = "d"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        EingabeForm.DataGridView6.ColumnHeadersHeight = 40
        EingabeForm.DataGridView6.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView6.ScrollBars = ScrollBars.Vertical
        EingabeForm.DataGridView6.Columns.Add(TextboxColumn)
    End Sub
#End Region

    'Belastung und Verschiebung am Anfang
#Region "Belastung und Verschiebung"
    ''' <summary>
    ''' Writes the legend on PanelL2: a bold heading with symbol entries, then a second bold heading
    ''' with its entries. Nothing removes earlier labels, so a second call adds another set at the
    ''' same positions.
    ''' </summary>
    Sub LastInitialisierungKomponente2(ByVal EingabeForm As ProjektMaske)
        'Panel Last
        AddLabelLast(EingabeForm, "LabelLast", "Belastung", 10, FontStyle.Bold)
        ' Entries sit 20 pixels apart, matching the 20-pixel label height, so rows touch without
        ' overlapping. Headings sit 25 above their first entry, and the second heading at 120
        ' leaves 25 pixels after the last load entry at 95.
        AddLabelLast(EingabeForm, "LabelLast0", "V" & Chr(198) & ": Vertikale Last", 35, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelLast1", "H" & Chr(198) & ": Horizontale Last", 55, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelLast2", "M" & Chr(198) & ": Kopfmoment", 75, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelLast3", "volle Kopfeinspannung: inf", 95, FontStyle.Regular)
        'Panel Verformung
        AddLabelLast(EingabeForm, "LabelVerformung", "Verschiebung", 120, FontStyle.Bold)
        AddLabelLast(EingabeForm, "LabelVerformung0", "uã: Vertikale Verschiebung", 145, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelVerformung1", "uê: Horizontale Verschiebung", 165, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelVerformung2", "Θ: Verdrehung", 185, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Creates one label at x = 15 and the given y, styles it, and adds it to PanelL2. The name is
    ''' only unique within that panel, since the other legend subs reuse the same names on their own
    ''' panels.
    ''' </summary>
    Sub AddLabelLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal TextName As String, ByVal LocationY As Integer, ByVal FontStyle As FontStyle)
        Dim LabelNew As System.Windows.Forms.Label = New Windows.Forms.Label
        With LabelNew
            .Location = New Point(15, LocationY)
            .Name = DataPropertyName
            .Text = TextName
            ' The font is set in two steps: first a 10-point regular font from the application
            ' font collection, then a copy of it in the requested style. Only the second
            ' assignment remains on the label.
            .Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .Font = New System.Drawing.Font(LabelNew.Font, FontStyle)
            ' The label size is fixed and AutoSize is left at its default, so text wider than 500
            ' pixels is cut off.
            .Size = New System.Drawing.Size(500, 20)
        End With
        EingabeForm.PanelL2.Controls.Add(LabelNew)
    End Sub
#End Region

    'Grenzzustand Staendig oder voruebergehend
#Region "Grenzzustand Staendig oder voruebergehend"
    ''' <summary>
    ''' Prepares DataGridView7 with a number column and two equal-width load columns, one for each
    ''' header variant built from the character codes below.
    ''' </summary>
    Sub GrenzzustandAxialLastInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        EingabeForm.DataGridView7.Columns.Clear()
        EingabeForm.DataGridView7.Rows.Clear()
        EingabeForm.DataGridView7.RowHeadersVisible = False
        AddTextboxColumnsGrenzzustandAxialLast(EingabeForm, "AxialLastN", "No.", 30)
        ' Both load columns are given the binding name "ALast", and no column Name is set. Only
        ' their header text and their position in the grid tell them apart.
        AddTextboxColumnsGrenzzustandAxialLast(EingabeForm, "ALast", "V" & Chr(222) & Chr(219) & Chr(198) & vbCr & "[kN]", (EingabeForm.DataGridView7.Width - 30) / 2)
        AddTextboxColumnsGrenzzustandAxialLast(EingabeForm, "ALast", "V" & Chr(206) & Chr(219) & Chr(198) & vbCr & "[kN]", (EingabeForm.DataGridView7.Width - 30) / 2)
    End Sub

    ''' <summary>
    ''' Column builder for DataGridView7; the same branch logic as the other builders, keyed on
    ''' "AxialLastN".
    ''' </summary>
    Sub AddTextboxColumnsGrenzzustandAxialLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim TextboxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "AxialLastN" Then 'fëäê
                .DefaultCellStyle.Format = "d"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        EingabeForm.DataGridView7.ColumnHeadersHeight = 40
        EingabeForm.DataGridView7.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView7.ScrollBars = ScrollBars.Vertical
        EingabeForm.DataGridView7.Columns.Add(TextboxColumn)
    End Sub


    ''' <summary>
    ''' Prepares DataGridView8 with a number column and four data columns. The first pair uses one
    ''' header prefix, and the second pair repeats the same binding names with the other prefix.
    ''' </summary>
    Sub GrenzzustandLateralLastInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        EingabeForm.DataGridView8.Columns.Clear()
        EingabeForm.DataGridView8.Rows.Clear()
        EingabeForm.DataGridView8.RowHeadersVisible = False
        AddTextboxColumnsGrenzzustandLateralLast(EingabeForm, "LateraleLastN", "No.", 30)
        ' Each data column gets a quarter of the remaining width: 330 gives 300 / 4 = 75, and 332
        ' gives 75.5, which rounds to 76 when stored as the integer Width.
        AddTextboxColumnsGrenzzustandLateralLast(EingabeForm, "HLast", "H" & Chr(222) & Chr(219) & Chr(198) & vbCr & "[kN]", (EingabeForm.DataGridView8.Width - 30) / 4)
        AddTextboxColumnsGrenzzustandLateralLast(EingabeForm, "Moment", "M" & Chr(222) & Chr(219) & Chr(198) & vbCr & "[kNm]", (EingabeForm.DataGridView8.Width - 30) / 4)

        ' "HLast" and "Moment" are bound a second time here, so the third and fourth data columns
        ' share binding names with the first and second.
        AddTextboxColumnsGrenzzustandLateralLast(EingabeForm, "HLast", "H" & Chr(206) & Chr(219) & Chr(198) & vbCr & "[kN]", (EingabeForm.DataGridView8.Width - 30) / 4)
        AddTextboxColumnsGrenzzustandLateralLast(EingabeForm, "Moment", "M" & Chr(206) & Chr(219) & Chr(198) & vbCr & "[kNm]", (EingabeForm.DataGridView8.Width - 30) / 4)

    End Sub

    ''' <summary>
    ''' Column builder for DataGridView8; the number column is keyed on "LateraleLastN".
    ''' </summary>
    Sub AddTextboxColumnsGrenzzustandLateralLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim TextboxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "LateraleLastN" Then 'fëäê
                .DefaultCellStyle.Format = "d"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        EingabeForm.DataGridView8.ColumnHeadersHeight = 40
        EingabeForm.DataGridView8.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView8.ScrollBars = ScrollBars.Vertical
        EingabeForm.DataGridView8.Columns.Add(TextboxColumn)
    End Sub

    ''' <summary>
    ''' Writes the legend on PanelG4: one bold heading, then six entries at 20-pixel steps from 35
    ''' to 135. This follows the same column-header prefixes and order used for DataGridView7 and
    ''' DataGridView8.
    ''' </summary>
    Sub GrenzzustandLastInitialisierungKomponente2(ByVal EingabeForm As ProjektMaske)
        'Panel Last
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast", "Einwirkung", 10, FontStyle.Bold)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast0", "V" & Chr(222) & Chr(219) & Chr(198) & ": Charakteristische Vertikallast, Ständig", 35, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast1", "H" & Chr(222) & Chr(219) & Chr(198) & ": Charakteristische Horizontallast, Ständig", 55, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast2", "M" & Chr(222) & Chr(219) & Chr(198) & ": Charakteristisches Kopfmoment, Ständig", 75, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast3", "V" & Chr(206) & Chr(219) & Chr(198) & ": Charakteristische Vertikallast, Veränderlich", 95, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast4", "H" & Chr(206) & Chr(219) & Chr(198) & ": Charakteristische Horizontallast, Veränderlich", 115, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast5", "M" & Chr(206) & Chr(219) & Chr(198) & ": Charakteristisches Kopfmoment, Veränderlich", 135, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Identical to AddLabelLast except that the label goes to PanelG4, so names such as
    ''' "LabelLast0" can exist on both panels.
    ''' </summary>
    Sub AddLabelGrenzzustandLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal TextName As String, ByVal LocationY As Integer, ByVal FontStyle As FontStyle)
        Dim LabelNew As System.Windows.Forms.Label = New Windows.Forms.Label
        With LabelNew
            .Location = New Point(15, LocationY)
            .Name = DataPropertyName
            .Text = TextName
            .Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .Font = New System.Drawing.Font(LabelNew.Font, FontStyle)
            .Size = New System.Drawing.Size(500, 20)
        End With
        EingabeForm.PanelG4.Controls.Add(LabelNew)
    End Sub
#End Region

    'Verschiebung Axiale, Verdrehung und Laterale
#Region "Verschiebung"
    ''' <summary>
    ''' Prepares DataGridView9 with a number column and a single displacement column that fills the
    ''' rest of the grid width.
    ''' </summary>
    Sub AxialVerformungInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        EingabeForm.DataGridView9.Columns.Clear()
        EingabeForm.DataGridView9.Rows.Clear()
        EingabeForm.DataGridView9.RowHeadersVisible = False
        AddTextboxColumnsAxialVerformung(EingabeForm, "AxialVerformungN", "No.", 30)
        ' The header shows the unit [m]. For a 300-pixel grid this column is 270 wide.
        AddTextboxColumnsAxialVerformung(EingabeForm, "AVerformung", "uã" & vbCr & "[m]", EingabeForm.DataGridView9.Width - 30)
    End Sub

    ''' <summary>
    ''' Column builder for DataGridView9; the number column is keyed on "AxialVerformungN".
    ''' </summary>
    Sub AddTextboxColumnsAxialVerformung(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim TextboxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "AxialVerformungN" Then 'fëäê
                .DefaultCellStyle.Format = "d"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        EingabeForm.DataGridView9.ColumnHeadersHeight = 40
        EingabeForm.DataGridView9.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView9.ScrollBars = ScrollBars.Vertical
        EingabeForm.DataGridView9.Columns.Add(TextboxColumn)
    End Sub

    ''' <summary>
    ''' Prepares DataGridView10 with a number column and two equal columns, one for horizontal
    ''' displacement and one for rotation.
    ''' </summary>
    Sub LateralVerformungInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        EingabeForm.DataGridView10.Columns.Clear()
        EingabeForm.DataGridView10.Rows.Clear()
        EingabeForm.DataGridView10.RowHeadersVisible = False
        AddTextboxColumnsLateralVerformung(EingabeForm, "LateraleVerformungN", "No.", 30)
        AddTextboxColumnsLateralVerformung(EingabeForm, "VVerformung", "uê" & vbCr & "[m]", (EingabeForm.DataGridView10.Width - 30) / 2)
        ' The rotation column is headed in [Rad] and gets the same halved width as the
        ' displacement column, rounded in the same way when assigned.
        AddTextboxColumnsLateralVerformung(EingabeForm, "Verdrehung", "Θ" & vbCr & "[Rad]", (EingabeForm.DataGridView10.Width - 30) / 2)
    End Sub

    ''' <summary>
    ''' Column builder for DataGridView10; the number column is keyed on "LateraleVerformungN".
    ''' </summary>
    Sub AddTextboxColumnsLateralVerformung(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim TextboxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With TextboxColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "LateraleVerformungN" Then 'fëäê
                .DefaultCellStyle.Format = "d"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        End With
        EingabeForm.DataGridView10.ColumnHeadersHeight = 40
        EingabeForm.DataGridView10.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        EingabeForm.DataGridView10.ScrollBars = ScrollBars.Vertical
        EingabeForm.DataGridView10.Columns.Add(TextboxColumn)
    End Sub

    ''' <summary>
    ''' Writes the PanelV2 legend in the reverse order of LastInitialisierungKomponente2:
    ''' displacement first, with its heading at 10, then loads, with their heading at 100. It uses
    ''' the same 25/20 spacing and has no "inf" line.
    ''' </summary>
    Sub VerformungInitialisierungKomponente2(ByVal EingabeForm As ProjektMaske)
        'Panel Verformung
        VerformungLabelLast(EingabeForm, "LabelVerformung", "Verschiebung", 10, FontStyle.Bold)
        VerformungLabelLast(EingabeForm, "LabelVerformung0", "uã: Vertikale Verschiebung", 35, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelVerformung1", "uê: Horizontale Verschiebung", 55, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelVerformung2", "Θ: Verdrehung", 75, FontStyle.Regular)
        'Panel Last
        VerformungLabelLast(EingabeForm, "LabelLast", "Belastung", 100, FontStyle.Bold)
        VerformungLabelLast(EingabeForm, "LabelLast0", "V" & Chr(198) & ": Vertikale Last", 125, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelLast1", "H" & Chr(198) & ": Horizontale Last", 145, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelLast2", "M" & Chr(198) & ": Kopfmoment", 165, FontStyle.Regular)
    End Sub


    ''' <summary>
    ''' Same as the other label builders, but it adds to PanelV2 and gives each label a fixed width
    ''' of 1000 pixels instead of 500.
    ''' </summary>
    Sub VerformungLabelLast(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal TextName As String, ByVal LocationY As Integer, ByVal FontStyle As FontStyle)
        Dim LabelNew As System.Windows.Forms.Label = New Windows.Forms.Label
        With LabelNew
            .Location = New Point(15, LocationY)
            .Name = DataPropertyName
            .Text = TextName
            .Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .Font = New System.Drawing.Font(LabelNew.Font, FontStyle)
            .Size = New System.Drawing.Size(1000, 20)
        End With
        EingabeForm.PanelV2.Controls.Add(LabelNew)
    End Sub
#End Region

End Module
