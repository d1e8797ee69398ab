''' <summary>
''' Holds one equivalent-cycle-count matrix for each entry of the static capacity vector and fills
''' it from the ranking that EAPDruckMatrix3DReihenfolgeBerechnung produced for the same index. For
''' each index, getaequivalentXmittXzykl first writes the header row and header column.
''' getaequivalentZyklenanzahlMatrix then walks the ranked cells and uses getaequivalentZyklenanzahl
''' to find, for each cell, the cycle count at the top-ranked cell's load that gives the same
''' reduction factor. The list must already hold at least as many matrices as the vector has
''' elements, normally through add3DMatrix. getPrintTabelle turns one of these matrices into a
''' DataTable.
''' </summary>
<Serializable()>
Public Class EAPDruckMatrix3DAeqZyklenanzahlBerechnung
    ''' <summary>
    ''' One matrix per index; when printed, each is labelled with the TiefeZVector element at the
    ''' same index.
    ''' </summary>
    Public MatrixAeqZyklenanzahl3D As New List(Of EAPDruckMatrixAeqZyklenanzahlBerechnung)
    Sub New()
        MatrixAeqZyklenanzahl3D = New List(Of EAPDruckMatrixAeqZyklenanzahlBerechnung)
    End Sub

    ''' <summary>
    ''' Clone ignores the contents of the argument and returns a blank matrix sized like
    ''' DruckPacketTable, so each appended entry is a fresh, independent matrix. A Nummer of zero or
    ''' less adds nothing.
    ''' </summary>
    Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixAeqZyklenanzahl As EAPDruckMatrixAeqZyklenanzahlBerechnung)
        For Laufindex = 0 To Nummer - 1
            addMatrix(MatrixAeqZyklenanzahl)
        Next
    End Sub

    Sub addMatrix(ByVal MatrixAeqZyklenanzahl As EAPDruckMatrixAeqZyklenanzahlBerechnung)
        MatrixAeqZyklenanzahl3D.Add(CType(MatrixAeqZyklenanzahl.Clone, EAPDruckMatrixAeqZyklenanzahlBerechnung))
    End Sub

    Function getMatrix(ByVal Nummber As Integer) As EAPDruckMatrixAeqZyklenanzahlBerechnung
        Return MatrixAeqZyklenanzahl3D(Nummber)
    End Function

    Function Count() As Integer
        Return MatrixAeqZyklenanzahl3D.Count
    End Function

    Sub getaequivalentZyklenanzahl3DMatrix(ByVal statischeTragfaehigkeit As Vector, _
                                     ByVal Reihen3DfolgePacketTable As EAPDruckMatrix3DReihenfolgeBerechnung)
        ' Runs from the last index down to 0, so both lists need at least
        ' statischeTragfaehigkeit.length entries or the indexer throws. The headers are written
        ' first; the interior cells set afterwards use ranking indices of at least 1, so they
        ' never overwrite row 0 or column 0.
        For i = statischeTragfaehigkeit.length - 1 To 0 Step -1
            MatrixAeqZyklenanzahl3D(i).getaequivalentXmittXzykl(Reihen3DfolgePacketTable.getMatrix(i))
            getaequivalentZyklenanzahlMatrix(statischeTragfaehigkeit.getElement(i), _
                                             MatrixAeqZyklenanzahl3D(i), _
                                             Reihen3DfolgePacketTable.getMatrix(i))
        Next
    End Sub

    Sub getaequivalentZyklenanzahlMatrix(ByVal statischeTragfaehigkeit As Double, _
                                        ByVal MatrixAeqZyklenanzahl As EAPDruckMatrixAeqZyklenanzahlBerechnung, _
                                        ByVal ReihenfolgePacketTable As EAPDruckMatrixReihenfolgeBerechnung)
        Dim FaktorReduktionTable As Double
        ' Row 3, column 0 of the ranking holds the DruckPacketTable value of the cell with the
        ' largest reduction factor; this value seeds the first search.
        FaktorReduktionTable = ReihenfolgePacketTable.getElement(3, 0)
        For j = 0 To ReihenfolgePacketTable.countColumn - 1
            ' One pass per ranked cell. FaktorReduktionTable is passed ByRef, so each search
            ' starts from the cycle count the previous column ended with rather than from the
            ' seed. The load is always that of the top-ranked cell (rows 1 and 2, column 0), and
            ' the result lands at the original row and column of ranked cell j.
            MatrixAeqZyklenanzahl.setElement(getaequivalentZyklenanzahl(statischeTragfaehigkeit, _
                                                           ReihenfolgePacketTable.getElement(0, j), _
                                                           CInt(ReihenfolgePacketTable.getElement(1, 0)), _
                                                           CInt(ReihenfolgePacketTable.getElement(2, 0)), _
                                                           FaktorReduktionTable), _
                                                                        CInt(ReihenfolgePacketTable.getElement(1, j)), _
                                                                        CInt(ReihenfolgePacketTable.getElement(2, j)))
        Next

    End Sub
    ''' <summary>
    ''' Searches for the cycle count RefN at which the reduction factor for the load in
    ''' DruckPacketTable row j, column i equals FaktorDruckPacketTable. It returns that count and
    ''' also writes it back through RefN. A zero target gives 0, and a NaN target or NaN start
    ''' factor gives NaN, both without iterating.
    ''' </summary>
    Function getaequivalentZyklenanzahl(ByVal statischeTragfaehigkeit As Double, _
                                        ByVal FaktorDruckPacketTable As Double, _
                                        ByVal j As Integer, ByVal i As Integer, _
                                        ByRef RefN As Double) As Double
        Dim tolerance As Double = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        Dim DruckPacketTable As List(Of List(Of Double)) = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim FaktorReduktionTable As Double
        FaktorReduktionTable = EAPMatrixFaktorReduktion.getFaktorReduktion( _
                                                        AsymmetrischeZugwechsellast.getDruckXmitt(DruckPacketTable(j)(0), DruckPacketTable(0)(i), statischeTragfaehigkeit), _
                                                        AsymmetrischeZugwechsellast.getDruckX_zyk(DruckPacketTable(j)(0), DruckPacketTable(0)(i), statischeTragfaehigkeit), _
                                                        RefN)
        If FaktorDruckPacketTable = 0 Then
            RefN = 0
            Return RefN
        ElseIf Double.IsNaN(FaktorDruckPacketTable) Or Double.IsNaN(FaktorReduktionTable) Then
            RefN = Double.NaN
            Return RefN
        End If
        ' Only RefN changes between passes, because the load ratios depend on j, i and the
        ' capacity alone. A factor that is too high divides RefN by 1 plus the gap, and one that
        ' is too low multiplies it: RefN 100, factor 0.30 and target 0.20 give 100 / 1.1 ≈ 90.9.
        ' The loop ends only when the gap is below tolerance or when RefN drops below 0.25, which
        ' is then returned as 0.
        Do While Math.Abs(FaktorReduktionTable - FaktorDruckPacketTable) >= tolerance
            If FaktorReduktionTable - FaktorDruckPacketTable >= tolerance Then
                RefN = RefN / (1.0# + Math.Abs(FaktorReduktionTable - FaktorDruckPacketTable))
            Else
                RefN = RefN * (1.0# + Math.Abs(FaktorReduktionTable - FaktorDruckPacketTable))
            End If
            If RefN < 0.25 Then
                RefN = 0
                Exit Do
            End If
            FaktorReduktionTable = EAPMatrixFaktorReduktion.getFaktorReduktion( _
                                                        AsymmetrischeZugwechsellast.getDruckXmitt(DruckPacketTable(j)(0), DruckPacketTable(0)(i), statischeTragfaehigkeit), _
                                                        AsymmetrischeZugwechsellast.getDruckX_zyk(DruckPacketTable(j)(0), DruckPacketTable(0)(i), statischeTragfaehigkeit), _
                                                        RefN)
        Loop
        Return RefN
    End Function

    ''' <summary>
    ''' Rebuilds DataTable only when the list is non-empty; otherwise the caller's table stays as
    ''' passed. Columns added without a type default to String, which lets the depth label replace
    ''' the zeroed top-left header cell.
    ''' </summary>
    Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)
        Dim TiefeZVektor As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        If MatrixAeqZyklenanzahl3D.Count > 0 Then
            DataTable = New System.Data.DataTable
            For i = 0 To MatrixAeqZyklenanzahl3D(NummerTabelle).countColumn - 1
                DataTable.Columns.Add()
            Next
            For i = 0 To MatrixAeqZyklenanzahl3D(NummerTabelle).countRow - 1
                DataTable.Rows.Add()
            Next
            For i = 0 To MatrixAeqZyklenanzahl3D(NummerTabelle).countRow - 1
                For j = 0 To MatrixAeqZyklenanzahl3D(NummerTabelle).countColumn - 1
                    DataTable.Rows(i)(j) = MatrixAeqZyklenanzahl3D(NummerTabelle).getElement(i, j)
                Next
            Next
            DataTable.Rows(0)(0) = "Tiefe = " & TiefeZVektor.getElement(NummerTabelle).ToString
        End If

    End Sub


End Class
