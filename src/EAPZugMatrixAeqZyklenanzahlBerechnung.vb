''' <summary>
''' Stores a matrix laid out like the load packet table, with header row 0 and header column 0
''' around the interior cells. getaequivalentXmittXzykl fills both headers from the top entry of a
''' ranking matrix. As a result every row header gets the same packet value, every column header
''' gets the same packet value, and the corner is zeroed.
''' </summary>
<Serializable()> Public Class EAPZugMatrixAeqZyklenanzahlBerechnung
    Implements ICloneable

#Region "properties"
    Public MatrixAeqZyklenanzahl As New List(Of List(Of Double))
#End Region

#Region "methods (constructor, overriden)"

    Public Overridable Function Clone() As Object Implements ICloneable.Clone

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        ' Builds a new zero-filled matrix with the packet table's row count and the column count
        ' of its first row; no values are copied from this instance.
        Return New EAPZugMatrixAeqZyklenanzahlBerechnung(LastPacketTable.Count, LastPacketTable.Item(0).Count)
    End Function

    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        'create structure of the datatable
        MatrixAeqZyklenanzahl = New List(Of List(Of Double))
        For i = 0 To row - 1
            MatrixAeqZyklenanzahl.Add(New List(Of Double))
            For j = 0 To column - 1
                ' Nothing converts to 0 for a Double, so all cells start at 0.
                MatrixAeqZyklenanzahl(i).Add(Nothing)
            Next
        Next
    End Sub

#End Region

#Region "methods (InOut)"
    'get and setelements
    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixAeqZyklenanzahl.Item(row).Item(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixAeqZyklenanzahl(row).Item(column) = value
        Return True
    End Function

    Function countRow() As Integer
        countRow = MatrixAeqZyklenanzahl.Count()
    End Function

    Function countColumn() As Integer
        countColumn = MatrixAeqZyklenanzahl.Item(0).Count
    End Function

#End Region

#Region "methods WELT"

    Sub getaequivalentXmittXzykl(ByVal ReihenfolgePacketTable As EAPZugMatrixReihenfolgeBerechnung)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        'Äquivalente Mittelzugkraft (Germanischer Lloyd)
        For j = 0 To MatrixAeqZyklenanzahl.Count - 1
            ' Ranking row 1, element 0 is the packet row of the top-ranked cell, and that row's
            ' column-0 value is written into column 0 of every row; the Double index is converted
            ' to Integer implicitly.
            MatrixAeqZyklenanzahl(j).Item(0) = LastPacketTable(ReihenfolgePacketTable.getElement(1, 0)).Item(0)
        Next

        'Äquivalente Zugspitzenkraft (Germanischer Lloyd)
        For j = 0 To MatrixAeqZyklenanzahl(0).Count - 1
            ' Likewise, the top entry's packet column in ranking row 2 selects the row-0 value
            ' copied across all of row 0.
            MatrixAeqZyklenanzahl(0).Item(j) = LastPacketTable(0).Item(ReihenfolgePacketTable.getElement(2, 0))
        Next
        ' The corner cell was written by both loops and is reset to 0 afterwards.
        MatrixAeqZyklenanzahl(0)(0) = 0
    End Sub

#End Region

End Class
