''' <summary>
''' Die Class speichert die Reihenfolge-Matrix mit dem entsprechenden jeweiligem Wert in den einzelnen Zellen. 
''' </summary>
''' <remarks>Die Class stellt die Reihenfolge-Matrix dar.</remarks>
<Serializable()>
Public Class SADruckMatrixReihenfolgeBerechnung
    Implements ICloneable
    ''' <summary>
    ''' Globale Deklaration der Reihenfolge Matrix
    ''' </summary>
    ''' <remarks></remarks>
    Public MatrixReihenfolge As List(Of List(Of Double))
    '    Matrix der veränderten Reihenfolge der Lastpacket Eingabe der Druckkomponente
    '    minimale Lasten stehen am Anfang ZUG
    '    maximale Lasten stehen am Ende DRUCK

    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        ' The matrix has four rows, filled by getDruckReihenfolge as value, packet row index,
        ' packet column index and packet count. It starts with a single zero column that the first
        ' cell overwrites.
        Return New SADruckMatrixReihenfolgeBerechnung(4, 1)

    End Function

    ''' <summary>
    ''' Konstruktor der Klasse SADruckMatrixReihenfolgeBerechnung
    ''' </summary>
    ''' <remarks>In dem Konstruktor wird die Matrix mit den benötigten Strukturen und Abmessungen erstellt. Es soll nur eine Zeile existieren.</remarks>
    ''' <param name="row">Die Anzahl der Zeilen muss übergeben werden.</param>
    ''' <param name="column">Die Anzahl der Spalten muss übergeben werden.</param>
    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        ''' <remarks>Deklaration der benötigten Variablen=></remarks>
        Dim i As Integer
        Dim j As Integer

        ''' <remarks>Initiealisierung der Matrix</remarks>
        Me.MatrixReihenfolge = New List(Of List(Of Double))

        ''' <remarks>Befüllen der Matrix mit 0</remarks>
        'Solange i kleiner/gleich als die anzahl der Lastpackete ist
        For i = 0 To row - 1

            'Erstelle die Tragfähigkeit - Matrix.
            Me.MatrixReihenfolge.Add(New List(Of Double))

            ' j (Spalte) wird hochgezählt. Füge ein Element (0.0) in die Liste ein.
            For j = 0 To column - 1
                Me.MatrixReihenfolge(i).Add(0.0)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Die Funktion gibt den Wert einer Zelle der Matrix zurück.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        ' Wert zurückgeben
        Return MatrixReihenfolge(row)(column)
    End Function


    ''' <summary>
    ''' Die Funktion setzt den Wert einer Zelle der Matrix.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        ' Wert eintragen
        MatrixReihenfolge(row)(column) = value
        Return True
    End Function

    ''' <summary>
    ''' Funktion fragt die Parameter der Reihenfolge-Matrix ab und gibt diese zurück, um beispielsweise static (Tragfähigkeit) mit der Eingabe aller Pfähle abzugleichen.
    ''' </summary>
    ''' <remarks sort="Nach Zeilenanzahl">Zeilenanzahl</remarks>
    ''' <remarks sort="Nach Spaltenanzahl">Spaltenanzahl</remarks>
    Public Function countRow() As Integer
        Return Me.MatrixReihenfolge.Count
    End Function
    Public Function countColumn() As Integer
        ' The four rows always grow together, so the width of row 0 is the number of sorted
        ' entries.
        Return Me.MatrixReihenfolge(0).Count
    End Function


    ''' <summary>
    ''' Funktion filtert die Druckkomponente heraus
    ''' </summary>
    ''' <param name="MatrixLastPacket">Fmax-Matrix des jeweiligen Pfahls</param>
    ''' <remarks>=> Siehe Dokumentation/Berechnung/Druck/Reihenfolge</remarks>
    Public Sub getDruckReihenfolge(ByRef MatrixLastPacket As SADruckMatrixFmaxBerechnung)
        ' Deklaration aller benötigter Variablen
        ' i, j und k sind Counter-Variablen; iAktuell ist die Variable zur Speicherung der aktuellen Position im Durchlauf.

        Dim iAktuell As Integer
        ' The packet counts come from the input table, because the Fmax layer's inner cells
        ' already hold computed results instead of counts.
        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim i, j, k As Integer

        Dim x As Double

        ' i (Zeile) wird gleich 1 gesetzt. Solange i kleiner ist als die Anzahl der Lastpackete, wird die Methode durchlaufen. 
        For i = 1 To MatrixLastPacket.countRow - 1

            ' j (Spalte) wird gleich 1 gesetzt. Solange j kleiner ist als die Anzahl der Spalten, wird die Methode durchlaufen. 
            For j = 1 To MatrixLastPacket.countColumn - 1

                ' Spezieller Fall i=1 und j=1
                If (j = 1 And i = 1) Then
                    ' Wert Fmax, Zeilennummer und Spaltennummer in erster Zelle zuweisen
                    '...in der MatrixReihenfolge
                    Me.MatrixReihenfolge(0)(0) = MatrixLastPacket.getElement(i, j)
                    ' Cell (1,1) overwrites the initial zero column rather than inserting. It is
                    ' therefore stored even when its packet count is 0, unlike every later cell.
                    Me.MatrixReihenfolge(1)(0) = CDbl(i)
                    Me.MatrixReihenfolge(2)(0) = CDbl(j)
                    Me.MatrixReihenfolge(3)(0) = lastPacket(i)(j)
                Else

                    'Variable x zurücksetzen
                    x = 0
                    ' Ohne Treffer kommt der neue Wert ans Ende, wie in der Zug-Reihenfolge
                    iAktuell = Me.MatrixReihenfolge(0).Count

                    ' k (Zeile) wird gleich 0 gesetzt. Solange k kleiner ist als die Breite der Reihenfolge-Matrix, wird die Methode durchlaufen. 
                    For k = 0 To Me.MatrixReihenfolge(0).Count - 1

                        ' Verwaltung der Elementenreihenfolge
                        ' Sicherstellung der richtigen Reihenfolge, also MAX kommt ans Ende, MIN ans Anfang
                        ' Neuer Wert <= Wert k und x <= Wert k!! = x kommt zu k+1
                        ' Neuer Wert <= Wert k und x > Wert k
                        If Me.MatrixReihenfolge(0)(k) <= MatrixLastPacket.getElement(i, j) And x <= Me.MatrixReihenfolge(0)(k) Then
                            ' x wird auf MatrixLastPacket.getElement(i, j)  gesetzt, iAktuell auf k
                            x = MatrixLastPacket.getElement(i, j)
                            ' Insert places the new value before the element at iAktuell. Because
                            ' k runs upwards, the last k that matches wins.
                            iAktuell = k
                        Else

                            ' Am Ende eintragen
                            ' Besonderer Fall: neuer Wert wird letztes Element in der Reihenfolgematrix  k = Max -1
                            ' Neuer Wert <= Wert k und x <= Wert k
                            ' Neuer Wert wird größer als letztes Listenelement und NaN ist kleiner als alles andere
                            If (k = Me.MatrixReihenfolge(0).Count - 1 And x <= Me.MatrixReihenfolge(0)(k)) Or _
                                (k = Me.MatrixReihenfolge(0).Count - 1 And Double.IsNaN(MatrixLastPacket.getElement(i, j))) Then
                                ' A position equal to Count appends at the end, which Insert
                                ' accepts. Comparisons with NaN are always false, so a NaN value
                                ' never matches the first branch and can only be placed here.
                                iAktuell = k + 1
                            End If

                        End If

                    Next
                    ' Wenn der Wert nicht 0 ist, einfügen. Ist der Wert 0, nicht einfügen!
                    If lastPacket(i)(j) <> 0.0 Then
                        'Wert max, Zeilennummer und Spaltennummer einfügen
                        Me.MatrixReihenfolge(0).Insert(iAktuell, MatrixLastPacket.getElement(i, j))
                        ' All four rows are inserted at the same index so that each column stays
                        ' one consistent entry. Cells whose packet count is 0 are skipped
                        ' entirely.
                        Me.MatrixReihenfolge(1).Insert(iAktuell, CDbl(i))
                        Me.MatrixReihenfolge(2).Insert(iAktuell, CDbl(j))
                        Me.MatrixReihenfolge(3).Insert(iAktuell, lastPacket(i)(j))
                    End If


                End If
            Next

        Next

    End Sub

End Class
