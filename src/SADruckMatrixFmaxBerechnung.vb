''' <summary>
''' Die Class speichert die Fmax-Matrix mit dem entsprechenden jeweiligem Wert in den einzelnen Zellen. 
''' </summary>
''' <remarks>Die Class stellt die Fmax-Matrix dar.</remarks>
<Serializable()>
Public Class SADruckMatrixFmaxBerechnung
    Implements ICloneable
    ''' <summary>
    ''' Globale Deklaration der Fmax Matrix
    ''' </summary>
    ''' <remarks></remarks>
    Public MatrixFmax As List(Of List(Of Double))

    ''' <summary>
    ''' Clone copies no values. It returns an all-zero matrix whose shape is taken from the current
    ''' DruckPacketTable, not from this instance.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim lastPacket As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        ' An empty packet table throws here, because row 0 is read for the column count.
        Return New SADruckMatrixFmaxBerechnung(lastPacket.Count, lastPacket(0).Count)
    End Function

    ''' <summary>
    ''' Konstruktor der Klasse SADruckMatrixFmaxBerechnung. 
    ''' </summary>
    ''' <remarks>In dem Konstruktor wird die Matrix mit den benötigten Strukturen und Abmessungen erstellt. Es soll eine Zeile pro vorhandenem Vektor der LastPacket-Eingabe existieren.</remarks>
    ''' <param name="row">Die Anzahl der Zeilen muss übergeben werden.</param>
    ''' <param name="column">Die Anzahl der Spalten muss übergeben werden.</param>
    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        ''' <remarks>Initiealisierung der Klasse</remarks>
        MyBase.New()

        ' Deklaration benötigter Variablen
        ' i und j sind Counter-Variablen.
        Dim i, j As Integer

        ''' <remarks>Initiealisierung der Matrix</remarks>
        Me.MatrixFmax = New List(Of List(Of Double))

        ''' <remarks>'Befüllen der Matrix mit 0.0</remarks>
        'Solange i kleiner/gleich als die anzahl der Lastpackete ist
        For i = 0 To row - 1

            'Erstelle die Tragfähigkeit - Matrix.
            Me.MatrixFmax.Add(New List(Of Double))

            ' j (Spalte) wird hochgezählt. Füge ein Element (0.0) in die Liste ein.
            For j = 0 To column - 1
                ' Every row gets the same number of columns, which countColumn relies on when it
                ' reads only row 0.
                Me.MatrixFmax(i).Add(0.0)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Die Funktion gibt den Wert einer Zelle der Matrix zurück.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        ' Wert zurückgeben
        Return MatrixFmax(row)(column)
    End Function

    ''' <summary>
    ''' Die Funktion setzt den Wert einer Zelle der Matrix.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        ' Wert eintragen
        MatrixFmax(row)(column) = value
        ' The function always returns True.
        Return True
    End Function

    ''' <summary>
    ''' Funktion fragt die Parameter der Fmax-Matrix ab und gibt diese zurück, um beispielsweise static (Tragfähigkeit) mit der Eingabe aller Pfähle abzugleichen.
    ''' </summary>
    ''' <remarks sort="Nach Zeilenanzahl">Zeilenanzahl</remarks>
    ''' <remarks sort="Nach Spaltenanzahl">Spaltenanzahl</remarks>
    Public Function countRow() As Integer
        Return Me.MatrixFmax.Count
    End Function
    Public Function countColumn() As Integer
        ' The width is read from row 0, so a matrix without rows throws here.
        Return Me.MatrixFmax(0).Count
    End Function

    ''' <summary>
    ''' Die Class wird benötigt, um die empfangene Matrix zu kopieren.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CopyMatrix(ByVal CopyMatrix As List(Of List(Of Double)))
        ' Deklaration benötigter Variablen
        ' i und j sind Counter-Variablen.
        Dim i, j As Integer

        ' i (Zeile) wird gleich 0 gesetzt. Solange i kleiner ist als die Anzahl der Zeilen, wird die Methode durchlaufen. 
        For i = 0 To Me.MatrixFmax.Count - 1

            ' Only this matrix's shape is copied. The source must be at least as large in both
            ' directions, and any extra source cells are ignored.
            For j = 0 To Me.MatrixFmax(i).Count - 1
                ' Wert zuweisen
                Me.MatrixFmax(i)(j) = CopyMatrix(i)(j)
            Next
        Next

    End Sub

End Class
