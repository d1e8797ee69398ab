''' <summary>
''' Keeps one ranking matrix per depth and fills each by sorting the cells of the matching
''' reduction-factor matrix. Entries are added as fresh 4x1 matrices through Clone.
''' getZug3DReihenfolge then ranks depth j from matrix j of the given
''' EAPZugMatrix3DReduktionFakBerechnung.
''' </summary>
<Serializable()> Public Class EAPZugMatrix3DReihenfolgeBerechnung

#Region "properties"
    Public MatrixReihenfolge3D As New List(Of EAPZugMatrixReihenfolgeBerechnung)

#End Region

#Region "methods (constructor, overriden)"

    Public Sub New()
        MatrixReihenfolge3D = New List(Of EAPZugMatrixReihenfolgeBerechnung)
    End Sub

#End Region

#Region "Matrix add, count, remove, delete"
    Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixReihenfolge As EAPZugMatrixReihenfolgeBerechnung)
        For i = 0 To Nummer - 1
            addMatrix(MatrixReihenfolge)
        Next
    End Sub

    Sub addMatrix(ByVal MatrixReihenfolge As EAPZugMatrixReihenfolgeBerechnung)
        MatrixReihenfolge3D.Add(MatrixReihenfolge.Clone)
    End Sub

    Function getMatrix(ByVal Nummber As Integer) As EAPZugMatrixReihenfolgeBerechnung
        Return MatrixReihenfolge3D(Nummber)
    End Function
    Function Count() As Integer
        Return MatrixReihenfolge3D.Count
    End Function
    Sub removeAll()
        MatrixReihenfolge3D = New List(Of EAPZugMatrixReihenfolgeBerechnung)
    End Sub
#End Region

#Region "methods Welt"

    Sub getZug3DReihenfolge(ByVal statischeTragfaehigkeit As Vector, ByVal Matrix As EAPZugMatrix3DReduktionFakBerechnung)

        For j = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' Both lists are indexed by the same depth j, so each must hold at least as many
            ' matrices as the capacity vector has elements; running this twice on the same entries
            ' inserts the cells again.
            MatrixReihenfolge3D(j).getZugReihenfolge(Matrix.getMatrix(j))
        Next

    End Sub

#End Region

End Class
