''' <summary>
''' Holds one EAPZugMatrixAeqZyklenanzahlBerechnung per depth; list index i is the depth index
''' used by getaequivalentZyklenanzahl3DMatrix and getPrintTabelle.
''' </summary>
<Serializable()> _
Public Class EAPZugMatrix3DAeqZyklenanzahlBerechnung

#Region " Felder "

    ''' <summary>
    ''' Elementliste für EAPZugMatrixAeqZyklenanzahlBerechnung
    ''' </summary>
    ''' <remarks></remarks>
    Public MatrixAeqZyklenanzahl3D As List(Of EAPZugMatrixAeqZyklenanzahlBerechnung)

#End Region '*** Felder ***

#Region " Kostruktor "

    ''' <summary>
    ''' Kostruktor für anfängliche Definieren von MatrixAeqZyklenanzahl3D
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Me.MatrixAeqZyklenanzahl3D = New List(Of EAPZugMatrixAeqZyklenanzahlBerechnung)
        MatrixAeqZyklenanzahl3D = New List(Of EAPZugMatrixAeqZyklenanzahlBerechnung)
    End Sub

#End Region '*** Kostruktor ***

#Region "Methoden"

#Region "Initializierungsmethoden"

    ''' <summary>
    ''' Hinzufügung von einer 3D Matrix
    ''' </summary>
    ''' <param name="Nummer"> Anzahl der EAPMatrix innerhalb der 3D Matrix</param>
    ''' <param name="MatrixAeqZyklenanzahl"> EAPMatrix, die schon initilisiert ist </param>
    ''' <remarks></remarks>
    Public Sub add3DMatrix(ByVal Nummer As Integer, ByVal MatrixAeqZyklenanzahl As EAPZugMatrixAeqZyklenanzahlBerechnung)

        ' Adds Nummer entries, each its own Clone rather than the shared template instance; a
        ' Nummer of 0 or less adds nothing.
        For i As Integer = 0 To (Nummer - 1) Step 1
            Me.addMatrix(MatrixAeqZyklenanzahl)
        Next

    End Sub

    ''' <summary>
    ''' Hizufügung von einer EAPMatrix innerhalb der 3D Matrix
    ''' </summary> 
    ''' <param name="MatrixAeqZyklenanzahl"> EAPMatrix, die schon initilisiert ist </param>
    ''' <remarks></remarks>
    Public Sub addMatrix(ByVal MatrixAeqZyklenanzahl As EAPZugMatrixAeqZyklenanzahlBerechnung)

        '*** Hinzufügung der Matrix MatrixAeqZyklenanzahl
        Me.MatrixAeqZyklenanzahl3D.Add(CType(MatrixAeqZyklenanzahl.Clone, EAPZugMatrixAeqZyklenanzahlBerechnung))

    End Sub

    ''' <summary>
    ''' Definierung einer EAPMatrix innerhalb der 3D Matrix
    ''' </summary>
    ''' <param name="Nummber"> Anzahl der EAPMatrix innerhalb der 3D Matrix</param>
    ''' <returns> Matrix MatrixAeqZyklenanzahl(i) </returns>
    ''' <remarks></remarks>
    Public Function getMatrix(ByVal Nummber As Integer) As EAPZugMatrixAeqZyklenanzahlBerechnung
        Return Me.MatrixAeqZyklenanzahl3D(Nummber)
    End Function

    ''' <summary>
    ''' Gibt die Gesamtanzahl der EAPMatrix innerhalb der 3D Matrix zurück
    ''' </summary>
    ''' <returns>Anzahl der EAPMatrix innerhalb der 3D Matrix</returns> 
    ''' <remarks></remarks>
    Public Function Count() As Integer
        Return Me.MatrixAeqZyklenanzahl3D.Count
    End Function

#End Region '*** Initializierungsmethoden ***

#Region "Zielmethoden"

    ''' <summary>
    ''' Berechnung und Zuschreibung der äquivalente Zyklenanzahl aller EAPMatix innerhalb der 3D Matrix 
    ''' </summary>
    ''' <param name="statischeTragfaehigkeit"> Tragfaehigkeitsbodekennwerte</param>
    ''' <param name="Reihen3DfolgePacketTable"> EAPMatrix für Sortierung</param>
    ''' <remarks></remarks>
    Public Sub getaequivalentZyklenanzahl3DMatrix(ByVal statischeTragfaehigkeit As Vector, ByVal Reihen3DfolgePacketTable As EAPZugMatrix3DReihenfolgeBerechnung)

        ' Visits every entry of statischeTragfaehigkeit, so this list and the ordering
        ' container need at least that many matrices. Each depth uses only its own matrices,
        ' so the backward order does not change results.
        For i As Integer = (statischeTragfaehigkeit.length - 1) To 0 Step -1

            '*** Erstellung der gesamte Vectoren Xmitt und Xzykl
            Me.MatrixAeqZyklenanzahl3D(i).getaequivalentXmittXzykl(Reihen3DfolgePacketTable.getMatrix(i))

            '*** Aufruf der Methode für die Berechnung der Aequivalentzyklenanzahl der Matrix
            getaequivalentZyklenanzahlMatrix(statischeTragfaehigkeit.getElement(i), Me.MatrixAeqZyklenanzahl3D(i), Reihen3DfolgePacketTable.getMatrix(i))

        Next
    End Sub

    ''' <summary>
    ''' Berechnung und Zuschreibung der äquivalente Zyklenanzahl jedes EAPMatix
    ''' </summary>
    ''' <param name="statischeTragfaehigkeit"> Tragfaehigkeitsbodekennwerte</param>
    ''' <param name="MatrixAeqZyklenanzahl"> Wert der für die Speicherung der äquivalenten Zyklenanzahl jedes Lastpacket</param>
    ''' <param name="ReihenfolgePacketTable"> EAPMatrix für Sortierung</param>
    ''' <remarks></remarks>
    Public Sub getaequivalentZyklenanzahlMatrix(ByVal statischeTragfaehigkeit As Double, ByVal MatrixAeqZyklenanzahl As EAPZugMatrixAeqZyklenanzahlBerechnung, ByVal ReihenfolgePacketTable As EAPZugMatrixReihenfolgeBerechnung)

        '*** Erstellung des doppelte Ref N 
        Dim RefN As Double = ReihenfolgePacketTable.getElement(3, 0)

        '*** Aufruf der Methode für die Berechnung der Äquivalente Zyklenanzahl 
        For j As Integer = 0 To ReihenfolgePacketTable.countColumn - 1

            ' RefN starts from row 3, column 0 and is passed ByRef, so each column after the
            ' first starts from the value the previous column left. Every column uses the
            ' reference packet indices from rows 1 and 2 of column 0, while the result goes to
            ' the cell named by rows 1 and 2 of column j.
            MatrixAeqZyklenanzahl.setElement(getaequivalentZyklenanzahl(statischeTragfaehigkeit, ReihenfolgePacketTable.getElement(0, j), CInt(ReihenfolgePacketTable.getElement(1, 0)), CInt(ReihenfolgePacketTable.getElement(2, 0)), RefN), CInt(ReihenfolgePacketTable.getElement(1, j)), CInt(ReihenfolgePacketTable.getElement(2, j)))

        Next

    End Sub

    ''' <summary>
    ''' Berechnung und Zuschreibung der äquivalente Zyklenanzahl jede Element Matrix
    ''' </summary>
    ''' <param name="statischeTragfaehigkeit"> Tragfaehigkeitsbodekennwerte</param>
    ''' <param name="FaktorZugPacketTable"> Planmäßiggte Lastentragfaehigkeit für Zug</param>
    ''' <param name="j"> Position der Matrix </param> 
    ''' <param name="i"> Position der Matrix </param> 
    ''' <param name="RefN"> Anzahl der aequivalenten Zyklenanzahl</param>
    ''' <returns>Gibt die aequivalente Zyklenanzahl zurück</returns>
    ''' <remarks></remarks>
    Public Function getaequivalentZyklenanzahl(ByVal statischeTragfaehigkeit As Double, ByVal FaktorZugPacketTable As Double, ByVal j As Integer, ByVal i As Integer, ByRef RefN As Double) As Double

        '*** Erstellung der Toleranz
        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance

        '*** Erstellung von Pointer von Planmäßiggte Lastentragfaehigkeit für Zug
        Dim ZugPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        '*** Aufruf der Methode FaktorReduktion
        Dim FaktorZug As Double = EAPMatrixFaktorReduktion.getFaktorReduktion(AsymmetrischeZugwechsellast.getZugXmitt(ZugPacketTable(j)(0), ZugPacketTable(0)(i), statischeTragfaehigkeit), AsymmetrischeZugwechsellast.getZugX_zyk(ZugPacketTable(j)(0), ZugPacketTable(0)(i), statischeTragfaehigkeit), RefN)

        '*** Wenn Planmäßiggte Lastentragfaehigkeit null ist
        If FaktorZugPacketTable = 0 Then

            ' A target of exactly 0 sets RefN to 0 without iterating, which also sets the
            ' start value for the next column.
            RefN = 0

            Return RefN

            '*** Wenn Planmäßiggte Lastentragfaehigkeit NaN ist
        ElseIf Double.IsNaN(FaktorZugPacketTable) Or Double.IsNaN(FaktorZug) Then

            ' A NaN in the target or in the first factor yields NaN, and through ByRef the
            ' next column starts from NaN.
            RefN = Double.NaN

            Return RefN

        Else

            ' There is no iteration limit. The loop ends only when the factor is within
            ' tolerance of the target, when RefN falls below 0.25, or when FaktorZug becomes
            ' NaN, which makes this comparison false.
            While Math.Abs(FaktorZug - FaktorZugPacketTable) >= tolerance
                If FaktorZug - FaktorZugPacketTable >= tolerance Then

                    ' Too large a factor shrinks RefN and too small a factor grows it, by 1
                    ' plus the gap. Example: factor 0.9, target 0.7 and RefN 1000 give 1000 /
                    ' 1.2 ≈ 833.3.
                    RefN = RefN / (1 + Math.Abs(FaktorZug - FaktorZugPacketTable))

                Else

                    RefN = RefN * (1 + Math.Abs(FaktorZug - FaktorZugPacketTable))

                End If

                ' Counts below 0.25 are treated as no cycles.
                If RefN < 0.25 Then

                    RefN = 0

                    Exit While

                End If

                ' Only RefN changes between iterations; the mean and cyclic ratios depend
                ' solely on the reference packet and the capacity.
                FaktorZug = EAPMatrixFaktorReduktion.getFaktorReduktion(AsymmetrischeZugwechsellast.getZugXmitt(ZugPacketTable(j)(0), ZugPacketTable(0)(i), statischeTragfaehigkeit), AsymmetrischeZugwechsellast.getZugX_zyk(ZugPacketTable(j)(0), ZugPacketTable(0)(i), statischeTragfaehigkeit), RefN)

            End While


        End If

        Return RefN

    End Function

    ''' <summary>
    ''' Erstellung der Tabelle für Berichterstattung und Druck
    ''' </summary>
    ''' <param name="EingabeForm"> Variabel für Abruf von Berechnungsdaten im Projectordner</param>
    ''' <param name="NummerTabelle"> Definiert diePosition der Tabelle</param>
    ''' <param name="DataTable"> Definierung der Data Tabelle </param>
    ''' <remarks></remarks>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal NummerTabelle As Integer, ByRef DataTable As DataTable)

        '*** Erstellung von Pointer auf Tiefe z 
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

        '*** Wenn es mindestens eine Matrix gibt 
        If MatrixAeqZyklenanzahl3D.Count > 0 Then

            ' Without any matrix, the DataTable argument is left as passed in. NummerTabelle
            ' must be a valid depth index.
            DataTable = New DataTable

            '*** Hinzufügung der Spielräume innerhalb der Tabelle
            For i As Integer = 0 To Me.MatrixAeqZyklenanzahl3D(NummerTabelle).countColumn - 1
                ' Columns added without a type hold strings, so the numbers are stored as
                ' text.
                DataTable.Columns.Add()
            Next
            For j As Integer = 0 To Me.MatrixAeqZyklenanzahl3D(NummerTabelle).countRow - 1
                DataTable.Rows.Add()
            Next

            '*** Hinzufügung des Data Table
            For i As Integer = 0 To Me.MatrixAeqZyklenanzahl3D(NummerTabelle).countRow - 1
                ' Cell (0,0) is overwritten afterwards with the depth label, so its matrix
                ' value does not appear in the table.
                For j As Integer = 0 To Me.MatrixAeqZyklenanzahl3D(NummerTabelle).countColumn - 1
                    DataTable.Rows(i)(j) = Me.MatrixAeqZyklenanzahl3D(NummerTabelle).getElement(i, j)
                Next
            Next

            '*** Hinzufüngung der Name Tabelle 
            DataTable.Rows(0)(0) = "Tiefe = " & TiefeZVector.getElement(NummerTabelle).ToString

        End If

    End Sub

#End Region '*** Zielmethoden ***

#End Region '*** Methoden ***

End Class
