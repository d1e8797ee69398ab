''' <summary>
''' Collects one result row per depth with fixed column roles. Column 0 is a running number, and
''' columns 2 and 3 hold the packet header values picked by each depth's top-ranked cell. Column 4
''' is the sum of an equivalent matrix's interior cells, column 5 the final reduction factor and
''' column 6 that factor times the static capacity. Column 7 serves as an offset and as a removal
''' marker. Column 5 needs columns 2 to 4 and column 6 needs column 5, so the depth-indexed methods
''' must run in that order. getSauber then drops rows, and getPrintTabelle copies the rest into a
''' DataTable.
''' </summary>
<Serializable()> Public Class EAPZugMatrixTragReduktionBerechnung


#Region "properties"

    Public MatrixTragReduktion As New List(Of List(Of Double))

#End Region

#Region "methods (constructor, overriden)"

    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        'create structure of the datatable
        MatrixTragReduktion = New List(Of List(Of Double))
        For i = 0 To row - 1
            MatrixTragReduktion.Add(New List(Of Double))
            For j = 0 To column - 1
                MatrixTragReduktion(i).Add(Nothing)
            Next
        Next
    End Sub

#End Region

#Region "methods (InOut)"

    'get and setelements
    Sub CopyVector(ByVal Column As Integer, ByVal CopyVector As Vector)
        For i = 0 To MatrixTragReduktion.Count - 1
            ' Writes vector element i into row i of the chosen column, so the vector needs at
            ' least as many elements as there are rows.
            MatrixTragReduktion.Item(i).Item(Column) = CopyVector.getElement(i)
        Next
    End Sub

    Sub AddVector(ByVal Column As Integer, ByVal AddVector As Vector)
        ' Walks the rows and the vector from their ends together, so a shorter vector lines up
        ' with the last rows; each value is added to that row's column-7 value.
        Dim i = AddVector.length - 1
        For j = MatrixTragReduktion.Count - 1 To 0 Step -1
            MatrixTragReduktion.Item(j).Item(Column) = AddVector.getElement(i) + MatrixTragReduktion.Item(j).Item(7)
            i -= 1
        Next
    End Sub

    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixTragReduktion.Item(row).Item(column)
    End Function

    Function countRow() As Integer
        countRow = MatrixTragReduktion.Count()
    End Function

    Function countColumn() As Integer
        countColumn = MatrixTragReduktion.Item(0).Count
    End Function

    Function getColumn(ByVal column As Integer) As List(Of Double)
        getColumn = New List(Of Double)
        For i = 0 To MatrixTragReduktion.Count - 1
            getColumn.Add(MatrixTragReduktion(i).Item(column))
        Next
    End Function

#End Region

#Region "methods Welt"

    Sub getNummer(ByVal Vector As Vector)

        For row = 1 To Vector.length
            ' Numbers rows from 1; for example, a three-element vector writes 1, 2 and 3 into
            ' column 0 of the first three rows.
            MatrixTragReduktion(row - 1).Item(0) = row
        Next

    End Sub

    Sub getAequivalentXmitt(ByVal Zug3DReihenfolge As EAPZugMatrix3DReihenfolgeBerechnung)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        'Äquivalente Mittelzugkraft (Germanischer Lloyd)
        For tiefe = 0 To Zug3DReihenfolge.Count - 1
            ' For depth tiefe, ranking row 1 element 0 is the packet row of the top-ranked cell,
            ' and that row's column-0 value goes to column 2. Example: a top cell at (3,2) gives
            ' LastPacketTable(3)(0).
            Me.MatrixTragReduktion(tiefe).Item(2) = LastPacketTable(Zug3DReihenfolge.getMatrix(tiefe).getElement(1, 0)).Item(0)
        Next
    End Sub

    Sub getAequivalentXzykl(ByVal Zug3DReihenfolge As EAPZugMatrix3DReihenfolgeBerechnung)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        'Äquivalente Zugspitzenkraft (Germanischer Lloyd)
        For tiefe = 0 To Zug3DReihenfolge.Count - 1
            ' The top cell's packet column from ranking row 2 picks the row-0 value stored in
            ' column 3, for example LastPacketTable(0)(2) for cell (3,2).
            Me.MatrixTragReduktion(tiefe).Item(3) = LastPacketTable(0).Item(Zug3DReihenfolge.getMatrix(tiefe).getElement(2, 0))
        Next

    End Sub


    Sub getSummatoria3DN(ByVal Tabelle3D As EAPZugMatrix3DAeqZyklenanzahlBerechnung)
        'Summatoria von Anzahl Zyklen
        For i = 0 To Tabelle3D.Count - 1
            ' Row i receives the total of depth i's equivalent matrix, so the two are aligned by
            ' index.
            Me.MatrixTragReduktion(i).Item(4) = getSummatoriaN(Tabelle3D.getMatrix(i))
        Next
    End Sub

    Function getSummatoriaN(ByVal Matrix As EAPZugMatrixAeqZyklenanzahlBerechnung) As Double
        getSummatoriaN = 0
        For i = 1 To Matrix.countRow - 1
            For j = 1 To Matrix.countColumn - 1
                ' Skips header row 0 and header column 0; interior cells 100, 200 and 50 sum to
                ' 350.
                getSummatoriaN = Matrix.getElement(i, j) + getSummatoriaN
            Next
        Next
    End Function

    Sub getFaktorReduktionFinal(ByVal statischeTragfaehigkeit As Vector)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        'Berechnung der Reduktionsfaktoren mit der von Germanischer Lloyd entwickelten Formel
        For j = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' Uses the same formula as for each packet cell, now with columns 2 and 3 as inputs
            ' and column 4 as the third argument, so those three columns must be filled first.
            MatrixTragReduktion(j).Item(5) = EAPMatrixFaktorReduktion.getFaktorReduktion(AsymmetrischeZugwechsellast.getZugXmitt(MatrixTragReduktion(j).Item(2), MatrixTragReduktion(j).Item(3), statischeTragfaehigkeit.getElement(j)), AsymmetrischeZugwechsellast.getZugX_zyk(MatrixTragReduktion(j).Item(2), MatrixTragReduktion(j).Item(3), statischeTragfaehigkeit.getElement(j)), MatrixTragReduktion(j).Item(4))
        Next

    End Sub

    Sub getReduktionFinal(ByVal statischeTragfaehigkeit As Vector)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        For j = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' Example: a factor of 0.7 and a capacity of 1200 give 840.
            MatrixTragReduktion(j).Item(6) = MatrixTragReduktion(j).Item(5) * statischeTragfaehigkeit.getElement(j)
        Next

    End Sub

    Sub getSauber()
        ' Runs backwards so RemoveAt never shifts rows not yet checked. Afterwards row positions
        ' no longer match depth indices, so depth-indexed methods called later address different
        ' depths.
        For j = MatrixTragReduktion.Count - 1 To 0 Step -1
            If Double.IsNaN(MatrixTragReduktion(j).Item(7)) Then
                MatrixTragReduktion.RemoveAt(j)
            End If
        Next
    End Sub

    Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByRef DataTable As DataTable)

        ' With no rows the passed DataTable is left unchanged; the column count is taken from row
        ' 0.
        If MatrixTragReduktion.Count <= 0 Then
            Exit Sub
        End If

        DataTable = New DataTable
        For i = 0 To MatrixTragReduktion(0).Count - 1
            DataTable.Columns.Add()
        Next

        For i = 0 To MatrixTragReduktion.Count - 1
            DataTable.Rows.Add()
        Next

        For i = 0 To MatrixTragReduktion.Count - 1
            For j = 0 To MatrixTragReduktion(0).Count - 1
                DataTable.Rows(i).Item(j) = MatrixTragReduktion(i).Item(j)
            Next
        Next

    End Sub

#End Region

End Class
