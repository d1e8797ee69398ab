' Computes, per index of a static capacity vector, a tensile cyclic-load capacity reduction in
' three stages, each held as a list of 2D matrices aligned with that vector. The Fmax stage copies
' the shared ZugPacketTable and turns each load-packet cell into a reduction value. The
' Reihenfolge stage sorts those cells by value into a four-row sequence. The accumulation stage
' walks that sequence and subtracts running reductions from the capacity. Each container must
' first be filled to the vector's length with add3DMatrix, and the stages must run in this order
' because each reads the previous stage's matrix at the same index; the last class only dispatches
' to one of two reduction calculators.
Imports SytaTia.ProjektMaske
''' <summary>
''' Container for the per-index Fmax matrices, whose row 0 and column 0 hold the packet table's
''' headers and whose inner cells hold reduction values.
''' </summary>
<Serializable()> _
Public Class SAZugMatrix3DFmaxBerechnung
    ''' <summary>
    ''' Position i pairs with element i of the capacity vector and of the depth vector used for
    ''' printing.
    ''' </summary>
    Public MatrixFmax3D As New List(Of SAZugMatrixFmaxBerechnung)
#Region "3DMatrix"
    Public Sub New()
        MatrixFmax3D = New List(Of SAZugMatrixFmaxBerechnung)
    End Sub
    ''' <summary>
    ''' Appends Nummer matrices. Clone ignores the template's values and builds a zeroed matrix
    ''' sized to the current ZugPacketTable, so the argument only supplies the type; for example,
    ''' Nummer = 3 appends three independent zero matrices.
    ''' </summary>
    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixLastPacket As SAZugMatrixFmaxBerechnung)
        For i As Integer = 0 To Nummer - 1 Step 1
            Call addMatrix(MatrixLastPacket)

        Next
    End Sub
    Public Sub addMatrix(ByVal MatrixLastPacket As SAZugMatrixFmaxBerechnung)
        MatrixFmax3D.Add(MatrixLastPacket.Clone)

    End Sub

    Public Function getMatrix(ByVal Nummber As Integer) As SAZugMatrixFmaxBerechnung
        Return MatrixFmax3D(Nummber)
    End Function

    Public Function Count() As Integer
        Return MatrixFmax3D.Count
    End Function

    ''' <summary>
    ''' Replaces the list instead of clearing it, so anyone still holding the old list through the
    ''' public field keeps the old entries.
    ''' </summary>
    Public Sub removeAll()
        MatrixFmax3D = New List(Of SAZugMatrixFmaxBerechnung)

    End Sub

    ''' <summary>
    ''' Needs at least statischeTragfaehigkeit.length matrices in the list; otherwise indexing
    ''' throws. Each index is processed independently, from last to first.
    ''' </summary>
    Public Sub getFmax3DMatrix(ByVal statischeTragfaehigkeit As Vector)
        Dim Matrix As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable
        For i1 As Integer = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' Reloading the table restores the headers and cycle counts before the inner cells are
            ' overwritten, so a repeated run starts from the input rather than from earlier
            ' results.
            MatrixFmax3D(i1).CopyMatrix(Matrix)
            Call getFmaxMatrix(statischeTragfaehigkeit.getElement(i1), MatrixFmax3D(i1))
        Next
    End Sub

    ''' <summary>
    ''' Keeps row 0 and column 0 as headers. Each inner cell (i1, i2) is replaced by getFmax with
    ''' header (i1, 0) as the mean force, header (0, i2) as the cyclic force and the cell itself as
    ''' the cycle count.
    ''' </summary>
    Public Sub getFmaxMatrix(ByVal statischeTragfaehigkeit As Double, ByVal MatrixFmax As SAZugMatrixFmaxBerechnung)
        Dim Matrix As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable
        For i1 As Integer = 1 To MatrixFmax.countRow - 1 Step 1
            For i2 As Integer = 1 To MatrixFmax.countColumn - 1 Step 1

                MatrixFmax.setElement(getFmax(statischeTragfaehigkeit, MatrixFmax.getElement(i1, 0), MatrixFmax.getElement(0, i2), MatrixFmax.getElement(i1, i2)), i1, i2)
            Next
        Next
    End Sub
    ''' <summary>
    ''' When the list is empty the passed DataTable is left unchanged. Otherwise the table is built
    ''' with the same row and column layout as the matrix at NummerTabelle.
    ''' </summary>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        Dim Tiefe As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        If MatrixFmax3D.Count > 0 Then


            DataTable = New DataTable
            For i1 As Integer = 0 To MatrixFmax3D(NummerTabelle).countColumn - 1 Step 1
                DataTable.Columns.Add()

            Next
            For i1 As Integer = 0 To MatrixFmax3D(NummerTabelle).countRow - 1 Step 1
                DataTable.Rows.Add()

            Next
            For i1 As Integer = 0 To MatrixFmax3D(NummerTabelle).countRow - 1 Step 1
                For i2 As Integer = 0 To MatrixFmax3D(NummerTabelle).countColumn - 1 Step 1
                    DataTable.Rows(i1)(i2) = MatrixFmax3D(NummerTabelle).getElement(i1, i2)
                Next
            Next
            ' The top-left header cell carries no load value, so it is reused as a label showing
            ' the depth for this table index.
            DataTable.Rows(0)(0) = "Tiefe = " & Tiefe.getElement(NummerTabelle).ToString
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Derives the failure cycle count from the two normalized load ratios, turns it into damage
    ''' using the applied cycle count Ni, and scales the margin between Rult and the packet's
    ''' maximum force by that damage.
    ''' </summary>
    Public Function getFmax(ByVal Rult As Double, ByVal Fmitt As Double, ByVal Fzykl As Double, ByVal Ni As Double) As Double
        Dim Matrix As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable
        Dim Damage As Double
        Dim Nf As Double
        Dim Fmax As Double
        Dim FmaxNeu As Double
        Nf = SAVersagenLastzyklenDamage.getVersagenLastzyklen(AsymmetrischeZugwechsellast.getZugXmitt(Fmitt, Fzykl, Rult), AsymmetrischeZugwechsellast.getZugX_zyk(Fmitt, Fzykl, Rult))
        Damage = SAVersagenLastzyklenDamage.getDamage(Ni, Nf)
        Fmax = SAVersagenLastzyklenDamage.getZugFmax(Fmitt, Fzykl)
        ' For example, Rult = 100, Fmax = 40 and Damage = 0.25 give (100 - 40) * 0.25 = 15.
        FmaxNeu = (Rult - Fmax) * Damage
        Return FmaxNeu

    End Function
End Class


''' <summary>
''' Container for the per-index sequence matrices, each built from the Fmax matrix at the same
''' index.
''' </summary>
<Serializable()> _
Public Class SAZugMatrix3DReihenfolgeBerechnung
    Public MatrixReihenfolge3D As New List(Of SAZugMatrixReihenfolgeBerechnung)

#Region "3DMatrix"
    Public Sub New()
        MatrixReihenfolge3D = New List(Of SAZugMatrixReihenfolgeBerechnung)


    End Sub
    ''' <summary>
    ''' As with the Fmax container, Clone builds a fresh 4x1 zero matrix, so only the count matters.
    ''' </summary>
    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixReihenfolge As SAZugMatrixReihenfolgeBerechnung)
        For i As Integer = 0 To Nummer - 1 Step 1
            Call addMatrix(MatrixReihenfolge)

        Next
    End Sub
    Public Sub addMatrix(ByVal MatrixReihenfolge As SAZugMatrixReihenfolgeBerechnung)
        MatrixReihenfolge3D.Add(MatrixReihenfolge.Clone)

    End Sub

    Public Function getMatrix(ByVal Nummber As Integer) As SAZugMatrixReihenfolgeBerechnung
        Return MatrixReihenfolge3D(Nummber)
    End Function

    Public Function Count() As Integer
        Return MatrixReihenfolge3D.Count
    End Function

    Public Sub removeAll()
        MatrixReihenfolge3D = New List(Of SAZugMatrixReihenfolgeBerechnung)

    End Sub

    ''' <summary>
    ''' getZugReihenfolge inserts into the existing entries, so each matrix should be a fresh clone;
    ''' running this twice on the same matrices appends to the earlier sequence.
    ''' </summary>
    Public Sub getZug3DReihenfolge(ByVal statischeTragfaehigkeit As Vector, ByVal Matrix As SAZugMatrix3DFmaxBerechnung)

        For i1 As Integer = statischeTragfaehigkeit.length - 1 To 0 Step -1

            MatrixReihenfolge3D(i1).getZugReihenfolge(Matrix.getMatrix(i1))
        Next
    End Sub
    ''' <summary>
    ''' The matrix is printed transposed: each sequence entry becomes a table row and the four
    ''' stored rows become columns.
    ''' </summary>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        If MatrixReihenfolge3D.Count > 0 Then


            DataTable = New DataTable
            For i1 As Integer = 0 To MatrixReihenfolge3D(NummerTabelle).countColumn - 1 Step 1
                DataTable.Rows.Add()

            Next
            For i1 As Integer = 0 To MatrixReihenfolge3D(NummerTabelle).countRow - 1 Step 1
                DataTable.Columns.Add()

            Next
            For i1 As Integer = 0 To MatrixReihenfolge3D(NummerTabelle).countRow - 1 Step 1
                For i2 As Integer = 0 To MatrixReihenfolge3D(NummerTabelle).countColumn - 1 Step 1
                    ' Rows(i2)(i1) swaps the indices to match the transposed table shape created
                    ' above.
                    DataTable.Rows(i2)(i1) = MatrixReihenfolge3D(NummerTabelle).getElement(i1, i2)
                Next
            Next
        End If
    End Sub

#End Region

End Class


''' <summary>
''' Container for the per-index damage accumulation matrices, each computed from the sequence matrix
''' and the capacity at the same index.
''' </summary>
<Serializable()> _
Public Class SAZugMatrix3DSchadenAkkumulationBerechnung
    Public Matrix3DSchadenAkkumulation As New List(Of SAZugMatrixSchadenAkkumulationBerechnung)
    Public Sub New()
        Matrix3DSchadenAkkumulation = New List(Of SAZugMatrixSchadenAkkumulationBerechnung)

    End Sub
    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixSchadenAkkumulation As SAZugMatrixSchadenAkkumulationBerechnung)
        For i As Integer = 0 To Nummer - 1 Step 1
            Call addMatrix(MatrixSchadenAkkumulation)

        Next
    End Sub
    Public Sub addMatrix(ByVal MatrixSchadenAkkumulation As SAZugMatrixSchadenAkkumulationBerechnung)
        Matrix3DSchadenAkkumulation.Add(MatrixSchadenAkkumulation.Clone)

    End Sub

    Public Function getMatrix(ByVal Nummber As Integer) As SAZugMatrixSchadenAkkumulationBerechnung
        Return Matrix3DSchadenAkkumulation(Nummber)
    End Function

    Public Function Count() As Integer
        Return Matrix3DSchadenAkkumulation.Count
    End Function

    Public Sub removeAll()
        Matrix3DSchadenAkkumulation = New List(Of SAZugMatrixSchadenAkkumulationBerechnung)

    End Sub

    ''' <summary>
    ''' The capacity element and the sequence matrix share index i1, so both this list and
    ''' MatrixReihenfolge need at least the vector's length.
    ''' </summary>
    Public Sub getZug3DSchadenAkkumulation(ByVal statischeTragfaehigkeit As Vector, ByVal MatrixReihenfolge As SAZugMatrix3DReihenfolgeBerechnung)

        For i1 As Integer = statischeTragfaehigkeit.length - 1 To 0 Step -1

            Call Matrix3DSchadenAkkumulation(i1).getSchadenAkkumulation(statischeTragfaehigkeit.getElement(i1), MatrixReihenfolge.getMatrix(i1))
        Next
    End Sub
    ''' <summary>
    ''' Printed transposed like the sequence table: one row per sequence step and one column per
    ''' computed quantity.
    ''' </summary>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)

        If Matrix3DSchadenAkkumulation.Count > 0 Then
            DataTable = New DataTable
            For i1 As Integer = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countColumn - 1 Step 1
                DataTable.Rows.Add()

            Next
            For i1 As Integer = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countRow - 1 Step 1
                DataTable.Columns.Add()

            Next
            For i1 As Integer = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countRow - 1 Step 1
                For i2 As Integer = 0 To Matrix3DSchadenAkkumulation(NummerTabelle).countColumn - 1 Step 1
                    DataTable.Rows(i2)(i1) = Matrix3DSchadenAkkumulation(NummerTabelle).getElement(i1, i2)
                Next
            Next
        End If
    End Sub

End Class

''' <summary>
''' A 2D matrix stored as a list of rows, with cell (0,0) excluded from the inner-cell loops.
''' </summary>
<Serializable()> _
Public Class SAZugMatrixFmaxBerechnung
    Implements ICloneable
    Public MatrixFmax As List(Of List(Of Double))

    ''' <summary>
    ''' Returns a zero matrix with the dimensions of the current ZugPacketTable and does not copy
    ''' this instance's values. Row 0 of that table must exist.
    ''' </summary>
    Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim Matrix As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable
        Return New SAZugMatrixFmaxBerechnung(Matrix.Count, Matrix(0).Count)
    End Function

    Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixFmax = New List(Of List(Of Double))

        For i1 As Integer = 0 To row - 1 Step 1
            MatrixFmax.Add(New List(Of Double))
            For i2 As Integer = 0 To column - 1 Step 1

                MatrixFmax(i1).Add(0)
            Next
        Next

    End Sub

    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        getElement = MatrixFmax(row)(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixFmax(row)(column) = value
        setElement = True
    End Function

    Function countRow() As Integer
        countRow = MatrixFmax.Count
    End Function

    Function countColumn() As Integer
        ' The width is read from row 0, so an empty matrix throws here and rows are assumed to be
        ' equally wide.
        countColumn = MatrixFmax(0).Count
    End Function

    ''' <summary>
    ''' Iterates over this matrix's own dimensions, so the source must be at least as large in both
    ''' directions.
    ''' </summary>
    Sub CopyMatrix(ByVal CopyMatrix As List(Of List(Of Double)))
        For i1 As Integer = 0 To MatrixFmax.Count - 1 Step 1
            For i2 As Integer = 0 To MatrixFmax(i1).Count - 1 Step 1
                MatrixFmax(i1)(i2) = CopyMatrix(i1)(i2)
            Next
        Next
    End Sub

End Class

''' <summary>
''' Row 0 holds reduction values, rows 1 and 2 the row and column index of the packet cell, and row
''' 3 its cycle count. Column k is the k-th step of the sequence.
''' </summary>
<Serializable()> _
Public Class SAZugMatrixReihenfolgeBerechnung
    Implements ICloneable
    Public MatrixReihenfolge As List(Of List(Of Double))

    ''' <summary>
    ''' Returns a 4x1 zero matrix; its single column is the slot that the first packet cell
    ''' overwrites.
    ''' </summary>
    Overridable Function Clone() As Object Implements ICloneable.Clone

        Return New SAZugMatrixReihenfolgeBerechnung(4, 1)
    End Function
    Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixReihenfolge = New List(Of List(Of Double))

        For i1 As Integer = 0 To row - 1 Step 1
            MatrixReihenfolge.Add(New List(Of Double))
            For i2 As Integer = 0 To column - 1 Step 1

                MatrixReihenfolge(i1).Add(0)
            Next
        Next

    End Sub

    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        getElement = MatrixReihenfolge(row)(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixReihenfolge(row)(column) = value
        setElement = True
    End Function

    Function countRow() As Integer
        countRow = MatrixReihenfolge.Count
    End Function

    Function countColumn() As Integer
        countColumn = MatrixReihenfolge(0).Count
    End Function

    ''' <summary>
    ''' Builds a sequence in descending order of reduction value. The sorting is done by an
    ''' insertion scan over row 0, and rows 1 to 3 are inserted at the same position to keep each
    ''' column consistent.
    ''' </summary>
    Sub getZugReihenfolge(ByRef MatrixLastPacket As SAZugMatrixFmaxBerechnung)
        Dim Max As Double
        Dim ElementIndex As Integer

        Dim Matrix As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable
        For i1 As Integer = 1 To MatrixLastPacket.countRow - 1 Step 1
            For i2 As Integer = 1 To MatrixLastPacket.countColumn - 1 Step 1

                ' The first inner cell fills the preallocated column directly, even if its cycle
                ' count is zero.
                If i2 = 1 And i1 = 1 Then
                    MatrixReihenfolge(0)(0) = MatrixLastPacket.getElement(i1, i2)
                    MatrixReihenfolge(1)(0) = i1
                    MatrixReihenfolge(2)(0) = i2
                    MatrixReihenfolge(3)(0) = Matrix(i1)(i2)
                Else
                    Max = 0
                    ' Defaults to appending at the end when the scan finds no place.
                    ElementIndex = MatrixReihenfolge(0).Count
                    For i3 As Integer = 0 To MatrixReihenfolge(0).Count - 1 Step 1
                        ' For non-negative values this picks the first stored value not greater
                        ' than the new one. After the first match Max holds the new value, so
                        ' later matches are only equal values, which places ties after earlier
                        ' equals. For example, inserting 4 into [5, 2] yields [5, 4, 2].
                        If (MatrixReihenfolge(0)(i3) <= MatrixLastPacket.getElement(i1, i2)) And (Max <= MatrixReihenfolge(0)(i3)) Then
                            Max = MatrixLastPacket.getElement(i1, i2)
                            ElementIndex = i3

                        ElseIf (((i3 = MatrixReihenfolge(0).Count - 1) And (Max <= MatrixReihenfolge(0)(i3))) Or ((i3 = MatrixReihenfolge(0).Count - 1) And Double.IsNaN(MatrixLastPacket.getElement(i1, i2)))) Then
                            ElementIndex = i3 + 1

                        End If
                    Next
                    ' Cells with zero cycles in the packet table are left out of the sequence.
                    If Matrix(i1)(i2) <> 0 Then
                        MatrixReihenfolge(0).Insert(ElementIndex, MatrixLastPacket.getElement(i1, i2))
                        MatrixReihenfolge(1).Insert(ElementIndex, i1)
                        MatrixReihenfolge(2).Insert(ElementIndex, i2)
                        MatrixReihenfolge(3).Insert(ElementIndex, Matrix(i1)(i2))
                    End If

                End If
            Next
        Next

    End Sub

End Class

''' <summary>
''' Twelve rows per sequence step: step number, remaining capacity, mean force, cyclic force, the
''' two load ratios, cycle count, failure cycles, damage, Fmax, the reduction and the cumulative
''' reduction.
''' </summary>
<Serializable()> _
Public Class SAZugMatrixSchadenAkkumulationBerechnung
    Implements ICloneable
    Public MatrixSchadenAkkumulation As List(Of List(Of Double))

    Overridable Function Clone() As Object Implements ICloneable.Clone

        ' Returns a 12x1 zero matrix; each row's single zero stays at the end as results are
        ' inserted before it.
        Return New SAZugMatrixSchadenAkkumulationBerechnung(12, 1)
    End Function
    Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixSchadenAkkumulation = New List(Of List(Of Double))

        For i1 As Integer = 0 To row - 1 Step 1
            MatrixSchadenAkkumulation.Add(New List(Of Double))
            For i2 As Integer = 0 To column - 1 Step 1

                MatrixSchadenAkkumulation(i1).Add(0)
            Next
        Next

    End Sub

    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        getElement = MatrixSchadenAkkumulation(row)(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixSchadenAkkumulation(row)(column) = value
        setElement = True
    End Function

    Function countRow() As Integer
        countRow = MatrixSchadenAkkumulation.Count
    End Function

    Function countColumn() As Integer
        countColumn = MatrixSchadenAkkumulation(0).Count
    End Function

    ''' <summary>
    ''' Must start from a fresh clone because every row is filled by Insert. After n steps each row
    ''' has n + 1 entries, the last being the original zero.
    ''' </summary>
    Sub getSchadenAkkumulation(ByVal statischeTragfaehigkeit As Double, ByRef MatrixReihenfolge As SAZugMatrixReihenfolgeBerechnung)

        Dim Matrix As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable
        For i As Integer = 0 To MatrixReihenfolge.countColumn - 1 Step 1

            MatrixSchadenAkkumulation(0).Insert(i, i + 1)
            If i = 0 Then
                MatrixSchadenAkkumulation(1).Insert(i, statischeTragfaehigkeit)
            Else
                ' Capacity for step i is reduced by the cumulative reduction up to step i - 1; for
                ' example, R = 100 with a cumulative reduction of 10 gives 90.
                MatrixSchadenAkkumulation(1).Insert(i, statischeTragfaehigkeit - MatrixSchadenAkkumulation(11)(i - 1))
            End If
            ' The stored row and column indices are doubles and are converted back to integers to
            ' look up the packet table's headers.
            MatrixSchadenAkkumulation(2).Insert(i, Matrix(MatrixReihenfolge.getElement(1, i))(0))
            MatrixSchadenAkkumulation(3).Insert(i, Matrix(0)(MatrixReihenfolge.getElement(2, i)))
            ' The load ratios use the reduced capacity of this step instead of the original value,
            ' so later steps see higher ratios.
            MatrixSchadenAkkumulation(4).Insert(i, AsymmetrischeZugwechsellast.getZugXmitt(MatrixSchadenAkkumulation(2)(i), MatrixSchadenAkkumulation(3)(i), MatrixSchadenAkkumulation(1)(i)))
            MatrixSchadenAkkumulation(5).Insert(i, AsymmetrischeZugwechsellast.getZugX_zyk(MatrixSchadenAkkumulation(2)(i), MatrixSchadenAkkumulation(3)(i), MatrixSchadenAkkumulation(1)(i)))
            MatrixSchadenAkkumulation(6).Insert(i, Matrix(MatrixReihenfolge.getElement(1, i))(MatrixReihenfolge.getElement(2, i)))
            MatrixSchadenAkkumulation(7).Insert(i, SAVersagenLastzyklenDamage.getVersagenLastzyklen(MatrixSchadenAkkumulation(4)(i), MatrixSchadenAkkumulation(5)(i)))
            MatrixSchadenAkkumulation(8).Insert(i, SAVersagenLastzyklenDamage.getDamage(MatrixSchadenAkkumulation(6)(i), MatrixSchadenAkkumulation(7)(i)))
            MatrixSchadenAkkumulation(9).Insert(i, SAVersagenLastzyklenDamage.getZugFmax(MatrixSchadenAkkumulation(2)(i), MatrixSchadenAkkumulation(3)(i)))
            ' Same formula as getFmax, applied to the reduced capacity; for example, (90 - 40) *
            ' 0.2 = 10.
            MatrixSchadenAkkumulation(10).Insert(i, (MatrixSchadenAkkumulation(1)(i) - MatrixSchadenAkkumulation(9)(i)) * MatrixSchadenAkkumulation(8)(i))
            If i = 0 Then
                MatrixSchadenAkkumulation(11).Insert(i, MatrixSchadenAkkumulation(10)(i))
            Else
                ' Running sum; with a previous total of 10 and a step reduction of 10 this gives
                ' 20, which the next step subtracts from R.
                MatrixSchadenAkkumulation(11).Insert(i, MatrixSchadenAkkumulation(11)(i - 1) + MatrixSchadenAkkumulation(10)(i))
            End If

        Next


    End Sub


End Class


''' <summary>
''' Selects between two capacity reduction calculators according to the input method and marks in
''' the project which one has run.
''' </summary>
<Serializable()> _
Public Class TragfaehigkeitsreduktionBerechnung
    Public Tragfaehigkeitsreduktion As MatrixTragReduktionBerechnung
    Public DruckBeanspruchung As Vector
    Public ZugBeanspruchung As Vector
    Public EAPTragfaehigkeitsreduktionBerechnung As EAPTragfaehigkeitsreduktionBerechnung
    Public SATragfaehigkeitsreduktionBerechnung As SATragfaehigkeitsreduktionBerechnung
    ''' <summary>
    ''' Creates new sub-calculators. The other constructor reuses the instances it is given, so
    ''' state is shared with the caller.
    ''' </summary>
    Public Sub New()
        EAPTragfaehigkeitsreduktionBerechnung = New EAPTragfaehigkeitsreduktionBerechnung
        SATragfaehigkeitsreduktionBerechnung = New SATragfaehigkeitsreduktionBerechnung
    End Sub
    Public Sub New(ByVal EAPTragfaehigkeitsreduktionBerechnungNew As EAPTragfaehigkeitsreduktionBerechnung, _
                   ByVal SATragfaehigkeitsreduktionBerechnungNew As SATragfaehigkeitsreduktionBerechnung)
        EAPTragfaehigkeitsreduktionBerechnung = EAPTragfaehigkeitsreduktionBerechnungNew
        SATragfaehigkeitsreduktionBerechnung = SATragfaehigkeitsreduktionBerechnungNew

    End Sub

    ''' <summary>
    ''' True selects the single-stage calculator; any other value selects the load classification
    ''' calculator. Each flag is set only after its calculator returns without throwing.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = True Then 'Einstufenbelastung
            Call EAPTragfaehigkeitsreduktionBerechnung.Ausfuehrung(EingabeForm)
            PROJEKTNEW.Berechnung.EAPTragfaehigkeitsabminderungExecute = True

        Else ' Last Klassierung
            Call SATragfaehigkeitsreduktionBerechnung.Ausfuehrung(EingabeForm)

            PROJEKTNEW.Berechnung.SATragfaehigkeitsabminderungExecute = True

        End If

    End Sub
End Class
