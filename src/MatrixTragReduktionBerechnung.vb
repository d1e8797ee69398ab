''' <summary>
''' Die Klasse speichert die erforderlichen Ergebnisse der Matrix - Methode, um somit die Berechnung der SADruckDamage, SADruckFatigue, SAZugDamage und SAZugFatigue Klasse zu ermöglichen.  
''' </summary>
''' <remarks>Die Klasse unterteilt sich in</remarks>
''' <remarks>TragReduktion3D  |--- MatrixTragReduktion    </remarks>
''' <remarks>Druck            |--- Fmax, Reihenfolge, Schadenakkumulation </remarks>
''' <remarks>Zug              |--- Fmax, Reihenfolge, Schadenakkumulation </remarks>
''' <remarks>MatrixTragReduktionBerechung: Pfahl- und Anzahl dimensional</remarks>
''' <remarks>SADruckMatrix3DFmaxBerechung: (Anzahl x Pfahl x Anzahl dimensional) für Fmax</remarks>
''' <remarks>SADruckMatrix3DReihenfolgeBerechung: (Anzahl x Pfahl x Anzahl dimensional) für Reihenfolge und Last</remarks>
''' <remarks>SADruckMatrix3DSchadenAkkumulationBerechung: (Anzahl x Pfahl x Anzahl dimensional) für Schadensakkumulation</remarks>
<Serializable()>
Public Class MatrixTragReduktionBerechnung
    ''' <summary>
    ''' Globale Deklaration der TragReduktionMatrix
    ''' </summary>
    ''' <remarks></remarks>
    Public MatrixTragReduktion As List(Of List(Of Double))
    ' Speicherung der reduzierten Tragfähigkeit bei Last
    ' oder der Tragfähiugkeitsmatrix ohne Lastbetrachtung
    ' Spaltenorganisiert

    ''' <summary>
    ''' Konstruktor der Klasse MatrixTragReduktionBerechnung
    ''' </summary>
    ''' <remarks>Im Konstruktor wird die Matrix erstellt.</remarks>
    ''' <param name="row">Die Anzahl der Zeilen muss übergeben werden.</param>
    ''' <param name="column">Die Anzahl der Spalten muss übergeben werden.</param>
    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        ' Parameter enthalten die Anzahl an ConcreteInput Elementen

        ' Deklaration erforderlicher Variablen
        Dim i As Integer
        Dim j As Integer

        ' Instanzierung der Liste
        Me.MatrixTragReduktion = New List(Of List(Of Double))

        ' Passen der Anzahl Elemente der 2. Liste zur Anzahl der ADruckStatic Elemente
        For i = 0 To row - 1
            ' Füge 2. Ebene der Liste ein
            Me.MatrixTragReduktion.Add(New List(Of Double))

            ' Every row gets the same number of columns, which countColumn relies on when it reads
            ' only row 0.
            For j = 0 To column - 1
                ' füge ein Element (0.0) in die jeweilige Liste ein
                Me.MatrixTragReduktion(i).Add(0.0)
            Next

        Next

    End Sub


    ''' <summary>
    ''' Funktion fragt Spalten- und Zellenanzahl der Matrix ab und gibt diese zurück, um neue Elemente anzufügen
    ''' </summary>
    ''' <remarks sort="Nach Zeilenanzahl">Zeilenanzahl</remarks>
    ''' <remarks sort="Nach Spaltenanzahl">Spaltenanzahl</remarks>
    Public Function countRow() As Integer
        Return MatrixTragReduktion.Count
    End Function
    Public Function countColumn() As Integer
        ' The width is read from row 0, so a matrix without rows throws here.
        Return MatrixTragReduktion(0).Count
    End Function


    ''' <summary>
    ''' Routine kopiert die Werte aus dem Vektor CopyVector in die jeweilige Spalte Column der Matrix
    ''' </summary>
    ''' <param name="Column">Spaltenanzahl</param>
    ''' <param name="CopyVector">Vektor, der die zu kopierenden Werte enthält</param>
    ''' <remarks>Funktion muss noch überprüft werden; wird Funktion benötigt?</remarks>

    Public Sub CopyVector(ByVal Column As Integer, ByVal CopyVector As Vector)
        ' Definition der Laufvariablen
        Dim i As Integer

        For i = 0 To MatrixTragReduktion.Count - 1

            ' Row i receives element i, so the vector needs at least as many elements as the
            ' matrix has rows.
            MatrixTragReduktion(i)(Column) = CopyVector.getElement(i)

        Next

    End Sub

    ''' <summary>
    ''' Funktion fragt den Wert aus der jeweiligen Spalte und Zeile ab, um bei der Berechung zu sehen welche Last an welcher Stelle
    ''' </summary>
    ''' <param name="row">Zeilenanzahl</param>
    ''' <param name="column">Spaltenanzahl</param>
    ''' <returns>value</returns>
    ''' <remarks>Gibt den jeweiligen Wert aus der Zeile und Spalte wieder</remarks>
    Public Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        ' Wert zurückgeben
        Return MatrixTragReduktion(row)(column)
    End Function
    ''' <summary>
    ''' Funktion setzt den Wert in die jeweilige Spalte und Zeile , um bei der Berechung zu sehen welche Last an welcher Stelle
    ''' </summary>
    ''' <param name="row">Zeilenanzahl</param>
    ''' <param name="column">Spaltenanzahl</param>
    ''' <param name="value">Wert</param>
    ''' <remarks>Setzt den jeweiligen Wert in die Zeile und Spalte ein</remarks>
    Public Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        ' Wert eintragen
        MatrixTragReduktion(row)(column) = value
        Return True
    End Function
    ''' <summary>
    ''' Routine fügt den Vektor AddStaticVector an die Spalte der Tragfähigkeitsmatrix MatrixTragReduktion
    ''' bei Spaltennummer Column
    ''' </summary>
    ''' <param name="Column">Integer die Spaltenanzahl</param>
    ''' <param name="AddVector">Vektor, der die zu addierenden Elemente enthält</param>
    ''' <remarks>Die MatrixTragReduktion wird in die entsprechende Spalte addiert.Die Funktion muss überprüft werden, denn ich denke, dass Vektoren bereits die erforderliche Vektoraddition vornehmen.</remarks>
    Public Sub AddVector(ByVal Column As Integer, ByVal AddVector As Vector)
        ' Rows and vector elements are paired from the end. With 4 rows and a vector of length 4,
        ' row 3 gets element 3. A longer vector leaves its first elements unused.
        Dim i As Integer = AddVector.length - 1
        Dim j As Integer

        ' i-Elemente in den Vektor einfügen
        For j = MatrixTragReduktion.Count - 1 To 0 Step -1

            ' The new value is the vector element plus the old content of Column in the same row.
            MatrixTragReduktion(j)(Column) = AddVector.getElement(i) + MatrixTragReduktion(j)(Column)
            i = i - 1

        Next

    End Sub

    ''' <summary>
    ''' Funktion filtert die jeweilige Spalte heraus
    ''' </summary>
    ''' <param name="column">Integer, der die Spalte aufzeigt</param>
    ''' <returns>VecktorSpeicher</returns>
    ''' <remarks>Die Matrix filtert die Spalte heraus und buildet den Vektor wieder auf</remarks>
    Public Function getColumn(ByVal column As Integer) As List(Of Double)
        ' Deklaration erforderlicher Variablen
        Dim i As Integer
        Dim VektorSpeicher As New List(Of Double)

        ' The values are copied into a new list, so changing the returned list does not change the
        ' matrix.
        For i = 0 To Me.MatrixTragReduktion.Count - 1
            VektorSpeicher.Add(Me.MatrixTragReduktion(i)(column))
        Next

        Return VektorSpeicher
    End Function

    ''' <summary>
    ''' Funktion fügt Nummern ein, beginnend mit 1 in die erste Spalte der Matrix ein
    ''' </summary>
    ''' <param name="Vector">Vector wird übergeben, um die Höhe des Losfix-Vektors zu bekommen</param>
    ''' <remarks>Durchlaufen der Matrix bis zur Länge des losfix-Vektors und bei 0 beginnend zählend die Nummern in die erste Spalte eintragen.</remarks>
    Public Sub getNummer(ByVal Vector As Vector)
        Dim i As Integer

        'Nummern hochzählend eintragen -> 1 bis Vectorgröße
        For i = 1 To Vector.length
            ' Column 0 receives 1-based numbers, so a vector of length 3 writes 1, 2 and 3 into
            ' rows 0 to 2. A vector longer than the row count throws ArgumentOutOfRangeException.
            MatrixTragReduktion(i - 1)(0) = CDbl(i)
        Next

    End Sub

    ''' <summary>
    ''' Funktion fügt in die Tragfähigkeitsmatrix die Zugkomponente mit den jeweiligen Werten für einen Plug-Vorgang ein
    ''' </summary>
    ''' <param name="statischeTragfaehigkeitPlug">Der GRuppenvektor der statischen Tragfähigkeit für einen Plug-Vorgang wird übergeben</param>
    ''' <returns>Der berechnete Wert wird in die PSTR4 eingetragen</returns>
    ''' <remarks>Es wird die eigentliche Zugkomponente an die Zug-Spalte der Matrix MatrixTragReduktion übergeben</remarks>
    Public Sub getTragfaehigketiFinalZugPlug(ByVal statischeTragfaehigkeitPlug As Vector)
        ' Deklaration erforderlicher Variablen
        Dim i As Integer

        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        ' Column 3 becomes the capacity minus the load in column 2. For example, 1200 - 800 gives
        ' 400, and equal values give 0. A smaller capacity, or a NaN, fails the comparison and
        ' stores NaN. The matrix needs at least 8 columns for the three methods.
        For i = statischeTragfaehigkeitPlug.length - 1 To 0 Step -1
            ' Fallunterscheidung, ob die zugang. stat. Traglast ausreicht das Ultimate-limit zu übertragen
            If (statischeTragfaehigkeitPlug.getElement(i) >= Me.MatrixTragReduktion(i)(2)) Then
                ' Rechnung durchführen und eintragen
                Me.MatrixTragReduktion(i)(3) = statischeTragfaehigkeitPlug.getElement(i) - Me.MatrixTragReduktion(i)(2)
            Else
                ' Tragfähigkeit ist zu klein
                Me.MatrixTragReduktion(i)(3) = Double.NaN
            End If
        Next
    End Sub

    ''' <summary>
    ''' Funktion fügt in die Tragfähigkeitsmatrix die Druckkomponente mit den jeweiligen Werten für einen Plug-Vorgang ein
    ''' </summary>
    ''' <param name="statischeTragfaehigkeitPlug">Der GRuppenvektor der statischen Tragfähigkeit für einen Plug-Vorgang wird übergeben</param>
    ''' <returns>Der berechnete Wert wird in die PSTR4 eingetragen</returns>
    ''' <remarks>Es wird die eigentliche Druckkomponente an die Druck-Spalte der Matrix MatrixTragReduktion übergeben</remarks>
    Public Sub getTragfaehigketiFinalDruckPlug(ByVal statischeTragfaehigkeitPlug As Vector)
        ' Deklaration erforderlicher Variablen
        Dim i As Integer

        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable

        ' This is the same rule for compression with plug: column 5 is the capacity minus column
        ' 4, or NaN when the capacity is smaller or NaN.
        For i = statischeTragfaehigkeitPlug.length - 1 To 0 Step -1
            ' Fallunterscheidung, ob die zugang. stat. Traglast ausreicht das Ultimate-limit zu übertragen
            If (statischeTragfaehigkeitPlug.getElement(i) >= Me.MatrixTragReduktion(i)(4)) Then
                ' Rechnung durchführen und eintragen
                Me.MatrixTragReduktion(i)(5) = statischeTragfaehigkeitPlug.getElement(i) - Me.MatrixTragReduktion(i)(4)

            Else
                ' Tragfähigkeit ist zu klein
                Me.MatrixTragReduktion(i)(5) = Double.NaN
            End If
            ' footnote 1.4)
        Next
    End Sub

    ''' <summary>
    ''' Funktion fügt in die Tragfähigkeitsmatrix die Druckkomponente für Unplug-Vorgänge mit den jeweiligen Werten ein
    ''' </summary>
    ''' <param name="statischeTragfaehigkeitUnplug">Der GRuppenvektor der statischen Tragfähigkeit für einen UnPlug-Vorgang wird übergeben</param>
    ''' <returns>Der berechnete Wert wird in die PSTR4 eingetragen</returns>
    ''' <remarks>Es wird die eigentliche Druckkomponente an die Druck-Spalte der Matrix MatrixTragReduktion übergeben</remarks>
    Public Sub getTragfaehigketiFinalDruckUnplug(ByVal statischeTragfaehigkeitUnplug As Vector)
        ' Deklaration erforderlicher Variablen
        Dim i As Integer

        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable

        ' This is the same rule for compression without plug: column 7 is the capacity minus
        ' column 6, or NaN when the capacity is smaller or NaN.
        For i = statischeTragfaehigkeitUnplug.length - 1 To 0 Step -1
            ' Fallunterscheidung, ob die zugang. stat. Traglast ausreicht das Ultimate-limit zu übertragen
            If (statischeTragfaehigkeitUnplug.getElement(i) >= Me.MatrixTragReduktion(i)(6)) Then
                ' Rechnung durchführen und eintragen
                Me.MatrixTragReduktion(i)(7) = statischeTragfaehigkeitUnplug.getElement(i) - Me.MatrixTragReduktion(i)(6)
            Else
                ' Tragfähigkeit ist zu klein 
                Me.MatrixTragReduktion(i)(7) = Double.NaN
            End If
            'footnot 1.4)
        Next

    End Sub
    ''' <summary>
    ''' Tabelle der Reduktion C_ges für Meky-Nöldeke wird erstellt
    ''' </summary>
    ''' <param name="EingabeForm">Eingabeformular wird übergeben</param>
    ''' <param name="DataTable">Datatable im Dialog (mittels Pointer)</param>
    ''' <remarks>Parameter - EingabeForm, DataTable -> Return - DataTable (Pointer)</remarks>
    ''' <remarks>Die Tabelle wird mit der Matrix gefüllt und somit baut sich Tabelle - Nummer - C_ges = Matrix auf</remarks>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByRef DataTable As DataTable)
        ' With no rows, DataTable is left exactly as the caller passed it.
        If MatrixTragReduktion.Count > 0 Then
            ' Tabelle initialisieren
            DataTable = New DataTable

            Dim spalte, zeile As Integer

            ' The table has the same shape as the matrix and is not transposed.
            For spalte = 0 To MatrixTragReduktion(0).Count - 1
                ' Spalte in DataTable einfügen
                DataTable.Columns.Add()
            Next spalte
            For zeile = 0 To MatrixTragReduktion.Count - 1
                ' Zeile in DataTable einfügen
                DataTable.Rows.Add()
            Next zeile

            Dim i, j As Integer

            For i = 0 To MatrixTragReduktion.Count - 1
                For j = 0 To MatrixTragReduktion(0).Count - 1
                    ' NaN cells from the capacity checks are written to the table as well. The
                    ' untyped columns store each value as text.
                    DataTable.Rows(i)(j) = MatrixTragReduktion(i)(j)
                Next
            Next


        End If
    End Sub

End Class
