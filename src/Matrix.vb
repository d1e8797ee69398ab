''' <summary>
''' Square matrix of doubles, stored in a public two-dimensional array along with its dimension. It
''' supports in-place inversion, transposition, row swapping and multiplication with a Vector.
''' invert starts an identity matrix and applies every row operation to both this matrix and that
''' companion, then takes over the companion's array, so the object itself ends up holding the
''' inverse. The Double(,) constructor takes the dimension as the square root of the element count,
''' so a 3×3 array with 9 elements gives dimension 3.
''' </summary>
<System.Serializable()>
Public Class Matrix
    Public dimension As Integer
    Public matrix(,) As Double

#Region "Konstruktor"
    Sub New(ByVal d As Integer)
        dimension = d
        ReDim matrix(dimension - 1, dimension - 1)
    End Sub

    Sub New(ByVal array(,) As Double)
        dimension = CInt(Math.Sqrt(array.Length))
        ReDim matrix(dimension - 1, dimension - 1)

        Dim i, j As Integer
        For i = 0 To dimension - 1
            For j = 0 To dimension - 1
                Me.setElement(array(i, j), i, j)
            Next
        Next
    End Sub
#End Region

#Region "Matrixfunktionen"
    Public Sub invert()
        ' Identity matrix that becomes the inverse once every row operation has been applied to it
        ' as well.
        Dim temp(dimension - 1, dimension - 1) As Double
        For i = 0 To dimension - 1
            temp(i, i) = 1
        Next
        Dim m1 As New SytaTia.Matrix(temp)

        ' Forward elimination: for each pivot column i, rows i+1 to the last row are cleared below
        ' the diagonal.
        For i = 0 To dimension - 2
            For j = i To dimension - 2
                ' On a zero pivot, rows below with a non-zero entry in column i are swapped up,
                ' and the companion is swapped the same way to keep the two matrices in step.
                If matrix(i, i) = 0 Then
                    For k = i To dimension - 2
                        If matrix(k + 1, i) <> 0 Then
                            'Zeilen tauschen
                            Me.swapRow(i, k + 1)
                            m1.swapRow(i, k + 1)
                        End If
                    Next
                End If
                ' z cancels entry (j+1, i): a pivot of 2 and an entry of 4 give z = -2, so row j+1
                ' plus -2 times row i has 0 in column i.
                Dim z As Double = Me.matrix(j + 1, i) / Me.matrix(i, i) * -1
                If z <> 0 Then
                    For k = 0 To dimension - 1
                        Me.matrix(j + 1, k) = Me.matrix(j + 1, k) + Me.matrix(i, k) * z
                        m1.setElement((m1.getElement(j + 1, k) + m1.getElement(i, k) * z), j + 1, k)
                    Next
                End If
            Next
        Next

        ' Back elimination: count walks the pivots from the last row upward and clears every entry
        ' above each one.
        For i = 0 To dimension - 2
            Dim count As Integer = dimension - 1 - i
            For j = i To dimension - 2
                ' For j = i this gives k - 1 = count - 1, and for j = dimension - 2 it gives row
                ' 0, so every row above the pivot is handled.
                Dim k As Integer = dimension - 1 - j
                Dim d As Double = Me.matrix(k - 1, count) / Me.matrix(count, count) * -1
                If d <> 0 Then
                    For k2 = 0 To dimension - 1
                        Me.matrix(k - 1, k2) = Me.matrix(k - 1, k2) + Me.matrix(count, k2) * d
                        m1.setElement((m1.getElement(k - 1, k2) + m1.getElement(count, k2) * d), k - 1, k2)
                    Next
                End If
            Next
        Next

        ' Only the diagonal is left non-zero, so each row is scaled by its reciprocal: a diagonal
        ' of 4 gives n = 0.25, making this matrix the identity and m1 the inverse.
        For i = 0 To dimension - 1
            If Me.matrix(i, i) <> 1 Then
                Dim n As Double = 1 / Me.matrix(i, i)
                For j = 0 To dimension - 1
                    Me.matrix(i, j) = Me.matrix(i, j) * n
                    m1.setElement((m1.getElement(i, j) * n), i, j)
                Next
            End If
        Next
        ' getArray hands over the companion's array itself, so this matrix now holds the inverse
        ' values.
        Me.matrix = m1.getArray
    End Sub
    ''' <summary>
    '''     Transponierung in dieser Matrix
    ''' </summary>
    Public Sub transpose()
        ' j starts at i + 1, so each mirror pair is swapped exactly once and the diagonal stays
        ' unchanged.
        Dim temp As Double
        For i = 0 To dimension - 1
            For j = i + 1 To dimension - 1
                temp = matrix(i, j)
                matrix(i, j) = matrix(j, i)
                matrix(j, i) = temp
            Next j
        Next i
    End Sub
    ''' <summary>
    '''     Multiplikation mit einem Vektor
    ''' </summary>
    ''' <param name="vector">Vektor</param>
    ''' <returns>Vektor</returns>
    Public Function multVector(ByVal vector As Vector) As Vector
        ' On a length mismatch the result is Nothing, which callers must check.
        If dimension = vector.length Then
            Dim tempv As New Vector(dimension)
            Dim temp As Double
            For i = 0 To dimension - 1
                temp = 0
                For j = 0 To dimension - 1
                    ' Element i of the result is the dot product of row i with the vector.
                    temp = temp + matrix(i, j) * vector.getElement(j)
                Next j
                tempv.setElement(temp, i)
            Next i
            Return tempv
        End If
        Return Nothing
    End Function
    ''' <summary>
    '''     Zeilen in dieser Matrix tauschen
    ''' </summary>
    ''' <param name="row1">Zeile 1</param>
    ''' <param name="row2">Zeile 2</param>
    ''' <returns>boolean</returns>
    Public Function swapRow(ByVal row1 As Integer, ByVal row2 As Integer) As Boolean
        Dim temp As Double
        For j = 0 To dimension - 1
            temp = matrix(row1, j)
            matrix(row1, j) = matrix(row2, j)
            matrix(row2, j) = temp
        Next j
        Return True
    End Function
#End Region

#Region "get/set"
    Public Function getArray() As Double(,)
        ' Returns the internal array itself, so changing it changes this matrix.
        Return matrix
    End Function
    Public Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return matrix(row, column)
    End Function
    Public Function setElement(ByVal d As Double, ByVal z As Integer, ByVal s As Integer) As Boolean
        matrix(z, s) = d
        Return True
    End Function
#End Region

#Region "ToString"
    ''' <summary>
    '''     Gibt die Elemente der Matrix zurück
    ''' </summary>
    ''' <returns>String</returns>
    Public Overrides Function ToString() As String
        Dim temp As String = ""
        For i = 0 To dimension - 1
            For j = 0 To dimension - 1
                ' Elements are separated by tabs, and each row ends with CR LF.
                temp = temp & matrix(i, j).ToString & Chr(9)
            Next j
            temp = temp & Chr(13) & Chr(10)
        Next
        Return temp
    End Function
#End Region
End Class
