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
Public Class SADruckMatrix3DFmaxBerechnung
    ''' <summary>
    ''' Globale Deklaration der Klassen-Matrix
    ''' </summary>
    ''' <remarks></remarks>
    Public MatrixFmax3D As List(Of SADruckMatrixFmaxBerechnung)

    ''' <summary>
    ''' Der Konstruktor initialisiert die Klasse/Matrix.
    ''' </summary>
    ''' <remarks>Parameter - keine -> Return - keine</remarks>
    ''' <remarks>Die Klasse wird erstellt</remarks>
    Public Sub New()
        ''' <remarks>Initiealisierung der Klasse </remarks>
        ''' <remarks>Parameter - keine -> Return Klasse</remarks>
        Me.MatrixFmax3D = New List(Of SADruckMatrixFmaxBerechnung)

        ''' <remarks>Initiealisierung der Matrix </remarks>
        Me.MatrixFmax3D = New List(Of SADruckMatrixFmaxBerechnung)
    End Sub


    ''' <summary>
    ''' Hinzufügen einer Matrix in die 3D-Matrix mittels Methode 
    ''' </summary>
    ''' <param name="Nummer">Nummer der erstellten Matrix</param>
    ''' <param name="MatrixLastPacket">Lastmatrix wird an die aktuelle Matrix übergeben</param>
    ''' <remarks>Parameter - Nummer, MatrixLastPacket -> Return - keine</remarks>
    ''' <remarks>Die jeweilige Nummer wird durchgelaufen und die Vektoren werden in die Methode AddVektor übergeben</remarks>

    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixLastPacket As SADruckMatrixFmaxBerechnung)
        ''' <remarks> Deklaration der benötigten Variablen </remarks>

        Dim i As Integer


        ''' <remarks>Füllen der Vektoren in die Matrix, solange i kleiner gleich der Nummer ist </remarks>
        For i = 0 To Nummer - 1
            ' The argument is cloned for every layer, and this Clone ignores the argument's
            ' values. Each layer is a separate all-zero matrix with the shape of the current
            ' DruckPacketTable. A Nummer of zero or less adds nothing.
            addMatrix(MatrixLastPacket)
        Next

    End Sub

    ''' <summary>
    ''' Hinzufügen einer Matrix in die 3D-Matrix mittels Liste und Methode 
    ''' </summary>
    ''' <param name="MatrixLastPacket">Lastmatrix wird an die aktuelle Matrix übergeben</param>
    ''' <remarks>Parameter - MatrixLastPacket -> Return - keine</remarks>
    ''' <remarks>Der Vektor VektorLastPacket wird an die 3D-BelastungsListe MatrixFmax3D addiert</remarks>
    Public Sub addMatrix(ByVal MatrixLastPacket As SADruckMatrixFmaxBerechnung)

        ''' <remarks>Hinzufügen der entsprechenden Matrix zur globalen 3D-Belastungsliste</remarks>
        Me.MatrixFmax3D.Add(CType(MatrixLastPacket.Clone(), SADruckMatrixFmaxBerechnung))
    End Sub

    ''' <summary>
    ''' Gibt die Matrix mit der übergebenen Nummer zurück
    ''' </summary>
    ''' <param name="Nummber">Nummer der Matrix</param>
    ''' <returns>Die Matrix an der Stelle Nummber</returns>
    Public Function getMatrix(ByVal Nummber As Integer) As SADruckMatrixFmaxBerechnung
        ' Nummber is zero-based. An index outside the list throws ArgumentOutOfRangeException from
        ' the List indexer.
        Return Me.MatrixFmax3D(Nummber)
    End Function

    ''' <summary>
    ''' 3D_Matrix_Fmax anzahl_Matrizen wird ausgelesen 
    ''' </summary>
    ''' <returns>Die Anzahl der Matrizen wird wiedergegeben</returns>
    ''' <remarks>Parameter - keine -> Return anzahl_Matrizen</remarks>
    ''' <remarks>Die Anzahl der Matrizen wird wiedergegeben</remarks>
    Public Function Count() As Integer
        ''' <remarks>Layerzahl der Matrizen zählen und rückgabe der Zahl</remarks>
        Return Me.MatrixFmax3D.Count
    End Function

    ''' <summary>
    ''' 3D_Matrix_Fmax wird gelöscht
    ''' </summary>
    ''' <remarks>Parameter - keine -> Return - keine</remarks>
    ''' <remarks>Die Matrix wird gelöscht, um für neue Werte wieder einsetzbar zu sein</remarks>
    Public Sub removeAll()
        ''' <remarks>Komplette Matrix wird mit der Initialiesierung entfernt</remarks>
        Me.MatrixFmax3D = New List(Of SADruckMatrixFmaxBerechnung)
    End Sub

    ''' <summary>
    ''' Layer i is computed with element i of the capacity vector, so the list must hold at least
    ''' statischeTragfaehigkeit.length layers, each shaped like DruckPacketTable. Each layer depends
    ''' only on its own index, so running from the last layer to the first gives the same result as
    ''' a forward loop.
    ''' </summary>
    Public Sub getFmax3DMatrix(ByVal statischeTragfaehigkeit As Vector)

        ''' <remarks>Deklaration der benötigten Variablen </remarks>
        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim i As Integer

        'hole erste Matrix die i Matrizen
        For i = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' The packet table must be copied into the layer first. getFmaxMatrix reads the header
            ' row, the header column and the cycle counts from the layer itself and overwrites the
            ' inner cells. Without the copy it would read zeros or the results of an earlier run.
            MatrixFmax3D(i).CopyMatrix(lastPacket)
            ' The capacity value for the depth at index i goes with the layer at the same index.
            getFmaxMatrix(statischeTragfaehigkeit.getElement(i), MatrixFmax3D(i))
        Next
    End Sub

    ''' <summary>
    ''' Druck_Fmax wird aus der Druckmatrix für Fmax benötigt
    ''' </summary>
    ''' <param name="statischeTragfaehigkeit">Druck_statische_Traafähigkeit wird übergeben</param>
    ''' <param name="MatrixFmax">Matrix, in die die Werte von Fmax eingetragen werden</param>
    ''' <remarks>Parameter - statischeTragfaehigkeit, MatrixFmax -> Return - keine</remarks>
    ''' <remarks>Druck_Fmax wird berechnet und in die Matrix eingetragen</remarks>
    Public Sub getFmaxMatrix(ByVal statischeTragfaehigkeit As Double, ByVal MatrixFmax As SADruckMatrixFmaxBerechnung)

        ''' <remarks>Deklaration der benötigten Variablen </remarks>
        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim zeile, spalte As Integer

        ''' <remarks>Lastmatrix durchlaufen</remarks>
        For zeile = 1 To MatrixFmax.countRow - 1
            For spalte = 1 To MatrixFmax.countColumn - 1

                ''' <remarks>Werte von Fmax den ertsprechenden Zeilen und spalten zuordnen</remarks>
                MatrixFmax.setElement(getFmax(statischeTragfaehigkeit, MatrixFmax.getElement(zeile, 0), MatrixFmax.getElement(0, spalte), MatrixFmax.getElement(zeile, spalte)), zeile, spalte)
                ''' <remarks>Durchlaufen der 1. Spalte</remarks>
            Next
        Next

    End Sub

    ''' <summary>
    ''' Tabelle Fmax Druck wird erstellt
    ''' </summary>
    ''' <param name="EingabeForm">Eingabeformular wird übergeben</param>
    ''' <param name="DataTable">Datatable im Dialog (mittels Pointer)</param>
    ''' <remarks>Parameter - EingabeForm, DataTable -> Return - DataTable (Pointer)</remarks>
    ''' <remarks>Die Tabelle wird mit der Matrix gefüllt, in der ersten Zelle steht die Tiefe</remarks>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        ''' <remarks>Deklaration der benötigten Variablen </remarks>
        Dim VektorTiefe As Vector = Input.PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        ' With no layers, DataTable is left exactly as the caller passed it. Otherwise
        ' NummerTabelle must be a valid layer index.
        If Me.MatrixFmax3D.Count > 0 Then
            ' Tabelle initialisieren
            DataTable = New DataTable

            Dim spalte, zeile As Integer

            ' The table has the same shape as the matrix, unlike the transposed Reihenfolge and
            ' SchadenAkkumulation tables.
            For spalte = 0 To MatrixFmax3D(NummerTabelle).countColumn - 1
                ' Spalte in DataTable einfügen
                DataTable.Columns.Add()
            Next spalte
            For zeile = 0 To MatrixFmax3D(NummerTabelle).countRow - 1
                ' Zeile in DataTable einfügen
                DataTable.Rows.Add()
            Next zeile

            Dim i, j As Integer

            For i = 0 To MatrixFmax3D(NummerTabelle).countRow - 1
                For j = 0 To MatrixFmax3D(NummerTabelle).countColumn - 1
                    ' The columns are added without a type, so each Double is stored as text.
                    DataTable.Rows(i)(j) = MatrixFmax3D(NummerTabelle).getElement(i, j)
                Next
            Next

            ' The top-left header cell is overwritten with the depth label, so NummerTabelle must
            ' also be a valid index into TiefeZVector.
            DataTable.Rows(0)(0) = "Tiefe = " & VektorTiefe.getElement(NummerTabelle).ToString
        End If
    End Sub

    ''' <summary>
    ''' F_max wird aus den Druckkomponenten berechnet
    ''' </summary>
    ''' <param name="Rult">REQ_Ultimate wird übergeben</param>
    ''' <param name="Fmitt">D_Mittel wird übergeben</param>
    ''' <param name="Fzykl">D_Zyklisch wird übergeben</param>
    ''' <param name="Ni">Nummer_wieder_auftreten wird übergeben</param>
    ''' <returns>F_max wird an die entsprechende Zelle der Matrix übergeben</returns>
    ''' <remarks>Parameter - Req_Ult, F_mitt, F_zykl -> Return - F_max</remarks>
    Public Function getFmax(ByVal Rult As Double, ByVal Fmitt As Double, ByVal Fzykl As Double, ByVal Ni As Double) As Double
        ''' <remarks>Deklaration der benötigten Variablen </remarks>
        Dim Druck_X_zyk, Druck_X_Damage, Druck_Damage, Druck_Fmax As Double
        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        ''' <remarks>Formel zur Berechnung des Damage-Wertes</remarks>
        ''' <remarks>die Eingangswerte bzw. Formeln -> siehe Eingabe-Klasse/Deklaration</remarks>
        Druck_X_Damage = SAVersagenLastzyklenDamage.getVersagenLastzyklen(AsymmetrischeZugwechsellast.getDruckXmitt(Fmitt, Fzykl, Rult), AsymmetrischeZugwechsellast.getDruckX_zyk(Fmitt, Fzykl, Rult))
        ' Druck_X_Damage is computed from the two ratios built from Fmitt, Fzykl and Rult.
        ' getDamage then combines it with the cycle count Ni taken from the cell.
        Druck_Damage = SAVersagenLastzyklenDamage.getDamage(Ni, Druck_X_Damage)
        Druck_Fmax = SAVersagenLastzyklenDamage.getDruckFmax(Fmitt, Fzykl)
        ' The result is (Rult - Druck_Fmax) * Druck_Damage. For example, Rult 1000, Druck_Fmax 600
        ' and Druck_Damage 0.2 give 80. If Druck_Fmax exceeds Rult the result is negative, and a
        ' NaN Rult gives NaN.
        Druck_X_zyk = (Rult - Druck_Fmax) * Druck_Damage

        ' The value returned is Druck_X_zyk, not Druck_Fmax.
        Return Druck_X_zyk
    End Function

End Class
