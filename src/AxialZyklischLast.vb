' Stores two multi-stage cyclic load collectives, one for compression (Druck) and one for tension
' (Zug), plus a model factor and two option flags, and moves them between the fields, DataTables
' behind the form's grids, and the form's controls. Each table is a list of rows: row 0 holds load
' amplitudes in columns 1 and up, column 0 holds mean loads in rows 1 and up, and the inner cells
' hold cycle counts. The methods come in matching Druck/Zug pairs: the ueberpruefen methods
' normalise input, the Berechnung checks gate a calculation, speichern copies form and grid into
' the fields, and aktualisieren copies the fields back. The Schwelllast methods turn one clicked
' cell into a sampled cosine load history for ZedGraph, and the 3D methods bind every data row as
' a chart series. Both speichern Total methods write the same Modellfaktor and flag fields, so
' whichever runs last decides their values.
Imports ZedGraph
Imports System.Drawing
Imports System.Drawing.Drawing2D

<Serializable()> Public Class AxialZyklischLast 'Referenztyp

#Region "Eigenschaften"
     ''' <summary>
     ''' Grid layout shared by both tables: element (0, j) is the amplitude of column j, element (i,
     ''' 0) is the mean load of row i, and element (i, j) with i, j &gt;= 1 is a cycle count;
     ''' element (0, 0) is not used as data by the validation loops.
     ''' </summary>
     Public DruckPacketTable As New List(Of List(Of Double)) ' Lastkollektiv Druck (Datenspeichertabelle)
     Public ZugPacketTable As New List(Of List(Of Double)) 'Lastkollektiv Zug (Datenspeichertabelle)
     Public Modellfaktor As Double ' Modellfaktor 
     ''' <summary>
     ''' Set from RadioButtonZAD1 or RadioButtonZAZ1 in the speichern Total methods, and turned back
     ''' into a radio button selection in the aktualisieren Total methods.
     ''' </summary>
     Public AxialZyklischMethod As Boolean ' Methode: False: Zyklenzahl für Asymmetrische Wechsellast; True: Zyklenzahl für gleiche Schwellast
     ''' <summary>
     ''' Set from CheckBoxZLA1 (Druck) or CheckBoxZAZ1 (Zug) on save, and written back to the same
     ''' check box on load.
     ''' </summary>
     Public AsymmetrischeWechsellast As Boolean ' Asymmetrische Wechsellast
#End Region

#Region "Konstruktoren"
    ''' <summary>
    ''' Builds two 17 x 17 tables of zeros, so each has 16 amplitude columns and 16 mean-load rows
    ''' besides the header row and column.
    ''' </summary>
    Public Sub New() ' Default Values
        'Initialisierung der zyklischen Lastkollektive (Druck)
        For i = 0 To 16
            DruckPacketTable.Add(New List(Of Double))
            For j = 0 To 16
                DruckPacketTable(i).Add(0)
            Next
        Next
        ' Header row: column i gets amplitude 1000 * i, so columns 1..16 hold 1000..16000 and
        ' element (0, 0) stays 0.
        For i = 1 To 16
            DruckPacketTable(0)(i) = 1000 * i
        Next
        ' Counting i down from 16 puts the most negative mean load first: i = 16 writes -16000
        ' into row 1, and i = 1 writes -1000 into row 16.
        For i = 16 To 1 Step -1
            DruckPacketTable(17 - i)(0) = -1000 * i
        Next
        'Initialisierung der zyklischen Lastkollektive (Zug)
        For i = 0 To 16
            ZugPacketTable.Add(New List(Of Double))
            For j = 0 To 16
                ZugPacketTable(i).Add(0)
            Next
        Next
        ' The tension table gets the same amplitude header as the compression table.
        For i = 1 To 16
            ZugPacketTable(0)(i) = 1000 * i
        Next
        ' Unlike compression, tension mean loads are positive and rise with the row: row 1 is 1000
        ' and row 16 is 16000.
        For i = 1 To 16
            ZugPacketTable(i)(0) = 1000 * i
        Next
        ' Defaults: model factor 1.2, the same-threshold-load method, and no asymmetric
        ' alternating load.
        Modellfaktor = 1.2
        AxialZyklischMethod = True
        AsymmetrischeWechsellast = False
    End Sub
    ''' <summary>
    ''' The lists are assigned, not copied, so this object and the caller share the same row lists
    ''' and later edits on either side are visible to both.
    ''' </summary>
    Public Sub New(ByVal DruckPacketTableNew As List(Of List(Of Double)), _
    ByVal ZugPacketTableNew As List(Of List(Of Double)), _
    ByVal ModellfaktorNew As Double, _
    ByVal AxialZyklischMethodNew As Boolean, _
    ByVal AsymmetrischeWechsellastNew As Boolean)
        DruckPacketTable = DruckPacketTableNew
        ZugPacketTable = ZugPacketTableNew
        Modellfaktor = ModellfaktorNew
        AxialZyklischMethod = AxialZyklischMethodNew
        AsymmetrischeWechsellast = AsymmetrischeWechsellastNew
    End Sub
#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Checks the model factor text box and then every cell of the grid's DataTable, header row and
    ''' column included; each failing cell raises its own message, so several bad cells give several
    ''' messages.
    ''' </summary>
    Public Sub ueberpruefenAxialZyklischDruckLastTotal(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)

        If (Input.ueberpruefenFormat1(EingabeForm.TextBoxZLD1.Text)) Then
            EingabeForm.TextBoxZLD1.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxZLD1.Text)
        Else
            ' A bad model factor leaves the text box empty rather than zero.
            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert (Modellfaktor)!", MsgBoxStyle.Critical)
            EingabeForm.TextBoxZLD1.Text = ""
        End If

        For i As Integer = 0 To DataTable.Rows.Count - 1 Step +1
            For j As Integer = 0 To DataTable.Columns.Count - 1 Step +1
                ' A cell that fails the format check is forced to 0.0 so that later numeric
                ' conversion of the table cannot fail on it.
                If (Input.ueberpruefenFormat1(DataTable.Rows(i)(j))) Then
                    DataTable.Rows(i)(j) = Input.ueberpruefenFormat2(DataTable.Rows(i)(j))
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Zyklenzahlen (Druck-Lastkollektive)!", MsgBoxStyle.Critical)
                    DataTable.Rows(i)(j) = 0.0
                End If
                ' This runs after the format step, so a cell whose text is empty at this point
                ' also ends up as 0.0.
                If (DataTable.Rows(i)(j).ToString() = "") Then
                    DataTable.Rows(i)(j) = 0.0
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Same procedure as the compression version, using the tension text box TextBoxZLZ1 and
    ''' tension messages.
    ''' </summary>
    Public Sub ueberpruefenAxialZyklischZugLastTotal(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)

        If (Input.ueberpruefenFormat1(EingabeForm.TextBoxZLZ1.Text)) Then
            EingabeForm.TextBoxZLZ1.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxZLZ1.Text)
        Else
            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert (Modellfaktor)!", MsgBoxStyle.Critical)
            EingabeForm.TextBoxZLZ1.Text = ""
        End If

        For i As Integer = 0 To DataTable.Rows.Count - 1 Step +1
            For j As Integer = 0 To DataTable.Columns.Count - 1 Step +1
                If (Input.ueberpruefenFormat1(DataTable.Rows(i)(j))) Then
                    DataTable.Rows(i)(j) = Input.ueberpruefenFormat2(DataTable.Rows(i)(j))
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Zyklenzahlen (Zug-Lastkollektive)!", MsgBoxStyle.Critical)
                    DataTable.Rows(i)(j) = 0.0
                End If
                If (DataTable.Rows(i)(j).ToString() = "") Then
                    DataTable.Rows(i)(j) = 0.0
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Single-cell variant for one edited grid cell; here the empty check comes first, so an empty
    ''' cell becomes 0.0 before it is checked for format.
    ''' </summary>
    Public Sub ueberpruefenAxialZyklischDruckLast(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable, ByVal Column As Integer, ByVal Row As Integer)

        If (DataTable.Rows(Row)(Column).ToString() = "") Then
            DataTable.Rows(Row)(Column) = 0.0
        End If
        If (Input.ueberpruefenFormat1(DataTable.Rows(Row)(Column))) Then
            DataTable.Rows(Row)(Column) = Input.ueberpruefenFormat2(DataTable.Rows(Row)(Column))
        Else
            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Zyklenzahlen (Druck-Lastkollektive)!", MsgBoxStyle.Critical)
            DataTable.Rows(Row)(Column) = 0.0
        End If

    End Sub
    ''' <summary>
    ''' Single-cell tension variant, with the same order of steps as the compression one.
    ''' </summary>
    Public Sub ueberpruefenAxialZyklischZugLast(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable, ByVal Column As Integer, ByVal Row As Integer)

        If (DataTable.Rows(Row)(Column).ToString() = "") Then
            DataTable.Rows(Row)(Column) = 0.0
        End If
        If (Input.ueberpruefenFormat1(DataTable.Rows(Row)(Column))) Then
            DataTable.Rows(Row)(Column) = Input.ueberpruefenFormat2(DataTable.Rows(Row)(Column))
        Else
            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Zyklenzahlen (Zug-Lastkollektive)!", MsgBoxStyle.Critical)
            DataTable.Rows(Row)(Column) = 0.0
        End If

    End Sub

    ''' <summary>
    ''' Returns False at the first problem it finds and True otherwise; when
    ''' Tragfaehigkeitsabminderung is off, it returns True without checking anything.
    ''' </summary>
    Public Function ueberpruefenAxialZyklischDruckLastBerechnung(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable) As Boolean

        If (Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung) Then
            ' Every comparison with NaN is False, so without this test a NaN factor would slip
            ' past the <= 0 test below.
            If (Double.IsNaN(Modellfaktor)) Then
                Output.AnalyseBeschreibung(EingabeForm, "Bitte ergänzen Sie den Teilsicherheitsbeiwert (Modellfaktor)!", MsgBoxStyle.Critical)
                Return False
            End If
            ' Checks the stored field, not the text box, so speichernAxialZyklischDruckLastTotal
            ' must have run for the value on screen to be tested.
            If (Modellfaktor <= 0) Then
                Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (Modellfaktor) muss größer als 0 sein!", MsgBoxStyle.Critical)
                Return False
            End If

            ' Both loops start at 1, which skips the header row of amplitudes and the header
            ' column of mean loads; only strictly negative counts are rejected, so 0 passes.
            For i As Integer = 1 To DataTable.Rows.Count - 1 Step +1
                For j As Integer = 1 To DataTable.Columns.Count - 1 Step +1
                    ' CDbl needs every inner cell to be convertible to a number, which the
                    ' ueberpruefen methods arrange by writing 0.0 into failing or empty cells.
                    If (CDbl(DataTable.Rows(i)(j)) < 0) Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Zyklenzahlen (Druck-Lastkollektive) müssen größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    End If
                Next
            Next
        End If

        Return True
    End Function
    ''' <summary>
    ''' Same checks as the compression version, applied to the tension DataTable.
    ''' </summary>
    Public Function ueberpruefenAxialZyklischZugLastBerechnung(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable) As Boolean

        If (Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung) Then
            If (Double.IsNaN(Modellfaktor)) Then
                Output.AnalyseBeschreibung(EingabeForm, "Bitte ergänzen Sie den Teilsicherheitsbeiwert (Modellfaktor)!", MsgBoxStyle.Critical)
                Return False
            End If
            If (Modellfaktor <= 0) Then
                Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (Modellfaktor) muss größer als 0 sein!", MsgBoxStyle.Critical)
                Return False
            End If

            For i As Integer = 1 To DataTable.Rows.Count - 1 Step +1
                For j As Integer = 1 To DataTable.Columns.Count - 1 Step +1
                    If (CDbl(DataTable.Rows(i)(j)) < 0) Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Zyklenzahlen (Zug-Lastkollektive) müssen größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    End If
                Next
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' A failure from Input.speichernFormat2 only raises a message; the flags and the table are
    ''' still saved.
    ''' </summary>
    Public Sub speichernAxialZyklischDruckLastTotal(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)
        If Not (Input.speichernFormat2(Me.Modellfaktor, EingabeForm.TextBoxZLD1)) Then Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (Modellfaktor) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)

        If (EingabeForm.RadioButtonZAD1.Checked) Then
            AxialZyklischMethod = True
        Else
            AxialZyklischMethod = False
        End If

        If (EingabeForm.CheckBoxZLA1.Checked) Then
            AsymmetrischeWechsellast = True
        Else
            AsymmetrischeWechsellast = False
        End If

        ' The list is replaced by a new one, so the stored table takes the DataTable's current
        ' shape, and any outside reference to the old list keeps the old data.
        DruckPacketTable = New List(Of List(Of Double)) 'Lastkollektive speichern
        For i As Integer = 0 To DataTable.Rows.Count - 1 Step +1
            DruckPacketTable.Add(New List(Of Double))
            For j As Integer = 0 To DataTable.Columns.Count - 1 Step +1
                ' Each cell Object is turned into a Double when it is added, so every cell must
                ' hold a numeric value at this point.
                DruckPacketTable(i).Add(DataTable.Rows(i)(j))
            Next
        Next

    End Sub
    ''' <summary>
    ''' Writes the same shared fields as speichernAxialZyklischDruckLastTotal, but reads the tension
    ''' controls RadioButtonZAZ1 and CheckBoxZAZ1.
    ''' </summary>
    Public Sub speichernAxialZyklischZugLastTotal(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)
        If Not (Input.speichernFormat2(Me.Modellfaktor, EingabeForm.TextBoxZLZ1)) Then Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (Modellfaktor) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)

        If (EingabeForm.RadioButtonZAZ1.Checked) Then
            AxialZyklischMethod = True
        Else
            AxialZyklischMethod = False
        End If

        If (EingabeForm.CheckBoxZAZ1.Checked) Then
            AsymmetrischeWechsellast = True
        Else
            AsymmetrischeWechsellast = False
        End If

        ZugPacketTable = New List(Of List(Of Double)) 'Lastkollektive speichern
        For i As Integer = 0 To DataTable.Rows.Count - 1 Step +1
            ZugPacketTable.Add(New List(Of Double))
            For j As Integer = 0 To DataTable.Columns.Count - 1 Step +1
                ZugPacketTable(i).Add(DataTable.Rows(i)(j))
            Next
        Next

    End Sub
    ''' <summary>
    ''' Overwrites one existing element and never grows the list, so Row and Column must lie inside
    ''' the stored table's bounds.
    ''' </summary>
    Public Sub speichernAxialZyklischDruckLast(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable, ByVal Column As Integer, ByVal Row As Integer)
        DruckPacketTable(Row)(Column) = DataTable.Rows(Row)(Column)
    End Sub
    Public Sub speichernAxialZyklischZugLast(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable, ByVal Column As Integer, ByVal Row As Integer)
        ZugPacketTable(Row)(Column) = DataTable.Rows(Row)(Column)
    End Sub

    ''' <summary>
    ''' Load direction, the reverse of speichernAxialZyklischDruckLastTotal: it fills the text box,
    ''' selects a radio button, sets the check box and rebuilds the grid's DataTable from the stored
    ''' table.
    ''' </summary>
    Public Sub aktualisierenAxialZyklischDruckLastTotal(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)
        If Not (Input.aktualisierenFormat2(Modellfaktor, EingabeForm.TextBoxZLD1)) Then Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (Modellfaktor) wurde nicht richtig geladen!", MsgBoxStyle.Critical)

        ' True selects RadioButtonZAD1, the same button that speichernAxialZyklischDruckLastTotal
        ' reads as True.
        If (AxialZyklischMethod) Then
            EingabeForm.RadioButtonZAD1.Checked = True
        Else
            EingabeForm.RadioButtonZLA2.Checked = True
        End If

        If (AsymmetrischeWechsellast) Then
            EingabeForm.CheckBoxZLA1.Checked = True
        Else
            EingabeForm.CheckBoxZLA1.Checked = False
        End If

        ' With an empty table the DataTable passed in is left as it is.
        If (DruckPacketTable.Count > 0) Then
            ' Because the parameter is ByRef, the caller's variable now points to this new table,
            ' and the old table is no longer filled.
            DataTable = New System.Data.DataTable
            ' The grid's existing columns are removed so that the old column set does not stay on
            ' the grid next to the new table.
            EingabeForm.DataGridViewZLD1.Columns.Clear()
            ' The column count is taken from row 0, so every row must have at least as many
            ' elements as the header row.
            For i As Integer = 0 To DruckPacketTable(0).Count - 1 Step +1
                ' Columns added without arguments get automatic names and the String data type, so
                ' the doubles below are stored as text.
                DataTable.Columns.Add() ' Spaltenanzahl
            Next
            For i As Integer = 0 To DruckPacketTable.Count - 1 Step +1
                DataTable.Rows.Add() ' Zeilenanzahl
            Next
            For i As Integer = 0 To DruckPacketTable.Count - 1 Step +1
                For j As Integer = 0 To DruckPacketTable(0).Count - 1 Step +1
                    DataTable.Rows(i)(j) = DruckPacketTable(i)(j)
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Tension counterpart: fills TextBoxZLZ1, RadioButtonZAZ1 or RadioButtonZAZ2, CheckBoxZAZ1 and
    ''' a new table for DataGridViewZLZ1.
    ''' </summary>
    Public Sub aktualisierenAxialZyklischZugLastTotal(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)
        If Not (Input.aktualisierenFormat2(Modellfaktor, EingabeForm.TextBoxZLZ1)) Then Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (Modellfaktor) wurde nicht richtig geladen!", MsgBoxStyle.Critical)

        If (AxialZyklischMethod) Then
            EingabeForm.RadioButtonZAZ1.Checked = True
        Else
            EingabeForm.RadioButtonZAZ2.Checked = True
        End If

        If (AsymmetrischeWechsellast) Then
            EingabeForm.CheckBoxZAZ1.Checked = True
        Else
            EingabeForm.CheckBoxZAZ1.Checked = False
        End If

        If (ZugPacketTable.Count > 0) Then
            DataTable = New System.Data.DataTable
            EingabeForm.DataGridViewZLZ1.Columns.Clear()
            For i As Integer = 0 To ZugPacketTable(0).Count - 1 Step +1
                DataTable.Columns.Add() ' Spaltenanzahl
            Next
            For i As Integer = 0 To ZugPacketTable.Count - 1 Step +1
                DataTable.Rows.Add() ' Zeilenanzahl
            Next
            For i As Integer = 0 To ZugPacketTable.Count - 1 Step +1
                For j As Integer = 0 To ZugPacketTable(0).Count - 1 Step +1
                    DataTable.Rows(i)(j) = ZugPacketTable(i)(j)
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Copies one stored value back into the grid; Row and Column must be valid in both the
    ''' DataTable and the stored table.
    ''' </summary>
    Public Sub aktualisierenAxialZyklischDruckLast(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable, ByVal Column As Integer, ByVal Row As Integer)
        DataTable.Rows(Row)(Column) = DruckPacketTable(Row)(Column)
    End Sub
    Public Sub aktualisierenAxialZyklischZugLast(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable, ByVal Column As Integer, ByVal Row As Integer)
        DataTable.Rows(Row)(Column) = ZugPacketTable(Row)(Column)
    End Sub

    ''' <summary>
    ''' Builds a load history for the clicked cell from the stored table, not the grid, so the cell
    ''' must be saved first for the plot to match the grid.
    ''' </summary>
    Public Sub Druckschwelllast(ByVal EingabeForm As ProjektMaske, ByVal e As Windows.Forms.DataGridViewCell)
        Dim Fmittel As Double = 0
        Dim FmittelWerte() As Double
        Dim Faktor As Double = 0
        Dim Fzyklus() As Double

        ' Four samples per load cycle: a count of 3 gives 12, and the arrays below get 13 elements
        ' because ReDim takes the upper bound.
        Dim Zyklen As Double = Math.Abs(DruckPacketTable(e.RowIndex)(e.ColumnIndex) * 4)
        Dim Fzeitwert() As Double
        ' More than 250 cycles (over 1000 samples) are cut down to 500 samples, so 300 cycles are
        ' drawn as 125.
        If (Zyklen > 1000) Then Zyklen = 500

        ReDim Fzyklus(Zyklen)
        ReDim Fzeitwert(Zyklen)
        ReDim FmittelWerte(Zyklen)

        ' The amplitude comes from the header row of the cell's column, and the mean load from the
        ' header column of the cell's row.
        Faktor = DruckPacketTable(0)(e.ColumnIndex)
        Fmittel = DruckPacketTable(e.RowIndex)(0)

        ' The x values run from 0 to Zyklen / 4 in steps of 0.25, so the x axis counts cycles.
        For i As Integer = 0 To Zyklen Step +1
            Fzeitwert(i) = i / 4
            ' For i = 0, 1, 2, 3 the cosine is about 0, -1, 0, 1, so with mean -16000 and
            ' amplitude 1000 the samples are about -16000, -17000, -16000, -15000, one full cycle.
            Fzyklus(i) = Fmittel + Faktor * Math.Cos((Math.PI / 2) * (i + 1))
            FmittelWerte(i) = Fmittel
        Next

        ' A zero count empties the graph instead of drawing a single point.
        If (Zyklen = 0) Then
            EingabeForm.TemplateZLD1.GraphPane.CurveList.Clear()
            EingabeForm.TemplateZLD1.Refresh()
        Else
            GrafikDruckschwelllast(EingabeForm, Fzeitwert, Fzyklus, FmittelWerte)
        End If
    End Sub
    ''' <summary>
    ''' Draws two curves on TemplateZLD1 through GrafikFormat.FormatGraphik6: the constant mean load
    ''' first and then the cyclic load, both plotted over the same x values.
    ''' </summary>
    Public Sub GrafikDruckschwelllast(ByVal EingabeForm As ProjektMaske, ByVal ZyklenKurve() As Double, ByVal FzykKurve() As Double, ByVal FmittKurve() As Double)
        Dim Ueberschrift As String = "Druckschwelllast"
        Dim Legende As String
        Dim xAchse As String = "Zyklenzahlen [-]"
        Dim yAchse As String = "<--Druck/Zug--> [kN]"
        Dim FarbeKurve As System.Drawing.Color
        Dim FunktionLinie As System.Drawing.Drawing2D.DashStyle
        Dim FunktionPunkte As ZedGraph.SymbolType
        Dim FunktionMarkierung As Double

        FunktionPunkte = ZedGraph.SymbolType.None
        FunktionLinie = System.Drawing.Drawing2D.DashStyle.Solid

        ' Clearing first means only this call's two curves are shown, never curves from an earlier
        ' click.
        EingabeForm.TemplateZLD1.GraphPane.CurveList.Clear()

        ' Each curve gets a new random color on every call, so colors change from one redraw to
        ' the next.
        FarbeKurve = System.Drawing.Color.FromArgb(Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255))
        Legende = "mittlere Einwirkung"
        FunktionMarkierung = 4
        GrafikFormat.FormatGraphik6(ZyklenKurve, FmittKurve, Ueberschrift, Legende, xAchse, yAchse, FarbeKurve, FunktionPunkte, FunktionLinie, FunktionMarkierung, EingabeForm.TemplateZLD1)
        FarbeKurve = System.Drawing.Color.FromArgb(Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255))
        Legende = "zyklische Einwirkung"
        FunktionMarkierung = 0
        GrafikFormat.FormatGraphik6(ZyklenKurve, FzykKurve, Ueberschrift, Legende, xAchse, yAchse, FarbeKurve, FunktionPunkte, FunktionLinie, FunktionMarkierung, EingabeForm.TemplateZLD1)
    End Sub

    ''' <summary>
    ''' Same sampling as Druckschwelllast, but read from the tension table and drawn on
    ''' TemplateZLZ1; with the default table the mean loads are positive.
    ''' </summary>
    Public Sub Zugschwelllast(ByVal EingabeForm As ProjektMaske, ByVal e As Windows.Forms.DataGridViewCell)
        Dim Fmittel As Double = 0
        Dim FmittelWerte() As Double
        Dim Faktor As Double = 0
        Dim Fzyklus() As Double

        Dim Zyklen As Double = Math.Abs(ZugPacketTable(e.RowIndex)(e.ColumnIndex) * 4)
        Dim Fzeitwert() As Double
        If (Zyklen > 1000) Then Zyklen = 500

        ReDim Fzyklus(Zyklen)
        ReDim Fzeitwert(Zyklen)
        ReDim FmittelWerte(Zyklen)

        Faktor = ZugPacketTable(0)(e.ColumnIndex)
        Fmittel = ZugPacketTable(e.RowIndex)(0)

        For i As Integer = 0 To Zyklen Step +1
            Fzeitwert(i) = i / 4
            Fzyklus(i) = Fmittel + Faktor * Math.Cos((Math.PI / 2) * (i + 1))
            FmittelWerte(i) = Fmittel
        Next

        If (Zyklen = 0) Then
            EingabeForm.TemplateZLZ1.GraphPane.CurveList.Clear()
            EingabeForm.TemplateZLZ1.Refresh()
        Else
            GrafikZugschwelllast(EingabeForm, Fzeitwert, Fzyklus, FmittelWerte)
        End If
    End Sub
    ''' <summary>
    ''' Tension version of GrafikDruckschwelllast, drawing on TemplateZLZ1 under the title
    ''' Zugschwelllast.
    ''' </summary>
    Public Sub GrafikZugschwelllast(ByVal EingabeForm As ProjektMaske, ByVal ZyklenKurve() As Double, ByVal FzykKurve() As Double, ByVal FmittKurve() As Double)
        Dim Ueberschrift As String = "Zugschwelllast"
        Dim Legende As String
        Dim xAchse As String = "Zyklenzahlen [-]"
        Dim yAchse As String = "<--Druck/Zug--> [kN]"
        Dim FarbeKurve As System.Drawing.Color
        Dim FunktionLinie As System.Drawing.Drawing2D.DashStyle
        Dim FunktionPunkte As ZedGraph.SymbolType
        Dim FunktionMarkierung As Double

        FunktionPunkte = ZedGraph.SymbolType.None
        FunktionLinie = System.Drawing.Drawing2D.DashStyle.Solid

        EingabeForm.TemplateZLZ1.GraphPane.CurveList.Clear()

        FarbeKurve = System.Drawing.Color.FromArgb(Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255))
        Legende = "mittlere Einwirkung"
        FunktionMarkierung = 4
        GrafikFormat.FormatGraphik6(ZyklenKurve, FmittKurve, Ueberschrift, Legende, xAchse, yAchse, FarbeKurve, FunktionPunkte, FunktionLinie, FunktionMarkierung, EingabeForm.TemplateZLZ1)
        FarbeKurve = System.Drawing.Color.FromArgb(Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255), Output.RandomNumber.Next(0, 255))
        Legende = "zyklische Einwirkung"
        FunktionMarkierung = 0
        GrafikFormat.FormatGraphik6(ZyklenKurve, FzykKurve, Ueberschrift, Legende, xAchse, yAchse, FarbeKurve, FunktionPunkte, FunktionLinie, FunktionMarkierung, EingabeForm.TemplateZLZ1)
    End Sub

    '3D-Grafiken
    Public Sub GrafikDruck3dHistogramm(ByVal EingabeForm As ProjektMaske, ByVal Rotation As Integer, ByVal Inclination As Integer)
        ' The chart's series, areas and titles are cleared and rebuilt on every call, so repeated
        ' calls with new angles do not stack up.
        Dim ChartAreaP As New System.Windows.Forms.DataVisualization.Charting.ChartArea

        EingabeForm.Chart1.Series.Clear()
        EingabeForm.Chart1.ChartAreas.Clear()
        EingabeForm.Chart1.Titles.Clear()

        EingabeForm.Chart1.ChartAreas.Add(ChartAreaP)
        ' Runs over the data rows 1 to Count - 1; the i + 1 index skips the header row of
        ' amplitudes.
        For i As Integer = 0 To DruckPacketTable.Count - 2 Step +1
            Try
                ' Each series is named after its row's mean load from column 0, so the legend
                ' lists the mean loads.
                Dim SerieP As System.Windows.Forms.DataVisualization.Charting.Series = EingabeForm.Chart1.Series.Add(DruckPacketTable(i + 1)(0).ToString())
                ' Binding the whole row gives one Y point per column, column 0 included, and
                ' RemoveAt(0) below then removes the mean-load point, leaving one cycle count per
                ' amplitude column.
                SerieP.Points.DataBindY(New IEnumerable() {DruckPacketTable(i + 1)})
                ' Any exception in a row's block is swallowed and the loop goes on to the next
                ' row, so such a row shows no complete series.
                SerieP.Points.RemoveAt(0)
            Catch ex As Exception
            End Try
        Next

        ' Only legends are never cleared above, so Legends(0) must already exist on Chart1.
        EingabeForm.Chart1.Legends(0).Title = "mittlere Einwirkung Fmitt [kN]"
        EingabeForm.Chart1.Legends(0).Font = New Font("Arial", 11, FontStyle.Regular)
        EingabeForm.Chart1.Legends(0).TitleFont = New Font("Arial", 11, FontStyle.Bold)

        EingabeForm.Chart1.Titles.Add("Mehrstufen_Lastkollektiv (Druckbelastung)")
        EingabeForm.Chart1.Titles(0).Font = New Font("Arial", 12, FontStyle.Bold)

        '3D Diagramm
        EingabeForm.Chart1.ChartAreas("ChartArea1").Area3DStyle.Enable3D = True
        ' The area added above was given no name, and these lines depend on it being found as
        ' ChartArea1; Rotation and Inclination are passed through from the caller as given.
        EingabeForm.Chart1.ChartAreas("ChartArea1").Area3DStyle.Rotation = Rotation
        EingabeForm.Chart1.ChartAreas("ChartArea1").Area3DStyle.Inclination = Inclination
        EingabeForm.Chart1.ChartAreas("ChartArea1").Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        EingabeForm.Chart1.ChartAreas("ChartArea1").BackColor = Color.White
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.MinorGrid.Enabled = True
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.MinorGrid.LineColor = Color.LightGray
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.MajorTickMark.Enabled = True
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.TitleFont = New Font("Arial", 11, FontStyle.Bold)
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.TitleAlignment = StringAlignment.Center
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.Title = "Zyklenanzahl [-]"
        ' FixedCount is used for the interval of both axes, here for Y.
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.FixedCount
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.LineColor = Color.LightGray
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = True
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.TitleFont = New Font("Arial", 11, FontStyle.Bold)
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.Title = "zyklische Lastamplitude F'zyk (Serien) [-]"
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.FixedCount
        ' Vertical labels on X.
        EingabeForm.Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Angle = -90
        ' Forces the axis scales to be recalculated for the series that were just bound.
        EingabeForm.Chart1.ChartAreas("ChartArea1").RecalculateAxesScale()

    End Sub
    ''' <summary>
    ''' Tension counterpart of GrafikDruck3dHistogramm on Chart2: the same row-to-series binding
    ''' with the header point removed, the same swallowed errors and the same 3D and axis settings.
    ''' </summary>
    Public Sub GrafikZug3dHistogramm(ByVal EingabeForm As ProjektMaske, ByVal Rotation As Integer, ByVal Inclination As Integer)
        Dim ChartAreaP As New System.Windows.Forms.DataVisualization.Charting.ChartArea

        EingabeForm.Chart2.Series.Clear()
        EingabeForm.Chart2.ChartAreas.Clear()
        EingabeForm.Chart2.Titles.Clear()

        EingabeForm.Chart2.ChartAreas.Add(ChartAreaP)
        ' As for compression, the header row is skipped through the i + 1 index.
        For i As Integer = 0 To ZugPacketTable.Count - 2 Step +1
            Try
                Dim SerieP As System.Windows.Forms.DataVisualization.Charting.Series = EingabeForm.Chart2.Series.Add(ZugPacketTable(i + 1)(0).ToString())
                SerieP.Points.DataBindY(New IEnumerable() {ZugPacketTable(i + 1)})
                SerieP.Points.RemoveAt(0)
            Catch ex As Exception
            End Try
        Next

        EingabeForm.Chart2.Legends(0).Title = "mittlere Einwirkung Fmitt [kN]"
        EingabeForm.Chart2.Legends(0).Font = New Font("Arial", 11, FontStyle.Regular)
        EingabeForm.Chart2.Legends(0).TitleFont = New Font("Arial", 11, FontStyle.Bold)

        EingabeForm.Chart2.Titles.Add("Mehrstufen_Lastkollektiv (Zugbelastung)")
        EingabeForm.Chart2.Titles(0).Font = New Font("Arial", 12, FontStyle.Bold)

        '3D Diagramm
        EingabeForm.Chart2.ChartAreas("ChartArea1").Area3DStyle.Enable3D = True
        ' Also depends on the area added above being found under the name ChartArea1.
        EingabeForm.Chart2.ChartAreas("ChartArea1").Area3DStyle.Rotation = Rotation
        EingabeForm.Chart2.ChartAreas("ChartArea1").Area3DStyle.Inclination = Inclination
        EingabeForm.Chart2.ChartAreas("ChartArea1").Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        EingabeForm.Chart2.ChartAreas("ChartArea1").BackColor = Color.White
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.MinorGrid.Enabled = True
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.MinorGrid.LineColor = Color.LightGray
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.MajorTickMark.Enabled = True
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.TitleFont = New Font("Arial", 11, FontStyle.Bold)
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.TitleAlignment = StringAlignment.Center
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.Title = "Zyklenanzahl [-]"
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.FixedCount
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.MinorGrid.LineColor = Color.LightGray
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = True
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.TitleFont = New Font("Arial", 11, FontStyle.Bold)
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.Title = "zyklische Lastamplitude F'zyk (Serien) [-]"
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.FixedCount
        EingabeForm.Chart2.ChartAreas("ChartArea1").AxisX.LabelStyle.Angle = -90
        EingabeForm.Chart2.ChartAreas("ChartArea1").RecalculateAxesScale()

    End Sub

#End Region

End Class
