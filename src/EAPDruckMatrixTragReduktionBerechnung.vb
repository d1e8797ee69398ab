''' <summary>
''' Builds a zero-filled table of doubles, indexed as (row)(column), and fills its fixed column
''' slots row by row from other calculation objects and the project input. Column 0 holds row
''' numbers, 2 and 3 come from the DruckPacketTable, 4 holds a cycle sum, 5 holds the reduction
''' factor and 6 holds that factor times the static capacity. Columns 2, 3 and 4 must be filled
''' before getFaktorReduktionFinal, and that must run before getReduktionFinal. getSauber drops rows
''' whose column 7 is NaN, and getPrintTabelle copies the result into a DataTable.
''' </summary>
<Serializable()> _
Public Class EAPDruckMatrixTragReduktionBerechnung
    Public MatrixTragReduktion As List(Of List(Of Double))

    Public Sub New(ByVal row As Integer, ByVal column As Integer)
        ' Every cell starts at 0.0, and countColumn reads row 0, so it relies on at least one row
        ' existing.
        Me.MatrixTragReduktion = New List(Of List(Of Double))
        For r As Integer = 0 To row - 1
            Me.MatrixTragReduktion.Add(New List(Of Double))
            For c As Integer = 0 To column - 1
                Me.MatrixTragReduktion(r).Add(0.0)
            Next
        Next
    End Sub
    Public Sub CopyVector(ByVal Column As Integer, ByVal CopyVector As Vector)
        For r As Integer = 0 To Me.MatrixTragReduktion.Count - 1
            ' Element r of the vector goes into row r, so the vector needs at least as many
            ' elements as the matrix has rows.
            Me.MatrixTragReduktion(r)(Column) = CopyVector.getElement(r)
        Next

    End Sub
    Public Sub AddVector(ByVal Column As Integer, ByVal AddVector As Vector)
        Dim c As Integer = AddVector.length - 1
        ' The walk runs upward from the last row while c counts down from the vector's last
        ' element, aligning their ends: with 3 rows and 5 elements, rows 2, 1 and 0 get elements
        ' 4, 3 and 2.
        For r As Integer = Me.MatrixTragReduktion.Count - 1 To 0 Step -1
            Me.MatrixTragReduktion(r)(Column) = AddVector.getElement(c) + Me.MatrixTragReduktion(r)(Column)
            c -= 1
        Next
    End Sub
    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return Me.MatrixTragReduktion(row)(column)
    End Function
    Function countRow() As Integer
        Return Me.MatrixTragReduktion.Count
    End Function
    Function countColumn() As Integer
        Return Me.MatrixTragReduktion(0).Count
    End Function
    Function getColumn(ByVal column As Integer) As List(Of Double)
        ' The result is a fresh list, so changing it does not alter the matrix.
        Dim Spalte As New List(Of Double)
        For r As Integer = 0 To Me.MatrixTragReduktion.Count - 1
            Spalte.Add(Me.MatrixTragReduktion(r)(column))
        Next
        Return Spalte
    End Function
    Sub getNummer(ByVal Vector As Vector)
        For r As Integer = 1 To Vector.length
            ' Writes 1-based numbers 1..length into column 0 of the first length rows.
            Me.MatrixTragReduktion(r - 1)(0) = CDbl(r)
        Next

    End Sub
    Sub getAequivalentXmitt(ByVal Druck3DReihenfolge As EAPDruckMatrix3DReihenfolgeBerechnung)
        Dim Tabelle As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        For r As Integer = 0 To Druck3DReihenfolge.Count() - 1
            ' Element (1,0) of the r-th 3D matrix is rounded by CInt to a row index of the table,
            ' whose first column is read; 2.0 selects Tabelle(2)(0).
            Me.MatrixTragReduktion(r)(2) = Tabelle(CInt(Druck3DReihenfolge.getMatrix(r).getElement(1, 0)))(0)

        Next
    End Sub
    Sub getAequivalentXzykl(ByVal Druck3DReihenfolge As EAPDruckMatrix3DReihenfolgeBerechnung)
        Dim Tabelle As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        For r As Integer = 0 To Druck3DReihenfolge.Count() - 1
            ' Here element (2,0) selects a column within the table's first row.
            Me.MatrixTragReduktion(r)(3) = Tabelle(0)(CInt(Druck3DReihenfolge.getMatrix(r).getElement(2, 0)))

        Next
    End Sub
    Sub getSummatoria3DN(ByVal Tabelle3D As EAPDruckMatrix3DAeqZyklenanzahlBerechnung)
        For r As Integer = 0 To Tabelle3D.Count() - 1
            ' Column 4 receives the inner-cell sum of the r-th matrix from the 3D collection.
            Me.MatrixTragReduktion(r)(4) = Me.getSummatoriaN(Tabelle3D.getMatrix(r))
        Next
    End Sub
    Function getSummatoriaN(ByVal Matrix As EAPDruckMatrixAeqZyklenanzahlBerechnung) As Double
        'Zyklenanzahl ist dei Summatoria
        Dim TemporäreVariableN As Double = 0.0
        ' Both loops start at 1, so row 0 and column 0 are skipped; for a 3x3 matrix only the four
        ' cells (1..2, 1..2) are added.
        For r As Integer = 1 To Matrix.countRow() - 1
            For c As Integer = 1 To Matrix.countColumn() - 1
                TemporäreVariableN = Matrix.getElement(r, c) + TemporäreVariableN
            Next
        Next
        Return TemporäreVariableN
    End Function
    Sub getFaktorReduktionFinal(ByVal statischeTragfaehigkeit As Vector)
        Dim Tabelle As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        For r As Integer = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' Columns 2 and 3 and the r-th capacity are converted into the Xmitt and Xzykl
            ' arguments, with column 4 as N; a NaN from the factor function is stored as is.
            Me.MatrixTragReduktion(r)(5) = EAPMatrixFaktorReduktion.getFaktorReduktion(AsymmetrischeZugwechsellast.getDruckXmitt( _
                Me.MatrixTragReduktion(r)(2), _
                Me.MatrixTragReduktion(r)(3), _
                statischeTragfaehigkeit.getElement(r)), _
                AsymmetrischeZugwechsellast.getDruckX_zyk( _
                Me.MatrixTragReduktion(r)(2), _
                Me.MatrixTragReduktion(r)(3), _
                statischeTragfaehigkeit.getElement(r)), _
                Me.MatrixTragReduktion(r)(4))
        Next
    End Sub
    Sub getReduktionFinal(ByVal statischeTragfaehigkeit As Vector)
        Dim Tabelle As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        For r As Integer = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' A NaN in column 5 carries over into column 6.
            Me.MatrixTragReduktion(r)(6) = Me.MatrixTragReduktion(r)(5) * statischeTragfaehigkeit.getElement(r)
        Next
    End Sub
    Sub getSauber()
        ' Walking downward keeps RemoveAt from shifting rows that have not been checked yet.
        For r As Integer = Me.MatrixTragReduktion.Count - 1 To 0 Step -1
            If Double.IsNaN(Me.MatrixTragReduktion(r)(7)) Then
                Me.MatrixTragReduktion.RemoveAt(r)
            End If
        Next
    End Sub

    Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByRef DataTable As System.Data.DataTable)
        ' An empty matrix leaves the ByRef DataTable untouched; otherwise it is replaced, with the
        ' column count taken from row 0.
        If Me.MatrixTragReduktion.Count > 0 Then
            DataTable = New DataTable
            For r As Integer = 0 To Me.MatrixTragReduktion(0).Count - 1
                ' Columns added without arguments are unnamed String columns, so each value is
                ' stored as text.
                DataTable.Columns.Add()
            Next
            For r As Integer = 0 To Me.MatrixTragReduktion.Count - 1
                DataTable.Rows.Add()
            Next
            For row As Integer = 0 To Me.MatrixTragReduktion.Count - 1
                For column As Integer = 0 To Me.MatrixTragReduktion(0).Count - 1
                    DataTable.Rows(row)(column) = Me.MatrixTragReduktion(row)(column)
                Next
            Next
        End If
    End Sub
End Class
