''' <summary>
''' Keeps one ranking matrix per entry of the static capacity vector. getDruck3DReihenfolge fills
''' each one from the reduction-factor matrix at the same index, running from the last index down to
''' 0, so both lists need at least that many entries.
''' </summary>
<Serializable()>
Public Class EAPDruckMatrix3DReihenfolgeBerechnung
    Public MatrixReihenfolge3D As New List(Of EAPDruckMatrixReihenfolgeBerechnung)
    Sub New()
        MatrixReihenfolge3D = New List(Of EAPDruckMatrixReihenfolgeBerechnung)
    End Sub

    ''' <summary>
    ''' Each Clone yields a fresh 4 by 1 ranking matrix, whatever the argument holds.
    ''' </summary>
    Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixReihenfolge As EAPDruckMatrixReihenfolgeBerechnung)
        For Laufindex = 0 To Nummer - 1
            addMatrix(MatrixReihenfolge)
        Next
    End Sub

    Sub addMatrix(ByVal MatrixReihenfolge As EAPDruckMatrixReihenfolgeBerechnung)
        MatrixReihenfolge3D.Add(CType(MatrixReihenfolge.Clone, EAPDruckMatrixReihenfolgeBerechnung))
    End Sub

    Function getMatrix(ByVal Nummber As Integer) As EAPDruckMatrixReihenfolgeBerechnung
        Return MatrixReihenfolge3D(Nummber)
    End Function

    Function Count() As Integer
        Return MatrixReihenfolge3D.Count
    End Function

    Sub removeAll()
        MatrixReihenfolge3D = New List(Of EAPDruckMatrixReihenfolgeBerechnung)
    End Sub

    Sub getDruck3DReihenfolge(ByVal statischeTragfaehigkeit As Vector, ByVal Matrix As EAPDruckMatrix3DReduktionFakBerechnung)
        For i = statischeTragfaehigkeit.length - 1 To 0 Step -1
            MatrixReihenfolge3D(i).getDruckReihenfolge(Matrix.getMatrix(i))
        Next
    End Sub

End Class
