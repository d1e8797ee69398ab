''' <summary>
''' Keeps one reduction-factor matrix per depth in a list and fills each one from the load packet
''' table. Matrices are appended as blank copies sized to the packet table.
''' getFaktorReduktion3DMatrix then overwrites each with the table and replaces every interior cell
''' by its reduction factor for that depth's static capacity. getPrintTabelle turns one depth's
''' matrix into a DataTable labelled with its depth.
''' </summary>
<Serializable()> Public Class EAPZugMatrix3DReduktionFakBerechnung

#Region "properties"
    Public MatrixReduktionFak3D As New List(Of EAPZugMatrixReduktionFakBerechnung)

#End Region

#Region "methods (constructor, overriden)"

    Public Sub New()
        MatrixReduktionFak3D = New List(Of EAPZugMatrixReduktionFakBerechnung)
    End Sub

#End Region

#Region "Matrix add, count, remove, delete"
    Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixLastPacket As EAPZugMatrixReduktionFakBerechnung)
        For i = 0 To Nummer - 1
            addMatrix(MatrixLastPacket)
        Next
    End Sub

    ''' <summary>
    ''' Clone returns a new zero-filled matrix sized to the current packet table, not a copy of
    ''' MatrixLastPacket's values, so every added entry starts blank.
    ''' </summary>
    Sub addMatrix(ByVal MatrixLastPacket As EAPZugMatrixReduktionFakBerechnung)
        MatrixReduktionFak3D.Add(MatrixLastPacket.Clone)
    End Sub

    Function getMatrix(ByVal Nummber As Integer) As EAPZugMatrixReduktionFakBerechnung
        Return MatrixReduktionFak3D(Nummber)
    End Function
    Function Count() As Integer
        Return MatrixReduktionFak3D.Count
    End Function
    Sub removeAll()
        MatrixReduktionFak3D = New List(Of EAPZugMatrixReduktionFakBerechnung)
    End Sub
#End Region

#Region "Methods Welt"

    ''' <summary>
    ''' The list is indexed by depth j from the capacity vector, so it must already hold at least
    ''' that many matrices, for example through add3DMatrix.
    ''' </summary>
    Sub getFaktorReduktion3DMatrix(ByVal statischeTragfaehigkeit As Vector)

        Dim LastPacketTable = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        'Berechnung der Reduktionsfaktoren sowohl der Haupt- und Zwischenwerte  

        For j = statischeTragfaehigkeit.length - 1 To 0 Step -1
            ' Copying first puts the packet table's header row, header column and cell values in
            ' place, and getFaktorReduktionMatrix reads these before it overwrites the cells.
            MatrixReduktionFak3D.Item(j).CopyMatrix(LastPacketTable)
            getFaktorReduktionMatrix(statischeTragfaehigkeit.getElement(j), MatrixReduktionFak3D.Item(j))
        Next

    End Sub

    Sub getFaktorReduktionMatrix(ByVal statischeTragfaehigkeit As Double, ByVal MatrixReduktionFak As EAPZugMatrixReduktionFakBerechnung)

        For i = 1 To MatrixReduktionFak.countRow - 1
            For j = 1 To MatrixReduktionFak.countColumn - 1
                ' Row 0 and column 0 stay as headers. Cell (i,j) becomes getFaktorReduktion of the
                ' two tension values built from row i's column-0 value, column j's row-0 value and
                ' the capacity, plus the cell's own packet-table value, which the result then
                ' replaces.
                MatrixReduktionFak.setElement(EAPMatrixFaktorReduktion.getFaktorReduktion(AsymmetrischeZugwechsellast.getZugXmitt(MatrixReduktionFak.getElement(i, 0), MatrixReduktionFak.getElement(0, j), statischeTragfaehigkeit), AsymmetrischeZugwechsellast.getZugX_zyk(MatrixReduktionFak.getElement(i, 0), MatrixReduktionFak.getElement(0, j), statischeTragfaehigkeit), MatrixReduktionFak.getElement(i, j)), i, j)
            Next
        Next

    End Sub

    Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)

        Dim TiefeZVector As Vector

        TiefeZVector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

        ' With no matrices the passed DataTable is left as it was.
        If MatrixReduktionFak3D.Count <= 0 Then
            Exit Sub
        End If
        DataTable = New DataTable

        For i = 0 To MatrixReduktionFak3D.Item(NummerTabelle).countColumn - 1
            DataTable.Columns.Add()
        Next

        For i = 0 To MatrixReduktionFak3D.Item(NummerTabelle).countRow - 1
            DataTable.Rows.Add()
        Next

        For i = 0 To MatrixReduktionFak3D.Item(NummerTabelle).countRow - 1
            For j = 0 To MatrixReduktionFak3D.Item(NummerTabelle).countColumn - 1
                DataTable.Rows(i).Item(j) = MatrixReduktionFak3D.Item(NummerTabelle).getElement(i, j)
            Next
        Next
        ' The top-left header cell is overwritten with a depth label read from TiefeZVector at the
        ' same index.
        DataTable.Rows(0).Item(0) = "Tiefe =" + " " + TiefeZVector.getElement(NummerTabelle).ToString

    End Sub
#End Region
End Class
