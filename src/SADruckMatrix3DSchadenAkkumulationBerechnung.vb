''' <summary>
''' Die Klasse speichert die erforderlichen Ergebnisse der Matrix - Methode, um somit die Berechnung der SADruckDamage und SADruckFatigue Klasse zu ermöglichen.  
''' </summary>
''' <remarks>Die Klasse unterteilt sich in</remarks>
''' <remarks>TragReduktion3D  |--- MatrixTragReduktion</remarks>
''' <remarks>SADruckMatrix3DFmax |--- MatrixFmax3D </remarks>
''' <remarks>SADruckMatrix3DReihenfolge |--- MatrixReihenfolge3D</remarks>
''' <remarks>SADruckMatrix3DSchadenAkkuluation |--- Matrix3DSchadenAkkumulation</remarks>
''' <remarks>MatrixTragReduktionBerechung: Pfahl- und Anzahl dimensional</remarks>
''' <remarks>SADruckMatrix3DFmaxBerechung: (Anzahl x Pfahl x Anzahl dimensional) für Fmax</remarks>
''' <remarks>SADruckMatrix3DReihenfolgeBerechung: (Anzahl x Pfahl x Anzahl dimensional) für Reihenfolge und Last</remarks>
''' <remarks>SADruckMatrix3DSchadenAkkumulationBerechung: (Anzahl x Pfahl x Anzahl dimensional) für Schadensakkumulation</remarks>
<Serializable()>
Public Class SADruckMatrix3DSchadenAkkumulationBerechnung
    ''' <summary>
    ''' Globale Deklaration der Klassen-Matrix
    ''' </summary>
    ''' <remarks></remarks>
    Public Matrix3DSchadenAkkumulation As List(Of SADruckMatrixSchadenAkkumulationBerechnung)

    ''' <summary>
    ''' Der Konstruktor initialisiert die Klasse/Matrix.
    ''' </summary>
    ''' <remarks>Parameter - keine -> Return - keine</remarks>
    ''' <remarks>Die Klasse wird erstellt</remarks>
    Public Sub New()
        ''' <remarks>Initiealisierung der Klasse </remarks>
        ''' <remarks>Parameter - keine -> Return Klasse</remarks>
        Me.Matrix3DSchadenAkkumulation = New List(Of SADruckMatrixSchadenAkkumulationBerechnung)

        ''' <remarks>Initiealisierung der Matrix </remarks>
        Me.Matrix3DSchadenAkkumulation = New List(Of SADruckMatrixSchadenAkkumulationBerechnung)
    End Sub

    ''' <summary>
    ''' Hinzufügen einer Matrix in die 3D-Matrix mittels Methode 
    ''' </summary>
    ''' <param name="Nummer">Nummer der erstellten Matrix</param>
    ''' <param name="MatrixSchadenAkkumulation">Lastmatrix wird an die aktuelle Matrix übergeben</param>
    ''' <remarks>Parameter - Nummer, MatrixSchadenAkkumulation -> Return - keine</remarks>
    ''' <remarks>Die jeweilige Nummer wird durchgelaufen und die Vektoren werden in die Methode AddVektor übergeben</remarks>

    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixSchadenAkkumulation As SADruckMatrixSchadenAkkumulationBerechnung)
        ''' <remarks> Deklaration der benötigten Variablen </remarks>

        Dim i As Integer


        ''' <remarks>Füllen der Vektoren in die Matrix, solange i kleiner gleich der Nummer ist </remarks>
        For i = 0 To Nummer - 1
            ' Every layer is a Clone of the same argument. A Nummer of zero or less adds nothing.
            addMatrix(MatrixSchadenAkkumulation)
        Next

    End Sub

    ''' <summary>
    ''' Hinzufügen einer Matrix in die 3D-Matrix mittels Liste und Methode 
    ''' </summary>
    ''' <param name="MatrixSchadenAkkumulation">Lastmatrix wird an die aktuelle Matrix übergeben</param>
    ''' <remarks>Parameter - MatrixSchadenAkkumulation -> Return - keine</remarks>
    ''' <remarks>Die Matrix wird an die 3D-BelastungsListe Matrix3DSchadenAkkumulation addiert</remarks>
    Public Sub addMatrix(ByVal MatrixSchadenAkkumulation As SADruckMatrixSchadenAkkumulationBerechnung)

        ''' <remarks>Hinzufügen der entsprechenden Matrix zur globalen 3D-Belastungsliste</remarks>
        Me.Matrix3DSchadenAkkumulation.Add(CType(MatrixSchadenAkkumulation.Clone(), SADruckMatrixSchadenAkkumulationBerechnung))
    End Sub

    ''' <summary>
    ''' Gibt die Matrix mit der übergebenen Nummer zurück
    ''' </summary>
    ''' <param name="Nummber">Nummer der Matrix</param>
    ''' <returns>Die Matrix an der Stelle Nummber</returns>
    Public Function getMatrix(ByVal Nummber As Integer) As SADruckMatrixSchadenAkkumulationBerechnung
        ' Nummber is zero-based. An index outside the list throws ArgumentOutOfRangeException from
        ' the List indexer.
        Return Me.Matrix3DSchadenAkkumulation(Nummber)
    End Function

    ''' <summary>
    ''' 3D_Matrix_SchadenAkkumulation anzahl_Matrizen wird ausgelesen 
    ''' </summary>
    ''' <returns>Die Anzahl der Matrizen wird wiedergegeben</returns>
    ''' <remarks>Parameter - keine -> Return anzahl_Matrizen</remarks>
    ''' <remarks>Die Anzahl der Matrizen wird wiedergegeben</remarks>
    Public Function Count() As Integer
        ''' <remarks>Layerzahl der Matrizen zählen und rückgabe der Zahl</remarks>
        Return Me.Matrix3DSchadenAkkumulation.Count
    End Function

    ''' <summary>
    ''' 3D_Matrix_SchadenAkkumulation wird gelöscht
    ''' </summary>
    ''' <remarks>Parameter - keine -> Return - keine</remarks>
    ''' <remarks>Die Matrix wird gelöscht, um für neue Werte wieder einsetzbar zu sein</remarks>
    Public Sub removeAll()
        ''' <remarks>Komplette Matrix wird mit der Initialiesierung entfernt</remarks>
        Me.Matrix3DSchadenAkkumulation = New List(Of SADruckMatrixSchadenAkkumulationBerechnung)
    End Sub

    ''' <summary>
    ''' The Reihenfolge layers must already be sorted for every index below
    ''' statischeTragfaehigkeit.length, and this list needs at least that many layers.
    ''' </summary>
    Public Sub getDruck3DSchadenAkkumulation(ByVal statischeTragfaehigkeit As Vector, ByVal MatrixReihenfolge As SADruckMatrix3DReihenfolgeBerechnung)
        Dim i As Integer

        'hole erste Matrix die i Matrizen
        For i = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' The capacity at index i is paired with the sorted layer at the same index, so both
            ' lists must follow the same depth order.
            Me.Matrix3DSchadenAkkumulation(i).getSchadenAkkumulation(statischeTragfaehigkeit.getElement(i), MatrixReihenfolge.getMatrix(i))
        Next
    End Sub

    ''' <summary>
    ''' Tabelle der Schadenakkumulation Druck wird erstellt
    ''' </summary>
    ''' <param name="EingabeForm">Eingabeformular wird übergeben</param>
    ''' <param name="DataTable">Datatable im Dialog (mittels Pointer)</param>
    ''' <remarks>Parameter - EingabeForm, DataTable -> Return - DataTable (Pointer)</remarks>
    ''' <remarks>Die Tabelle wird mit der transponierten Matrix gefüllt und somit baut sich Tabelle - Schadenakkumulation Druck auf</remarks>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        ' With no layers, DataTable is left exactly as the caller passed it.
        If Me.Matrix3DSchadenAkkumulation.Count > 0 Then
            ' Tabelle initialisieren
            DataTable = New DataTable

            Dim spalte, zeile As Integer

            ' The table is transposed, with one table row per matrix column.
            For spalte = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countColumn - 1
                ' Zeile in DataTable einfügen (eine pro Matrixspalte)
                DataTable.Rows.Add()
            Next spalte
            ' There is one table column per matrix row.
            For zeile = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countRow - 1
                ' Spalte in DataTable einfügen (eine pro Matrixzeile)
                DataTable.Columns.Add()
            Next zeile

            Dim i, j As Integer

            For i = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countRow - 1
                For j = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countColumn - 1
                    ' The indices are swapped because of the transposition, so (i, j) in the
                    ' matrix lands in row j, column i.
                    DataTable.Rows(j)(i) = Matrix3DSchadenAkkumulation(NummerTabelle).getElement(i, j)
                Next
            Next


        End If
    End Sub

End Class
