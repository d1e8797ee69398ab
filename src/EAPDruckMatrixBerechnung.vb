''' <summary>
''' Turns a mean load Fmitt and a cyclic load F_zyk into ratios against the static capacity: the
''' Druck functions act on a mean of zero or below, and the Zug functions mirror this for zero or
''' above. The file also defines the three matrix types that the per-depth containers hold. A cell's
''' reduction factor comes from the two Druck ratios; EAPDruckMatrixReihenfolgeBerechnung ranks the
''' cells by that factor into a 4-row table, and EAPDruckMatrixAeqZyklenanzahlBerechnung stores the
''' equivalent cycle counts derived from that ranking. Every Clone ignores the source's values and
''' builds a new, zero-filled matrix from the input table or from fixed dimensions.
''' </summary>
Module AsymmetrischeZugwechsellast
    ''' <summary>
    ''' Returns |Fmitt| / capacity when Fmitt is zero or negative and 0 when it is positive; both
    ''' settings of the AsymmetrischeWechsellast flag lead to the same result. A NaN Fmitt passes
    ''' neither test and falls through to the default 0. A capacity of 0 yields infinity or NaN.
    ''' </summary>
    Function getDruckXmitt(ByVal Fmitt As Double, ByVal F_zyk As Double, ByVal statischeTragfaehigkeit As Double) As Double
        If Not PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast Then
            If Fmitt > 0 Then
                Return 0.0#
            ElseIf Fmitt <= 0 Then
                Return Math.Abs(Fmitt) / statischeTragfaehigkeit
            End If
        Else
            If Fmitt > 0 Then
                Return 0.0#
            ElseIf Fmitt <= 0 Then
                Return Math.Abs(Fmitt) / statischeTragfaehigkeit
            End If
        End If

    End Function
    ''' <summary>
    ''' With the flag off and Fmitt positive, only the part of the cyclic load above the mean
    ''' counts: Fmitt 200, F_zyk 500 and capacity 1000 give (500 - 200) / 1000 = 0.3, while F_zyk
    ''' 150 gives 0. With the flag on, a positive mean enlarges the denominator instead: 500 / (1000
    ''' + 200) ≈ 0.417. A mean of zero or below gives |F_zyk| / capacity either way, and a NaN Fmitt
    ''' returns 0.
    ''' </summary>
    Function getDruckX_zyk(ByVal Fmitt As Double, ByVal F_zyk As Double, ByVal statischeTragfaehigkeit As Double) As Double
        If Not PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast Then
            If Fmitt > 0 Then
                If Math.Abs(F_zyk) >= Math.Abs(Fmitt) Then
                    Return (Math.Abs(F_zyk) - Math.Abs(Fmitt)) / statischeTragfaehigkeit
                Else
                    Return 0.0#
                End If
            ElseIf Fmitt <= 0 Then
                Return Math.Abs(F_zyk) / statischeTragfaehigkeit
            End If
        Else
            If Fmitt > 0 Then
                Return Math.Abs(F_zyk) / (statischeTragfaehigkeit + Math.Abs(Fmitt))
            ElseIf Fmitt <= 0 Then
                Return Math.Abs(F_zyk) / statischeTragfaehigkeit
            End If
        End If
    End Function
    ''' <summary>
    ''' Mirror of getDruckXmitt: a negative Fmitt gives 0, and zero or positive gives |Fmitt| /
    ''' capacity, the same for both flag settings.
    ''' </summary>
    Function getZugXmitt(ByVal Fmitt As Double, ByVal F_zyk As Double, ByVal statischeTragfaehigkeit As Double) As Double
        If Not PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast Then
            If Fmitt < 0 Then
                Return 0.0#
            ElseIf Fmitt >= 0 Then
                Return Math.Abs(Fmitt) / statischeTragfaehigkeit
            End If
        Else
            If Fmitt < 0 Then
                Return 0.0#
            ElseIf Fmitt >= 0 Then
                Return Math.Abs(Fmitt) / statischeTragfaehigkeit
            End If
        End If

    End Function
    ''' <summary>
    ''' Mirror of getDruckX_zyk with the sign test reversed: Fmitt -200, F_zyk 500 and capacity 1000
    ''' give 0.3 with the flag off and 500 / 1200 ≈ 0.417 with it on.
    ''' </summary>
    Function getZugX_zyk(ByVal Fmitt As Double, ByVal F_zyk As Double, ByVal statischeTragfaehigkeit As Double) As Double
        If Not PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast Then
            If Fmitt < 0 Then
                If Math.Abs(F_zyk) >= Math.Abs(Fmitt) Then
                    Return (Math.Abs(F_zyk) - Math.Abs(Fmitt)) / statischeTragfaehigkeit
                Else
                    Return 0.0#
                End If
            ElseIf Fmitt >= 0 Then
                Return Math.Abs(F_zyk) / statischeTragfaehigkeit
            End If
        Else
            If Fmitt < 0 Then
                Return Math.Abs(F_zyk) / (statischeTragfaehigkeit + Math.Abs(Fmitt))
            ElseIf Fmitt >= 0 Then
                Return Math.Abs(F_zyk) / statischeTragfaehigkeit
            End If
        End If
    End Function
End Module

''' <summary>
''' Statisch äquivalente Zyklenanzahl für das Druckpaket
''' </summary>
''' <remarks></remarks>
<Serializable()>
Public Class EAPDruckMatrixAeqZyklenanzahlBerechnung
    Implements ICloneable

    ''' <summary>
    ''' When created through Clone, it has the shape of DruckPacketTable: row 0 and column 0 carry
    ''' header values, and the other cells carry equivalent cycle counts.
    ''' </summary>
    Public MatrixAeqZyklenanzahl As New List(Of List(Of Double))

    ''' <summary>
    ''' Takes the row count of DruckPacketTable and the column count of its first row; this
    ''' instance's values are not copied. An empty input table makes DruckPacketTable(0) throw.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Return New EAPDruckMatrixAeqZyklenanzahlBerechnung(DruckPacketTable.Count, DruckPacketTable(0).Count)
    End Function

    ''' <summary>
    ''' Adding Nothing to a list of Double stores 0.0, so every cell starts at zero. A row or column
    ''' count of zero or less leaves the matrix without rows or with empty rows.
    ''' </summary>
    Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixAeqZyklenanzahl = New List(Of List(Of Double))
        For laufindex_row = 0 To row - 1
            MatrixAeqZyklenanzahl.Add(New List(Of Double))
            For laufindex_column = 0 To column - 1
                MatrixAeqZyklenanzahl(laufindex_row).Add(Nothing)
            Next
        Next
    End Sub

    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixAeqZyklenanzahl(row)(column)
    End Function

    ''' <summary>
    ''' Always returns True; an index outside the matrix throws rather than returning False.
    ''' </summary>
    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixAeqZyklenanzahl(row)(column) = value
        Return True
    End Function

    Function countRow() As Integer
        Return MatrixAeqZyklenanzahl.Count
    End Function

    ''' <summary>
    ''' Uses the width of row 0, so it throws on a matrix without rows and takes every row to be as
    ''' long as the first.
    ''' </summary>
    Function countColumn() As Integer
        Return MatrixAeqZyklenanzahl(0).Count
    End Function

    ''' <summary>
    ''' Headers come from the top-ranked cell (ranking column 0). Every row of column 0 gets that
    ''' cell's row header from DruckPacketTable, and every column of row 0 gets its column header.
    ''' The corner is then reset to 0 so that printing can put the depth label there.
    ''' </summary>
    Sub getaequivalentXmittXzykl(ByVal ReihenfolgePacketTable As EAPDruckMatrixReihenfolgeBerechnung)
        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        For i = 0 To MatrixAeqZyklenanzahl.Count - 1
            MatrixAeqZyklenanzahl(i)(0) = DruckPacketTable(CInt(ReihenfolgePacketTable.getElement(1, 0)))(0)
        Next
        For j = 0 To MatrixAeqZyklenanzahl(0).Count - 1
            MatrixAeqZyklenanzahl(0)(j) = DruckPacketTable(0)(CInt(ReihenfolgePacketTable.getElement(2, 0)))
        Next
        MatrixAeqZyklenanzahl(0)(0) = Nothing
    End Sub

End Class
''' <summary>
''' Datenstruktur für die Verwaltung des Reduktionsfaktors für die Druckpackettable für jede Zeit-Last Kombination
''' </summary>
''' <remarks></remarks>
<Serializable()>
Public Class EAPDruckMatrixReduktionFakBerechnung
    Implements ICloneable

    Public MatrixReduktionFak As New List(Of List(Of Double))
    ''' <summary>
    ''' Like the other Clone: a fresh zero-filled matrix sized like DruckPacketTable, independent of
    ''' this instance.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Return New EAPDruckMatrixReduktionFakBerechnung(DruckPacketTable.Count, DruckPacketTable(0).Count)
    End Function
    Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixReduktionFak = New List(Of List(Of Double))
        For laufindex_row = 0 To row - 1
            MatrixReduktionFak.Add(New List(Of Double))
            For laufindex_column = 0 To column - 1
                MatrixReduktionFak(laufindex_row).Add(Nothing)
            Next
        Next
    End Sub
    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixReduktionFak(row)(column)
    End Function
    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixReduktionFak(row)(column) = value
        Return True
    End Function
    Function countRow() As Integer
        Return MatrixReduktionFak.Count
    End Function
    Function countColumn() As Integer
        Return MatrixReduktionFak(0).Count
    End Function

    ''' <summary>
    ''' Copies cell by cell over this matrix's own dimensions, so each source row must be at least
    ''' as long; extra source rows or columns are ignored.
    ''' </summary>
    Sub CopyMatrix(ByVal CopyMatrix As List(Of List(Of Double)))
        For laufindex_row = 0 To MatrixReduktionFak.Count - 1
            For laufindex_column = 0 To MatrixReduktionFak(laufindex_row).Count - 1
                MatrixReduktionFak(laufindex_row)(laufindex_column) = CopyMatrix(laufindex_row)(laufindex_column)
            Next
        Next
    End Sub

End Class

<Serializable()>
Public Class EAPDruckMatrixReihenfolgeBerechnung
    Implements ICloneable

    '' <summary>
    '' Spalten. Durch Verwendung einer List ist später eine Ergänzung sehr einfach möglich
    '' </summary>
    '' <remarks></remarks>
    Public MatrixReihenfolge As List(Of List(Of Double))
    ''' <summary>
    ''' Always 4 by 1. Row 0 holds reduction factors, row 1 row indices, row 2 column indices and
    ''' row 3 the matching DruckPacketTable values, with each column describing one ranked cell.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        Return New EAPDruckMatrixReihenfolgeBerechnung(4, 1)
    End Function

    Sub New(ByVal row As Integer, ByVal column As Integer)
        MatrixReihenfolge = New List(Of List(Of Double))
        For laufindex_row = 0 To row - 1
            MatrixReihenfolge.Add(New List(Of Double))
            For laufindex_column = 0 To column - 1
                MatrixReihenfolge(laufindex_row).Add(Nothing)
            Next
        Next
    End Sub

    Function getElement(ByVal row As Integer, ByVal column As Integer) As Double
        Return MatrixReihenfolge(row)(column)
    End Function

    Function setElement(ByVal value As Double, ByVal row As Integer, ByVal column As Integer) As Boolean
        MatrixReihenfolge(row)(column) = value
        Return True
    End Function

    Function countRow() As Integer
        Return MatrixReihenfolge.Count
    End Function

    Function countColumn() As Integer
        Return MatrixReihenfolge(0).Count
    End Function

    ''' <summary>
    ''' Ranks the interior cells of MatrixLastPacket, rows and columns from 1, scanning row by row.
    ''' The first cell overwrites the single column left by Clone, and every later cell is inserted.
    ''' </summary>
    Sub getDruckReihenfolge(ByRef MatrixLastPacket As EAPDruckMatrixReduktionFakBerechnung)
        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim maximum As Double
        Dim Index As Integer
        For i As Integer = 1 To MatrixLastPacket.countRow() - 1
            For j = 1 To MatrixLastPacket.countColumn() - 1
                If j = 1 And i = 1 Then
                    Me.MatrixReihenfolge(0)(0) = MatrixLastPacket.getElement(i, j)
                    Me.MatrixReihenfolge(1)(0) = i
                    Me.MatrixReihenfolge(2)(0) = j
                    Me.MatrixReihenfolge(3)(0) = DruckPacketTable(i)(j)
                Else
                    ' For non-negative factors this keeps row 0 in descending order. Inserting 0.6
                    ' into 0.7, 0.5, 0.3 finds 0.5 as the first entry not above 0.6, sets Index 1
                    ' and gives 0.7, 0.6, 0.5, 0.3. A value below every entry reaches the
                    ' last-position branch and is appended, and a NaN value never passes the first
                    ' test and is appended as well.
                    maximum = 0
                    For z As Integer = 0 To MatrixReihenfolge(0).Count - 1
                        Dim Wert1 As Double
                        Wert1 = MatrixLastPacket.getElement(i, j)
                        If Me.MatrixReihenfolge(0)(z) <= MatrixLastPacket.getElement(i, j) And maximum <= Me.MatrixReihenfolge(0)(z) Then
                            maximum = MatrixLastPacket.getElement(i, j)
                            Index = z
                        ElseIf (z = Me.MatrixReihenfolge(0).Count - 1 And maximum <= Me.MatrixReihenfolge(0)(z)) Or (z = Me.MatrixReihenfolge(0).Count - 1 And Double.IsNaN(MatrixLastPacket.getElement(i, j))) Then
                            Index = z + 1
                        End If
                    Next
                    ' The same Index is used in all four rows so that each column still describes
                    ' one cell after the insert.
                    Me.MatrixReihenfolge(0).Insert(Index, MatrixLastPacket.getElement(i, j))
                    Me.MatrixReihenfolge(1).Insert(Index, i)
                    Me.MatrixReihenfolge(2).Insert(Index, j)
                    Me.MatrixReihenfolge(3).Insert(Index, DruckPacketTable(i)(j))
                End If
            Next
        Next
    End Sub


End Class
