''' <summary>
''' Holds one two-dimensional matrix of doubles shaped like the load packet table, and file one
''' fills it with reduction factors per depth. Instances start zero-filled from the constructor or
''' Clone. They are then loaded with CopyMatrix and overwritten cell by cell through setElement.
''' </summary>
<Serializable()> Public Class EAPZugMatrixReduktionFakBerechnung
    Implements ICloneable

#Region "properties"
    Public MatrixReduktionFak As New List(Of List(Of Double))
#End Region

#Region "methods (constructor, overriden)"

    Public Overridable Function Clone() As Object Implements ICloneable.Clone

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        ' Clone ignores this instance's values and size and returns a blank matrix sized from the
        ' current packet table.
        Return New EAPZugMatrixReduktionFakBerechnung(LastPacketTable.Count, LastPacketTable.Item(0).Count)
    End Function

    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        'create structure of the datatable
        MatrixReduktionFak = New List(Of List(Of Double))
        For i = 0 To row - 1
            MatrixReduktionFak.Add(New List(Of Double))
            For j = 0 To column - 1
                MatrixReduktionFak(i).Add(Nothing)
            Next
        Next
    End Sub

#End Region

#Region "methods (InOut)"
    'get and setelements
    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixReduktionFak.Item(row).Item(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixReduktionFak(row).Item(column) = value
        Return True
    End Function

    Function countRow() As Integer
        countRow = MatrixReduktionFak.Count()
    End Function

    Function countColumn() As Integer
        ' The column count is read from row 0, so a matrix with no rows throws here.
        countColumn = MatrixReduktionFak.Item(0).Count
    End Function
#End Region

#Region "methods WELT"

    ''' <summary>
    ''' Loops over this matrix's own dimensions, so the source needs at least as many rows and
    ''' columns; any extra source entries are ignored.
    ''' </summary>
    Sub CopyMatrix(ByVal CopyMatrix As List(Of List(Of Double)))
        For i = 0 To MatrixReduktionFak.Count - 1
            For j = 0 To MatrixReduktionFak.Item(i).Count - 1
                MatrixReduktionFak(i).Item(j) = CopyMatrix(i).Item(j)
            Next
        Next
    End Sub

#End Region

End Class
