''' <summary>
''' Ranks the interior cells of a reduction-factor matrix into a four-row matrix of parallel lists.
''' Row 0 holds the factor, rows 1 and 2 the cell's packet row and column, and row 3 the
''' packet-table value. getZugReihenfolge seeds the ranking with cell (1,1), then inserts each
''' further cell at a position found by scanning the current factors, so the four rows stay in step.
''' </summary>
<Serializable()> Public Class EAPZugMatrixReihenfolgeBerechnung
    Implements ICloneable
#Region "properties"
    Public MatrixReihenfolge As New List(Of List(Of Double))
#End Region

#Region "methods (constructor, overriden)"

    Public Overridable Function Clone() As Object Implements ICloneable.Clone

        ' A clone is always a blank 4x1 matrix, the shape getZugReihenfolge expects before
        ' seeding.
        Return New EAPZugMatrixReihenfolgeBerechnung(4, 1)
    End Function

    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        'create structure of the datatable
        MatrixReihenfolge = New List(Of List(Of Double))
        For i = 0 To row - 1
            MatrixReihenfolge.Add(New List(Of Double))
            For j = 0 To column - 1
                MatrixReihenfolge(i).Add(Nothing)
            Next
        Next
    End Sub

#End Region

#Region "methods (InOut)"
    'get and setelements
    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixReihenfolge.Item(row).Item(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixReihenfolge(row).Item(column) = value
        Return True
    End Function

    Function countRow() As Integer
        countRow = MatrixReihenfolge.Count()
    End Function

    Function countColumn() As Integer
        countColumn = MatrixReihenfolge.Item(0).Count
    End Function

#End Region

#Region "methods Welt"

    Sub getZugReihenfolge(ByRef MatrixLastPacket As EAPZugMatrixReduktionFakBerechnung)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        Dim NummerUnAbh As Integer
        Dim UnAbhSpannung As Double

        Dim haelfteHaelfteunAbhSpannung As Double



        ' Seeding overwrites only index 0, so this expects a fresh 4x1 matrix; a second call on
        ' the same object adds every cell again.
        For i = 1 To MatrixLastPacket.countRow - 1
            For j = 1 To MatrixLastPacket.countColumn - 1
                If j = 1 And i = 1 Then
                    MatrixReihenfolge(0)(0) = MatrixLastPacket.getElement(i, j)  'reducation factor 
                    MatrixReihenfolge(1)(0) = i 'line number
                    MatrixReihenfolge(2)(0) = j  'column number
                    MatrixReihenfolge(3)(0) = LastPacketTable(i)(j)  'zug
                Else
                    ' UnAbhSpannung restarts at 0 for each cell, but NummerUnAbh keeps its
                    ' previous value when no branch matches.
                    UnAbhSpannung = 0
                    For k = 0 To MatrixReihenfolge(0).Count - 1

                        haelfteHaelfteunAbhSpannung = MatrixLastPacket.getElement(i, j)

                        ' A match sets the position to k and raises UnAbhSpannung to the new
                        ' factor, so later entries match only if they are equal. Example: ranking
                        ' [0.8, 0.5] with new 0.9 matches at k=0 and is inserted first, giving
                        ' [0.9, 0.8, 0.5].
                        If MatrixReihenfolge(0)(k) <= MatrixLastPacket.getElement(i, j) And UnAbhSpannung <= MatrixReihenfolge(0)(k) Then
                            UnAbhSpannung = MatrixLastPacket.getElement(i, j)
                            NummerUnAbh = k
                        ElseIf k = MatrixReihenfolge(0).Count - 1 And UnAbhSpannung <= MatrixReihenfolge(0)(k) Or _
                               k = MatrixReihenfolge(0).Count - 1 And Double.IsNaN(MatrixLastPacket.getElement(i, j)) Then
                            ' This branch is reached on the last entry when nothing matched
                            ' earlier, or for a NaN factor, which fails every comparison, and the
                            ' cell is appended. Example: [0.8] with new 0.5 gives [0.8, 0.5].
                            NummerUnAbh = k + 1
                        End If
                    Next
                    ' All four rows insert at the same position, so each index of the ranking
                    ' describes one cell.
                    MatrixReihenfolge(0).Insert(NummerUnAbh, MatrixLastPacket.getElement(i, j))
                    MatrixReihenfolge(1).Insert(NummerUnAbh, i)
                    MatrixReihenfolge(2).Insert(NummerUnAbh, j)
                    MatrixReihenfolge(3).Insert(NummerUnAbh, LastPacketTable(i)(j))
                End If
            Next
        Next
    End Sub
#End Region

End Class
