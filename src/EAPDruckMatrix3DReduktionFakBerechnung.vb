''' <summary>
''' Keeps one reduction-factor matrix for each entry of the static capacity vector.
''' getFaktorReduktion3DMatrix copies the input DruckPacketTable into each matrix.
''' getFaktorReduktionMatrix then replaces every interior cell with the reduction factor computed
''' from that cell's row header, its column header and its own value, while row 0 and column 0 stay
''' as headers. The resulting matrices are what the ranking in EAPDruckMatrix3DReihenfolgeBerechnung
''' reads, and getPrintTabelle renders one of them as a DataTable.
''' </summary>
<Serializable()>
Public Class EAPDruckMatrix3DReduktionFakBerechnung
    Public MatrixReduktionFak3D As New List(Of EAPDruckMatrixReduktionFakBerechnung)
    Sub New()
        MatrixReduktionFak3D = New List(Of EAPDruckMatrixReduktionFakBerechnung)
    End Sub

    ''' <summary>
    ''' Clone returns a blank matrix sized like DruckPacketTable, so the argument only picks the
    ''' type and none of its values are copied.
    ''' </summary>
    Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixLastPacket As EAPDruckMatrixReduktionFakBerechnung)
        For Laufindex = 0 To Nummer - 1
            addMatrix(MatrixLastPacket)
        Next
    End Sub

    Sub addMatrix(ByVal MatrixLastPacket As EAPDruckMatrixReduktionFakBerechnung)
        MatrixReduktionFak3D.Add(CType(MatrixLastPacket.Clone, EAPDruckMatrixReduktionFakBerechnung))
    End Sub

    Function getMatrix(ByVal Nummber As Integer) As EAPDruckMatrixReduktionFakBerechnung
        Return MatrixReduktionFak3D(Nummber)
    End Function

    Function Count() As Integer
        Return MatrixReduktionFak3D.Count
    End Function
    ''' <summary>
    ''' Replaces the list instead of clearing it, so a reference taken earlier through the public
    ''' field still sees the old matrices.
    ''' </summary>
    Sub removeAll()
        MatrixReduktionFak3D = New List(Of EAPDruckMatrixReduktionFakBerechnung)
    End Sub


    Sub getFaktorReduktion3DMatrix(ByVal statischeTragfaehigkeit As Vector)
        Dim DruckPacketTable As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        ' Every index from the last down to 0 must exist in the list. The copy has to come first,
        ' because the factor calculation reads the headers and each cycle value from the copied
        ' cells.
        For i = statischeTragfaehigkeit.length - 1 To 0 Step -1
            MatrixReduktionFak3D(i).CopyMatrix(DruckPacketTable)
            getFaktorReduktionMatrix(statischeTragfaehigkeit.getElement(i), _
                                     MatrixReduktionFak3D(i))
        Next
    End Sub

    Sub getFaktorReduktionMatrix(ByVal statischeTragfaehigkeit As Double, _
                                 ByVal MatrixReduktionFak As EAPDruckMatrixReduktionFakBerechnung)
        ' Starting at 1 skips the header row and column. Example: row header -300, column header
        ' 200 and capacity 1000 give getDruckXmitt 0.3 and getDruckX_zyk 0.2. The cell's current
        ' value is the third argument and is then overwritten with the result.
        For laufindex_i = 1 To MatrixReduktionFak.countRow - 1
            For laufindex_j = 1 To MatrixReduktionFak.countColumn - 1
                MatrixReduktionFak.setElement(EAPMatrixFaktorReduktion.getFaktorReduktion( _
                                                        AsymmetrischeZugwechsellast.getDruckXmitt(MatrixReduktionFak.getElement(laufindex_i, 0), _
                                                                                                        MatrixReduktionFak.getElement(0, laufindex_j), _
                                                                                                        statischeTragfaehigkeit), _
                                                        AsymmetrischeZugwechsellast.getDruckX_zyk(MatrixReduktionFak.getElement(laufindex_i, 0), _
                                                                                                        MatrixReduktionFak.getElement(0, laufindex_j), _
                                                                                                        statischeTragfaehigkeit), _
                                                        MatrixReduktionFak.getElement(laufindex_i, laufindex_j)), _
                                                        laufindex_i, laufindex_j)

            Next
        Next
    End Sub

    ''' <summary>
    ''' Same layout as the other print routine: String columns, one row per matrix row and the depth
    ''' label in the top-left cell. Nothing happens when the list is empty.
    ''' </summary>
    Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        Dim TiefeZVektor As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        If MatrixReduktionFak3D.Count > 0 Then
            DataTable = New System.Data.DataTable
            For i = 0 To MatrixReduktionFak3D(NummerTabelle).countColumn - 1
                DataTable.Columns.Add()
            Next
            For i = 0 To MatrixReduktionFak3D(NummerTabelle).countRow - 1
                DataTable.Rows.Add()
            Next
            For i = 0 To MatrixReduktionFak3D(NummerTabelle).countRow - 1
                For j = 0 To MatrixReduktionFak3D(NummerTabelle).countColumn - 1
                    DataTable.Rows(i)(j) = MatrixReduktionFak3D(NummerTabelle).getElement(i, j)
                Next
            Next
            DataTable.Rows(0)(0) = "Tiefe = " & TiefeZVektor.getElement(NummerTabelle).ToString
        End If

    End Sub

End Class
