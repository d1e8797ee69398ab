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
Public Class SADruckMatrix3DReihenfolgeBerechnung
    ''' <summary>
    ''' Globale Deklaration der Klassen-Matrix
    ''' </summary>
    ''' <remarks></remarks>
    Public MatrixReihenfolge3D As List(Of SADruckMatrixReihenfolgeBerechnung)

    ''' <summary>
    ''' Der Konstruktor initialisiert die Klasse/Matrix.
    ''' </summary>
    ''' <remarks>Parameter - keine -> Return - keine</remarks>
    ''' <remarks>Die Klasse wird erstellt</remarks>
    Public Sub New()
        ''' <remarks>Initiealisierung der Klasse </remarks>
        ''' <remarks>Parameter - keine -> Return Klasse</remarks>
        Me.MatrixReihenfolge3D = New List(Of SADruckMatrixReihenfolgeBerechnung)

        ''' <remarks>Initiealisierung der Matrix </remarks>
        Me.MatrixReihenfolge3D = New List(Of SADruckMatrixReihenfolgeBerechnung)
    End Sub


    ''' <summary>
    ''' Hinzufügen einer Matrix in die 3D-Matrix mittels Methode 
    ''' </summary>
    ''' <param name="Nummer">Nummer der erstellten Matrix</param>
    ''' <param name="MatrixReihenfolge">Lastmatrix wird an die aktuelle Matrix übergeben</param>
    ''' <remarks>Parameter - Nummer, MatrixReihenfolge -> Return - keine</remarks>
    ''' <remarks>Die jeweilige Nummer wird durchgelaufen und die Vektoren werden in die Methode AddVektor übergeben</remarks>

    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixReihenfolge As SADruckMatrixReihenfolgeBerechnung)
        ''' <remarks> Deklaration der benötigten Variablen </remarks>

        Dim i As Integer


        ''' <remarks>Füllen der Vektoren in die Matrix, solange i kleiner gleich der Nummer ist </remarks>
        For i = 0 To Nummer - 1
            ' Clone ignores the argument and always returns a fresh 4 x 1 zero matrix. Every layer
            ' therefore starts with one column and is independent of the others.
            addMatrix(MatrixReihenfolge)
        Next

    End Sub

    ''' <summary>
    ''' Hinzufügen einer Matrix in die 3D-Matrix mittels Liste und Methode 
    ''' </summary>
    ''' <param name="MatrixReihenfolge">Lastmatrix wird an die aktuelle Matrix übergeben</param>
    ''' <remarks>Parameter - MatrixReihenfolge -> Return - keine</remarks>
    ''' <remarks>Der Vektor VektorLastPacket wird an die 3D-BelastungsListe MatrixReihenfolge3D addiert</remarks>
    Public Sub addMatrix(ByVal MatrixReihenfolge As SADruckMatrixReihenfolgeBerechnung)

        ''' <remarks>Hinzufügen der entsprechenden Matrix zur globalen 3D-Belastungsliste</remarks>
        Me.MatrixReihenfolge3D.Add(CType(MatrixReihenfolge.Clone(), SADruckMatrixReihenfolgeBerechnung))
    End Sub

    ''' <summary>
    ''' Gibt die Matrix mit der übergebenen Nummer zurück
    ''' </summary>
    ''' <param name="Nummber">Nummer der Matrix</param>
    ''' <returns>Die Matrix an der Stelle Nummber</returns>
    Public Function getMatrix(ByVal Nummber As Integer) As SADruckMatrixReihenfolgeBerechnung
        ' Nummber is zero-based. An index outside the list throws ArgumentOutOfRangeException from
        ' the List indexer.
        Return Me.MatrixReihenfolge3D(Nummber)
    End Function

    ''' <summary>
    ''' 3D_Matrix_Reihenfolge anzahl_Matrizen wird ausgelesen 
    ''' </summary>
    ''' <returns>Die Anzahl der Matrizen wird wiedergegeben</returns>
    ''' <remarks>Parameter - keine -> Return anzahl_Matrizen</remarks>
    ''' <remarks>Die Anzahl der Matrizen wird wiedergegeben</remarks>
    Public Function Count() As Integer
        ''' <remarks>Layerzahl der Matrizen zählen und rückgabe der Zahl</remarks>
        Return Me.MatrixReihenfolge3D.Count
    End Function

    ''' <summary>
    ''' 3D_Matrix_Reihenfolge wird gelöscht
    ''' </summary>
    ''' <remarks>Parameter - keine -> Return - keine</remarks>
    ''' <remarks>Die Matrix wird gelöscht, um für neue Werte wieder einsetzbar zu sein</remarks>
    Public Sub removeAll()
        ''' <remarks>Komplette Matrix wird mit der Initialiesierung entfernt</remarks>
        Me.MatrixReihenfolge3D = New List(Of SADruckMatrixReihenfolgeBerechnung)
    End Sub

    ''' <summary>
    ''' The Fmax layers must already hold their computed values, and both lists need at least
    ''' statischeTragfaehigkeit.length layers. Layer i is sorted from Fmax layer i only.
    ''' </summary>
    Public Sub getDruck3DReihenfolge(ByVal statischeTragfaehigkeit As Vector, ByVal Matrix As SADruckMatrix3DFmaxBerechnung)

        ''' <remarks>Deklaration der benötigten Variablen </remarks>
        Dim i As Integer

        'hole erste Matrix die i Matrizen
        For i = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' The layer must be fresh, with one column as created by Clone. Only the first cell
            ' overwrites that column and every later cell is inserted, so a second call without
            ' removeAll and add3DMatrix adds all entries again.
            Me.MatrixReihenfolge3D(i).getDruckReihenfolge(Matrix.getMatrix(i))
        Next
    End Sub


    ''' <summary>
    ''' Tabelle Lastreihenfolge Druck wird erstellt
    ''' </summary>
    ''' <param name="EingabeForm">Eingabeformular wird übergeben</param>
    ''' <param name="DataTable">Datatable im Dialog (mittels Pointer)</param>
    ''' <remarks>Parameter - EingabeForm, DataTable -> Return - DataTable (Pointer)</remarks>
    ''' <remarks>Die Tabelle wird mit der transponierten Matrix gefüllt und somit baut sich Tabelle - Lastreihenfolge Druck auf</remarks>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        ' With no layers, DataTable is left exactly as the caller passed it.
        If Me.MatrixReihenfolge3D.Count > 0 Then
            ' Tabelle initialisieren
            DataTable = New DataTable

            Dim spalte, zeile As Integer

            ' The table is transposed, with one table row per matrix column, i.e. per sorted
            ' entry. A 4 x 12 matrix gives 12 rows.
            For spalte = 0 To MatrixReihenfolge3D(NummerTabelle).countColumn - 1
                ' Zeile in DataTable einfügen (eine pro Matrixspalte)
                DataTable.Rows.Add()
            Next spalte
            ' There is one table column per matrix row. These are the four rows: value, packet row
            ' index, packet column index and packet count.
            For zeile = 0 To MatrixReihenfolge3D(NummerTabelle).countRow - 1
                ' Spalte in DataTable einfügen (eine pro Matrixzeile)
                DataTable.Columns.Add()
            Next zeile

            Dim i, j As Integer

            For i = 0 To MatrixReihenfolge3D(NummerTabelle).countRow - 1
                For j = 0 To MatrixReihenfolge3D(NummerTabelle).countColumn - 1
                    ' The indices are swapped because of the transposition, so (i, j) in the
                    ' matrix lands in row j, column i.
                    DataTable.Rows(j)(i) = MatrixReihenfolge3D(NummerTabelle).getElement(i, j)
                Next
            Next

        End If
    End Sub

End Class
