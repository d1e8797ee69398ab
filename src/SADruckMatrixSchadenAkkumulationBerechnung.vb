''' <summary>
''' Fills a matrix of doubles, one column per load packet, with a damage accumulation.
''' getSchadenAkkumulation takes packet indices from a sequence matrix and looks up the loads in the
''' compression packet table. It passes them through the helper modules to get mean and cyclic
''' values, failure cycles and damage, then sums the damage row by row. Each column's capacity in
''' row 1 depends on the running total in row 11 of the column before, so columns must be filled in
''' ascending order. The remaining members read, write and count cells, and countColumn looks at row
''' 0 only.
''' </summary>
<Serializable()> Public Class SADruckMatrixSchadenAkkumulationBerechnung
    Implements ICloneable
    Public MatrixSchadenAkkumulation As List(Of List(Of Double))

    ''' <summary>
    ''' Returns a new 12-by-1 matrix of zeros, the same shape the callers build, without any of this
    ''' instance's values.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim s As New SADruckMatrixSchadenAkkumulationBerechnung(12, 1)
        Return s
    End Function

    ''' <summary>
    ''' Creates the given number of rows, each holding that many zeros; with a row count of 0 the
    ''' outer list stays empty and countColumn throws on index 0.
    ''' </summary>
    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixSchadenAkkumulation = New List(Of List(Of Double))()
        ' Anlegen der Matrix Tragfaehigkeitsreduktion
        For i As Integer = 0 To row - 1
            MatrixSchadenAkkumulation.Add(New List(Of Double)())

            For j As Integer = 0 To column - 1
                MatrixSchadenAkkumulation(i).Add(0)

            Next
        Next

    End Sub

    Public Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixSchadenAkkumulation(row)(column)
    End Function

    Public Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixSchadenAkkumulation(row)(column) = value
        Return True
    End Function

    Public Function countRow() As Integer
        Return MatrixSchadenAkkumulation.Count()
    End Function

    Public Function countColumn() As Integer
        Return MatrixSchadenAkkumulation(0).Count()
    End Function


    ''' <summary>
    ''' Each pass inserts at position k instead of overwriting, so the constructor's zeros are
    ''' pushed to the right. A 12-by-1 matrix run over three packets ends with four entries per row,
    ''' the zero at index 3, so the last computed column is countColumn - 2. The matrix needs at
    ''' least 12 rows, and rows 1 and 2 of MatrixReihenfolge must hold valid row and column indices
    ''' of the packet table.
    ''' </summary>
    Public Sub getSchadenAkkumulation(ByVal statischeTragfaehigkeit As Double, ByRef MatrixReihenfolge As SADruckMatrixReihenfolgeBerechnung)
        Dim LastPacket As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable

        For k As Integer = 0 To MatrixReihenfolge.countColumn - 1

            ' Row 0
            MatrixSchadenAkkumulation(0).Insert(k, k + 1)

            ' Row 1 - Berechnung der statistischen Tragfaehigkeit aktueller Wert und alle folgenden
            If k = 0 Then
                MatrixSchadenAkkumulation(1).Insert(k, statischeTragfaehigkeit)
            Else
                ' Row 1 is the static capacity minus the damage summed up to the previous packet:
                ' with 100 and a running total of 6, the next packet starts at 94.
                MatrixSchadenAkkumulation(1).Insert(k, (statischeTragfaehigkeit - MatrixSchadenAkkumulation(11).Item(k - 1)))
            End If

            ' Row 2 - Ablesen der Fmax und der Fmin des aktuellen Lastpackets
            MatrixSchadenAkkumulation(2).Insert(k, LastPacket(CInt(MatrixReihenfolge.getElement(1, k))).Item(0))

            ' Row 3 - Ablesen der konstanten Amplitude des aktuellen Lastpackets
            MatrixSchadenAkkumulation(3).Insert(k, LastPacket(0).Item(CInt(MatrixReihenfolge.getElement(2, k))))

            ' Row 4 - Berechnung des F_mitt
            MatrixSchadenAkkumulation(4).Insert(k, AsymmetrischeZugwechsellast.getDruckXmitt(MatrixSchadenAkkumulation(2)(k), MatrixSchadenAkkumulation(3)(k), MatrixSchadenAkkumulation(1)(k)))

            ' Row 5 - Berechnung des F_zyk
            MatrixSchadenAkkumulation(5).Insert(k, AsymmetrischeZugwechsellast.getDruckX_zyk(MatrixSchadenAkkumulation(2)(k), MatrixSchadenAkkumulation(3)(k), MatrixSchadenAkkumulation(1)(k)))

            ' Row 6 - Berechnung der Anzahl der Zyklen qT
            MatrixSchadenAkkumulation(6).Insert(k, LastPacket(CInt(MatrixReihenfolge.getElement(1, k))).Item(CInt(MatrixReihenfolge.getElement(2, k))))

            ' Row 7 - Berechnung der Versagenslastzyklen - Berechnung der Traglastzyklen bei lastabhaengiger Ermuedung Nvent
            MatrixSchadenAkkumulation(7).Insert(k, SAVersagenLastzyklenDamage.getVersagenLastzyklen(MatrixSchadenAkkumulation(4)(k), MatrixSchadenAkkumulation(5)(k)))

            ' Row 8 - Berechnung der Schaedigung nach Miner
            MatrixSchadenAkkumulation(8).Insert(k, SAVersagenLastzyklenDamage.getDamage(MatrixSchadenAkkumulation(6)(k), MatrixSchadenAkkumulation(7)(k)))

            ' Row 9 - Berechnung der Fmax
            MatrixSchadenAkkumulation(9).Insert(k, SAVersagenLastzyklenDamage.getDruckFmax(MatrixSchadenAkkumulation(2)(k), MatrixSchadenAkkumulation(3)(k)))

            ' Row 10 - Berechnung des dN^E/dp 
            MatrixSchadenAkkumulation(10).Insert(k, (MatrixSchadenAkkumulation(1)(k) - MatrixSchadenAkkumulation(9)(k)) * MatrixSchadenAkkumulation(8)(k))

            ' Row 11 - Schadenaddition N^E
            If k = 0 Then
                ' Row 10 is (row 1 - row 9) * row 8, e.g. (100 - 40) * 0.1 = 6. Row 11 keeps the
                ' running sum and is written last in the pass because the next pass reads it for
                ' row 1. A NaN from row 7 carries through rows 8, 10 and 11 into every later
                ' column.
                MatrixSchadenAkkumulation(11).Insert(k, MatrixSchadenAkkumulation(10)(k))
            Else
                MatrixSchadenAkkumulation(11).Insert(k, MatrixSchadenAkkumulation(11)(k - 1) + MatrixSchadenAkkumulation(10)(k))
            End If
        Next

    End Sub

End Class
