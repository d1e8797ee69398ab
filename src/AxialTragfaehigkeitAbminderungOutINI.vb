' Sets up the column headers of the result grids on a ProjektMaske form: header text, width, font,
' centred alignment and a fixed header height. Each table-level Sub hides its grid's row headers.
' It then calls the column helper for that grid once per column index, passing a label and a
' width. The helpers only touch columns that already exist, so the grids' columns must be created
' before these Subs run; otherwise the calls change nothing. Two groups of table Subs write
' different labels to the same grids (ATA7, ATA10, ATA4), so the one called last decides what
' appears.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Module AxialTragfaehigkeitAbminderungOutINI
#Region "Namen Ergebnistabelle Eingabe"

    ''' <summary>
    ''' Labels the eight columns (indices 0 to 7) of DataGridViewErgebnisATA1: a running number, the
    ''' depth Z and six resistance values in kN. The number column is 50 pixels wide, Z is 100, and
    ''' the six resistance columns are 150 each.
    ''' </summary>
    Sub AxialeTragAbminderungErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske)
        ' Row headers are switched off here rather than in the helper, so this still applies when
        ' the grid has no columns and every helper call below is skipped.
        Eingabeform.DataGridViewErgebnisATA1.RowHeadersVisible = False


        ColumnsAxialTragAbm(Eingabeform, 0, "No.", 50)
        ColumnsAxialTragAbm(Eingabeform, 1, "Z" & Chr(13) & "[m]", 100)
        ' Chr(13) splits a label into parts. Here the parts are the quantity, the variant in
        ' brackets and the unit, which the fixed 60-pixel header band set by the helper has to
        ' hold.
        ColumnsAxialTragAbm(Eingabeform, 2, "Rt,d" & Chr(13) & "(Degradation)" & Chr(13) & "[kN]", 150)
        ColumnsAxialTragAbm(Eingabeform, 3, "Rt,d" & Chr(13) & "(Plugged)" & Chr(13) & "[kN]", 150)
        ColumnsAxialTragAbm(Eingabeform, 4, "Rc,d" & Chr(13) & "(Degradation)" & Chr(13) & "[kN]", 150)
        ColumnsAxialTragAbm(Eingabeform, 5, "Rc,d" & Chr(13) & "(Plugged)" & Chr(13) & "[kN]", 150)
        ColumnsAxialTragAbm(Eingabeform, 6, "Rc,d" & Chr(13) & "(Degradation)" & Chr(13) & "[kN]", 150)
        ColumnsAxialTragAbm(Eingabeform, 7, "Rc,d" & Chr(13) & "(Unplugged)" & Chr(13) & "[kN]", 150)

    End Sub
    ''' <summary>
    ''' Labels seven columns of DataGridViewErgebnisATA7 through
    ''' ColumnsDruckTragfaehigkeitsreduktionPlug.
    ''' SADruckTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente writes twelve labels to the
    ''' same grid. If both run, indices 0 to 6 show the labels of whichever ran second, and indices
    ''' 7 to 11 keep the twelve-column labels.
    ''' </summary>
    Sub EAPDruckTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske)
        Eingabeform.DataGridViewErgebnisATA7.RowHeadersVisible = False


        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 0, "No.", 50)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 1, "Z" & Chr(13) & "[m]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 2, "Xmitt (äquivalent)" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 3, "Xzykl (äquivalent)" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 4, "Lastzyklen" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 5, "DeltaRzyk" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 6, "Reduktion" & Chr(13) & "[kN]", 100)

    End Sub
    ''' <summary>
    ''' Same seven-column layout as the plug table, applied to DataGridViewErgebnisATA10 through
    ''' ColumnsDruckTragfaehigkeitsreduktionUnplug.
    ''' SADruckTragfaehigkeitsreduktionUnplugErgebnisTabelleKomponente also writes to this grid, so
    ''' the same last-caller-wins rule holds.
    ''' </summary>
    Sub EAPDruckTragfaehigkeitsreduktionUnplugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske)
        Eingabeform.DataGridViewErgebnisATA10.RowHeadersVisible = False


        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 0, "No.", 50)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 1, "Z" & Chr(13) & "[m]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 2, "Xmitt (äquivalent)" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 3, "Xzykl (äquivalent)" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 4, "Lastzyklen" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 5, "DeltaRzyk" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 6, "Reduktion" & Chr(13) & "[kN]", 100)

    End Sub
    ''' <summary>
    ''' Seven-column layout for DataGridViewErgebnisATA4 through
    ''' ColumnsZugTragfaehigkeitsreduktionPlug, the grid that
    ''' SAZugTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente also labels.
    ''' </summary>
    Sub EAPZugTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske)
        Eingabeform.DataGridViewErgebnisATA4.RowHeadersVisible = False


        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 0, "No.", 50)
        ' Unlike the matching Z headers in the other tables, this label has no Chr(13), so name
        ' and unit stay together as one part.
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 1, "Z [m]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 2, "Xmitt (äquivalent)" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 3, "Xzykl (äquivalent)" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 4, "Lastzyklen" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 5, "DeltaRzyk" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 6, "Reduktion" & Chr(13) & "[kN]", 100)

    End Sub

#Region "Altes Definition"
    ''' <summary>
    ''' Works on a pair of grids. The column headers of DataGridViewErgebnisATA5 are hidden while
    ''' DataGridViewErgebnisATA6 shows its own. Only ATA6 receives labels: four columns of 100
    ''' pixels each through SAColumnsDruckTragfaehigkeitsreduktionPlug.
    ''' </summary>
    Sub SADruckPlugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Eingabeform.DataGridViewErgebnisATA5.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA5.RowHeadersVisible = False

        ' Visibility is set explicitly because the helper only styles headers and never shows or
        ' hides them; without this line ATA6 would keep whatever header visibility it had before.
        Eingabeform.DataGridViewErgebnisATA6.ColumnHeadersVisible = True
        Eingabeform.DataGridViewErgebnisATA6.RowHeadersVisible = False

        ' Labels go to indices 0 to 3 only, so any further columns of ATA6 keep their existing
        ' headers.
        SAColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 0, "DeltaR" & Chr(13) & "[KN]", 100)
        SAColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 1, "F'zyk" & Chr(13) & "[kN]", 100)
        SAColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 2, "Xmitt" & Chr(13) & "[-]", 100)
        SAColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 3, "Ni" & Chr(13) & "[-]", 100)

    End Sub
    ''' <summary>
    ''' Same pattern as the plug variant above, for the pair DataGridViewErgebnisATA8 (headers
    ''' hidden) and DataGridViewErgebnisATA9 (headers shown, four labels through
    ''' SAColumnsDruckTragfaehigkeitsreduktionUnplug).
    ''' </summary>
    Sub SADruckUnplugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Eingabeform.DataGridViewErgebnisATA8.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA8.RowHeadersVisible = False

        Eingabeform.DataGridViewErgebnisATA9.ColumnHeadersVisible = True
        Eingabeform.DataGridViewErgebnisATA9.RowHeadersVisible = False

        SAColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 0, "DeltaR" & Chr(13) & "[KN]", 100)
        SAColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 1, "F'zyk" & Chr(13) & "[kN]", 100)
        SAColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 2, "Xmitt" & Chr(13) & "[-]", 100)
        SAColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 3, "Ni" & Chr(13) & "[-]", 100)

    End Sub

    ''' <summary>
    ''' Same pattern for the pair DataGridViewErgebnisATA2 (headers hidden) and
    ''' DataGridViewErgebnisATA3 (headers shown, four labels through
    ''' SAColumnsZugTragfaehigkeitsreduktionPlug).
    ''' </summary>
    Sub SAZugPlugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Eingabeform.DataGridViewErgebnisATA2.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA2.RowHeadersVisible = False

        Eingabeform.DataGridViewErgebnisATA3.ColumnHeadersVisible = True
        Eingabeform.DataGridViewErgebnisATA3.RowHeadersVisible = False


        SAColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 0, "DeltaR" & Chr(13) & "[KN]", 100)
        SAColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 1, "F'zyk" & Chr(13) & "[kN]", 100)
        SAColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 2, "Xmitt" & Chr(13) & "[-]", 100)
        SAColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 3, "Ni" & Chr(13) & "[-]", 100)

    End Sub

    ''' <summary>
    ''' Twelve labels (indices 0 to 11) for DataGridViewErgebnisATA7, using the same helper as the
    ''' seven-column EAP layout. Example: if ATA7 has been given seven columns, indices 0 to 6 are
    ''' relabelled and the calls for 7 to 11 fail the range check, which skips them without an
    ''' error.
    ''' </summary>
    Sub SADruckTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Eingabeform.DataGridViewErgebnisATA7.RowHeadersVisible = False

        ' Index 0 is the 50-pixel number column, as in the EAP layout. Every other column here is
        ' 100 pixels wide.
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 0, "No.", 50)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 1, "Rult" & Chr(13) & "[KN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 2, "Fmitt" & Chr(13) & "[kN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 3, "F'zyk" & Chr(13) & "[kN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 4, "Xmitt" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 5, "X'zyk" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 6, "Ni" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 7, "Nf" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 8, "D" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 9, "Fmax" & Chr(13) & "[KN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 10, "DeltaR" & Chr(13) & "[KN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionPlug(Eingabeform, 11, "AkkR" & Chr(13) & "[KN]", 100)
    End Sub

    ''' <summary>
    ''' Twelve-label counterpart for DataGridViewErgebnisATA10; the range check in
    ''' ColumnsDruckTragfaehigkeitsreduktionUnplug decides how many of these labels actually land.
    ''' </summary>
    Sub SADruckTragfaehigkeitsreduktionUnplugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Eingabeform.DataGridViewErgebnisATA10.RowHeadersVisible = False

        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 0, "No.", 50)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 1, "Rult" & Chr(13) & "[KN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 2, "Fmitt" & Chr(13) & "[kN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 3, "F'zyk" & Chr(13) & "[kN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 4, "Xmitt" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 5, "X'zyk" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 6, "Ni" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 7, "Nf" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 8, "D" & Chr(13) & "[-]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 9, "Fmax" & Chr(13) & "[KN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 10, "DeltaR" & Chr(13) & "[KN]", 100)
        ColumnsDruckTragfaehigkeitsreduktionUnplug(Eingabeform, 11, "AkkR" & Chr(13) & "[KN]", 100)
    End Sub
    ''' <summary>
    ''' Twelve-label counterpart for DataGridViewErgebnisATA4. It shares
    ''' ColumnsZugTragfaehigkeitsreduktionPlug with the seven-column EAP table, so styling changes
    ''' there affect both.
    ''' </summary>
    Sub SAZugTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Eingabeform.DataGridViewErgebnisATA4.RowHeadersVisible = False

        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 0, "No.", 50)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 1, "Rult" & Chr(13) & "[KN]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 2, "Fmitt" & Chr(13) & "[kN]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 3, "F'zyk" & Chr(13) & "[kN]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 4, "Xmitt" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 5, "X'zyk" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 6, "Ni" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 7, "Nf" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 8, "D" & Chr(13) & "[-]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 9, "Fmax" & Chr(13) & "[KN]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 10, "DeltaR" & Chr(13) & "[KN]", 100)
        ColumnsZugTragfaehigkeitsreduktionPlug(Eingabeform, 11, "AkkR" & Chr(13) & "[KN]", 100)
    End Sub
#End Region

#End Region

#Region "Columns Ergebnis Eingabe"

    ''' <summary>
    ''' Styles one column of DataGridViewErgebnisATA1. The header gets centred Arial 10 text, the
    ''' given label and the given width, and the column's cells are centred as well.
    ''' </summary>
    Sub ColumnsAxialTragAbm(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        ' The bound is ColumnCount - 1. With eight columns, indices 0 to 7 pass and 8 is ignored.
        ' With no columns the bound is -1, so every non-negative index is ignored and the grid
        ' stays untouched.
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA1.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA1.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' A new Font object is built on every call, so each header cell gets its own instance.
            Eingabeform.DataGridViewErgebnisATA1.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA1.Columns(NummberColumn).HeaderText = HeaderTextName
            ' CInt rounds the Double to the nearest integer, sending halves to the even neighbour.
            ' So 150 stays 150, 100.5 becomes 100 and 101.5 becomes 102.
            Eingabeform.DataGridViewErgebnisATA1.Columns(NummberColumn).Width = CInt(Width)
            ' Only this helper assigns the cell format; the other helpers leave each column's
            ' format as it was.
            Eingabeform.DataGridViewErgebnisATA1.Columns(NummberColumn).DefaultCellStyle.Format = ""
            Eingabeform.DataGridViewErgebnisATA1.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Header height and size mode belong to the whole grid, not to the column. They are
            ' reapplied on every call, which changes nothing after the first. Disabling resizing
            ' keeps the header band at 60 pixels instead of letting it adapt to the number of
            ' label parts.
            Eingabeform.DataGridViewErgebnisATA1.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub

#Region "Alt"
    ''' <summary>
    ''' Same styling steps as ColumnsAxialTragAbm, but for DataGridViewErgebnisATA6 and without
    ''' setting the cell format. SADruckPlugErgebnisTabelleKomponente is the caller here.
    ''' </summary>
    Sub SAColumnsDruckTragfaehigkeitsreduktionPlug(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA6.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA6.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA6.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA6.Columns(NummberColumn).HeaderText = HeaderTextName
            Eingabeform.DataGridViewErgebnisATA6.Columns(NummberColumn).Width = CInt(Width)
            Eingabeform.DataGridViewErgebnisATA6.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA6.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA6.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub
    ''' <summary>
    ''' Same styling steps for DataGridViewErgebnisATA9, used by
    ''' SADruckUnplugErgebnisTabelleKomponente; an index at or beyond ColumnCount is skipped.
    ''' </summary>
    Sub SAColumnsDruckTragfaehigkeitsreduktionUnplug(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA9.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA9.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA9.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA9.Columns(NummberColumn).HeaderText = HeaderTextName
            Eingabeform.DataGridViewErgebnisATA9.Columns(NummberColumn).Width = CInt(Width)
            Eingabeform.DataGridViewErgebnisATA9.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA9.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA9.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub
    ''' <summary>
    ''' Same styling steps for DataGridViewErgebnisATA3, used by SAZugPlugErgebnisTabelleKomponente;
    ''' an index at or beyond ColumnCount is skipped.
    ''' </summary>
    Sub SAColumnsZugTragfaehigkeitsreduktionPlug(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA3.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA3.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA3.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA3.Columns(NummberColumn).HeaderText = HeaderTextName
            Eingabeform.DataGridViewErgebnisATA3.Columns(NummberColumn).Width = CInt(Width)
            Eingabeform.DataGridViewErgebnisATA3.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA3.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Column styling for DataGridViewErgebnisATA7. Both the seven-column and the twelve-column
    ''' table Subs route through here, so a change to font, alignment or header height alters both
    ''' layouts at once.
    ''' </summary>
    Sub ColumnsDruckTragfaehigkeitsreduktionPlug(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA7.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA7.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA7.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA7.Columns(NummberColumn).HeaderText = HeaderTextName
            Eingabeform.DataGridViewErgebnisATA7.Columns(NummberColumn).Width = CInt(Width)
            Eingabeform.DataGridViewErgebnisATA7.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA7.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA7.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub
    ''' <summary>
    ''' Column styling for DataGridViewErgebnisATA10, shared by the seven-column and twelve-column
    ''' unplug table Subs.
    ''' </summary>
    Sub ColumnsDruckTragfaehigkeitsreduktionUnplug(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA10.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA10.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA10.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA10.Columns(NummberColumn).HeaderText = HeaderTextName
            Eingabeform.DataGridViewErgebnisATA10.Columns(NummberColumn).Width = CInt(Width)
            Eingabeform.DataGridViewErgebnisATA10.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA10.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA10.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub
    ''' <summary>
    ''' Column styling for DataGridViewErgebnisATA4, shared by the seven-column and twelve-column
    ''' tension table Subs.
    ''' </summary>
    Sub ColumnsZugTragfaehigkeitsreduktionPlug(ByVal Eingabeform As ProjektMaske, ByVal NummberColumn As Integer, ByVal HeaderTextName As String, ByVal Width As Double)
        If NummberColumn <= Eingabeform.DataGridViewErgebnisATA4.ColumnCount - 1 Then
            Eingabeform.DataGridViewErgebnisATA4.Columns(NummberColumn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Eingabeform.DataGridViewErgebnisATA4.Columns(NummberColumn).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            Eingabeform.DataGridViewErgebnisATA4.Columns(NummberColumn).HeaderText = HeaderTextName
            Eingabeform.DataGridViewErgebnisATA4.Columns(NummberColumn).Width = CInt(Width)
            Eingabeform.DataGridViewErgebnisATA4.Columns(NummberColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' As in the other helpers, the 60-pixel header height is set per call but applies to
            ' every column of ATA4, including ones never passed to this helper.
            Eingabeform.DataGridViewErgebnisATA4.ColumnHeadersHeight = 60
            Eingabeform.DataGridViewErgebnisATA4.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End If

    End Sub

#End Region

End Module
