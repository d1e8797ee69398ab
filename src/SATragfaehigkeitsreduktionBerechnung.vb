''' <summary>
''' Runs the cyclic capacity reduction for three cases: tension plugged, compression plugged and
''' compression unplugged. For each case it builds a chain of three matrix stacks over the depth
''' count: maximum load per packet, loading sequence, then damage accumulation. It then writes the
''' factored accumulated damage into the shared reduction matrix and finally derives design cyclic
''' actions. All input and output goes through the global PROJEKTNEW object, so the depth vector,
''' packet tables and axial capacity results must exist before Ausfuehrung runs. The public fields
''' carry the stacks between steps: getReduktionFinal* and getBeanspruchungen only read fields that
''' the Mantelreibungsreduktion methods set earlier.
''' </summary>
<System.Serializable()> Public Class SATragfaehigkeitsreduktionBerechnung
    ''' <summary>
    ''' Each flat matrix field is only the template passed to add3DMatrix together with the depth
    ''' count; the matching 3D field is the stack that is later read by index through getMatrix.
    ''' </summary>
    Public DruckFmaxLastPacketPlug As SADruckMatrixFmaxBerechnung
    Public Druck3DFmaxLastPacketPlug As SADruckMatrix3DFmaxBerechnung
    Public DruckReihenfolgePlug As SADruckMatrixReihenfolgeBerechnung
    Public Druck3DReihenfolgePlug As SADruckMatrix3DReihenfolgeBerechnung
    Public DruckSchadenAkkPlug As SADruckMatrixSchadenAkkumulationBerechnung
    Public Druck3DSchadenAkkPlug As SADruckMatrix3DSchadenAkkumulationBerechnung

    ''' <summary>
    ''' Compression is computed a second time for the unplugged case; getBeanspruchungen reads only
    ''' the plugged stacks.
    ''' </summary>
    Public DruckFmaxLastPacketUnplug As SADruckMatrixFmaxBerechnung
    Public Druck3DFmaxLastPacketUnplug As SADruckMatrix3DFmaxBerechnung
    Public DruckReihenfolgeUnplug As SADruckMatrixReihenfolgeBerechnung
    Public Druck3DReihenfolgeUnplug As SADruckMatrix3DReihenfolgeBerechnung
    Public DruckSchadenAkkUnplug As SADruckMatrixSchadenAkkumulationBerechnung
    Public Druck3DSchadenAkkUnplug As SADruckMatrix3DSchadenAkkumulationBerechnung

    ''' <summary>
    ''' Tension has a plugged set only.
    ''' </summary>
    Public ZugFmaxLastPacketPlug As SAZugMatrixFmaxBerechnung
    Public Zug3DFmaxLastPacketPlug As SAZugMatrix3DFmaxBerechnung
    Public ZugReihenfolgePlug As SAZugMatrixReihenfolgeBerechnung
    Public Zug3DReihenfolgePlug As SAZugMatrix3DReihenfolgeBerechnung
    Public ZugSchadenAkkPlug As SAZugMatrixSchadenAkkumulationBerechnung
    Public Zug3DSchadenAkkPlug As SAZugMatrix3DSchadenAkkumulationBerechnung


    ''' <summary>
    ''' The steps run in a fixed order. GrenzzustandAxialeTragfaehigkeit must come before the
    ''' DesignAxialeTrag vectors are read, and each Mantelreibungsreduktion call must come before
    ''' the getReduktionFinal call that reads its stack.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        ' Tiefevektor übernehmen
        Dim Tiefe As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

        ' Mantelreibung Minimum berechen
        PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.GrenzzustandAxialeTragfaehigkeit()

        ' Tragfaehigkeitsreduktion Matrix mit der Tiefe anlegen
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion = New MatrixTragReduktionBerechnung(Tiefe.length, 8)
        ' The reduction matrix has one row per depth entry and eight columns; the three
        ' getReduktionFinal methods below write columns 2, 4 and 6 in turn.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getNummer(Tiefe)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.CopyVector(1, Tiefe)

        ' Mantelreibungsreduktion Berechnung - Zug - Plugged
        MantelreibungsreduktionZugPlug()
        ' The design capacity vector is handed to getTragfaehigketiFinalZugPlug only after column
        ' 2 has been written; the two compression blocks below repeat this pattern with columns 4
        ' and 6.
        Dim ZugTragfaehigkeitsreduktionPlugged As Vector = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragZugPlugged
        getReduktionFinalZugPlug(Zug3DSchadenAkkPlug, PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getTragfaehigketiFinalZugPlug(ZugTragfaehigkeitsreduktionPlugged)

        ' Mantelreibungsreduktion Berechnung - Druck - Plugged
        MantelreibungsreduktionDruckPlug()
        Dim DruckTragfaehigkeitsreduktionPlugged As Vector = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragDruckPlugged
        getReduktionFinalDruckPlug(Druck3DSchadenAkkPlug, PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getTragfaehigketiFinalDruckPlug(DruckTragfaehigkeitsreduktionPlugged)

        ' Mantelreibungsreduktion Berechnung - Druck - Unplugged
        MantelreibungsreduktionDruckUnplug()
        Dim DruckTragfaehigkeitsreduktionUnplugged As Vector = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragDruckUnplugged
        getReduktionFinalDruckUnplug(Druck3DSchadenAkkUnplug, PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getTragfaehigketiFinalDruckUnplug(DruckTragfaehigkeitsreduktionUnplugged)

        ' Berechnung der zyklischen Beanspruchung
        getBeanspruchungen()
    End Sub

    ''' <summary>
    ''' Builds the compression plugged chain from PfahlMantelAkkuDruckAeussere. The Fmax stack feeds
    ''' getDruck3DReihenfolge, whose stack then feeds getDruck3DSchadenAkkumulation, so the three
    ''' blocks cannot be reordered.
    ''' </summary>
    Public Sub MantelreibungsreduktionDruckPlug()
        Dim DesignMantelreibungDruck As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckAeussere
        Dim Tiefe As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        Dim LastPaket As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable

        ' Fmax Berechnung Druck Plug
        Druck3DFmaxLastPacketPlug = New SADruckMatrix3DFmaxBerechnung()
        ' The template is sized like the compression packet table; LastPaket(0) throws when the
        ' table has no rows.
        DruckFmaxLastPacketPlug = New SADruckMatrixFmaxBerechnung(LastPaket.Count, LastPaket(0).Count)
        Druck3DFmaxLastPacketPlug.add3DMatrix(Tiefe.length, DruckFmaxLastPacketPlug)
        Druck3DFmaxLastPacketPlug.getFmax3DMatrix(DesignMantelreibungDruck)

        ' Reihenfolge der Belastung Druck Plug
        Druck3DReihenfolgePlug = New SADruckMatrix3DReihenfolgeBerechnung()
        DruckReihenfolgePlug = New SADruckMatrixReihenfolgeBerechnung(4, 1)
        Druck3DReihenfolgePlug.add3DMatrix(Tiefe.length, DruckReihenfolgePlug)
        Druck3DReihenfolgePlug.getDruck3DReihenfolge(Tiefe, Druck3DFmaxLastPacketPlug)

        ' Schaden Akkumulation Druck Plug
        Druck3DSchadenAkkPlug = New SADruckMatrix3DSchadenAkkumulationBerechnung()
        ' The 12 rows of the damage template match the row indices 0 to 11 that
        ' getSchadenAkkumulation fills.
        DruckSchadenAkkPlug = New SADruckMatrixSchadenAkkumulationBerechnung(12, 1)
        Druck3DSchadenAkkPlug.add3DMatrix(Tiefe.length, DruckSchadenAkkPlug)
        Druck3DSchadenAkkPlug.getDruck3DSchadenAkkumulation(DesignMantelreibungDruck, Druck3DReihenfolgePlug)
    End Sub

    ''' <summary>
    ''' Runs the same chain as MantelreibungsreduktionDruckPlug, but on a fresh vector sized by
    ''' Kennwerte(0). replaceVector and addVector bring PfahlMantelAkkuDruckAeussere and
    ''' PfahlMantelAkkuDruckInnere into it.
    ''' </summary>
    Public Sub MantelreibungsreduktionDruckUnplug()
        Dim Kennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim DesignMantelreibungDruck As Vector = New Vector(Kennwerte(0).length) ' Mantelreibung Vektor der nur Nullen enthaelt
        ' Berechnung der Manteltragfaehigkeit - treibende Kraefte
        DesignMantelreibungDruck.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckAeussere)
        ' Berechnung der Manteltragfaehigkeit - rückhaltende Kraefte
        DesignMantelreibungDruck.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckInnere)

        Dim Tiefe As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        Dim LastPaket As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable

        ' Fmax Berechnung Druck Unplug
        Druck3DFmaxLastPacketUnplug = New SADruckMatrix3DFmaxBerechnung()
        DruckFmaxLastPacketUnplug = New SADruckMatrixFmaxBerechnung(LastPaket.Count, LastPaket(0).Count)
        Druck3DFmaxLastPacketUnplug.add3DMatrix(Tiefe.length, DruckFmaxLastPacketUnplug)
        Druck3DFmaxLastPacketUnplug.getFmax3DMatrix(DesignMantelreibungDruck)

        ' Reihenfolge der Belastung Druck Unplug
        Druck3DReihenfolgeUnplug = New SADruckMatrix3DReihenfolgeBerechnung()
        DruckReihenfolgeUnplug = New SADruckMatrixReihenfolgeBerechnung(4, 1)
        Druck3DReihenfolgeUnplug.add3DMatrix(Tiefe.length, DruckReihenfolgeUnplug)
        Druck3DReihenfolgeUnplug.getDruck3DReihenfolge(Tiefe, Druck3DFmaxLastPacketUnplug)

        ' Schaden Akkumulation Druck Unplug
        Druck3DSchadenAkkUnplug = New SADruckMatrix3DSchadenAkkumulationBerechnung()
        DruckSchadenAkkUnplug = New SADruckMatrixSchadenAkkumulationBerechnung(12, 1)
        Druck3DSchadenAkkUnplug.add3DMatrix(Tiefe.length, DruckSchadenAkkUnplug)

        ' Unplugged - Berechnung Drucktragfaehigkeit mit Widerlager
        Druck3DSchadenAkkUnplug.getDruck3DSchadenAkkumulation(DesignMantelreibungDruck, Druck3DReihenfolgeUnplug)
    End Sub

    ''' <summary>
    ''' Tension counterpart of MantelreibungsreduktionDruckPlug, using PfahlMantelAkkuZugAeussere
    ''' and the tension packet table; the resulting Zug3DSchadenAkkPlug is read by
    ''' getReduktionFinalZugPlug and getBeanspruchungen.
    ''' </summary>
    Public Sub MantelreibungsreduktionZugPlug()
        Dim DesignMantelreibungZug As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuZugAeussere
        Dim Tiefe As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        Dim LastPaket As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        ' Fmax Berechnung Zug Plug
        Zug3DFmaxLastPacketPlug = New SAZugMatrix3DFmaxBerechnung()
        ZugFmaxLastPacketPlug = New SAZugMatrixFmaxBerechnung(LastPaket.Count, LastPaket(0).Count)
        Zug3DFmaxLastPacketPlug.add3DMatrix(Tiefe.length, ZugFmaxLastPacketPlug)
        Zug3DFmaxLastPacketPlug.getFmax3DMatrix(DesignMantelreibungZug)

        ' Reihenfolge der Belastung Zug Plug
        Zug3DReihenfolgePlug = New SAZugMatrix3DReihenfolgeBerechnung()
        ZugReihenfolgePlug = New SAZugMatrixReihenfolgeBerechnung(4, 1)
        Zug3DReihenfolgePlug.add3DMatrix(Tiefe.length, ZugReihenfolgePlug)
        Zug3DReihenfolgePlug.getZug3DReihenfolge(Tiefe, Zug3DFmaxLastPacketPlug)

        ' Schaden Akkumulation Zug Plug
        Zug3DSchadenAkkPlug = New SAZugMatrix3DSchadenAkkumulationBerechnung()
        ZugSchadenAkkPlug = New SAZugMatrixSchadenAkkumulationBerechnung(12, 1)
        Zug3DSchadenAkkPlug.add3DMatrix(Tiefe.length, ZugSchadenAkkPlug)
        Zug3DSchadenAkkPlug.getZug3DSchadenAkkumulation(DesignMantelreibungZug, Zug3DReihenfolgePlug)
    End Sub

    ' Berechnung der Reduktion und Eintargung in die Matrix Tragefaehgkeitsreduktion
    Public Sub getReduktionFinalZugPlug(ByVal Matrix3DSchadenAkkumulation As SAZugMatrix3DSchadenAkkumulationBerechnung, ByRef MatrixTragReduktion As MatrixTragReduktionBerechnung)
        Dim Modellfaktor As Double = PROJEKTNEW.Eingabedaten.AxialZyklischLast.Modellfaktor
        Dim AxialeTragfaehigkeit As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung

        ' Betrag der rueckhaltenden Beanspruchung in die letzte Spalte der letzen Matrix eintrugen
        For i As Integer = Matrix3DSchadenAkkumulation.Count - 1 To 0 Step -1
            ' For each stack index i the entry is Modellfaktor * axialGEO2unguenVeraendEinwirkung
            ' * the row 11 value at countColumn - 2, e.g. 1.2 * 1.5 * 10 = 18. For matrices filled
            ' as in getSchadenAkkumulation, that cell is the running damage total of the last
            ' packet. Each i is written independently, so the descending loop order does not
            ' change the result. The stack must not hold more matrices than the reduction matrix
            ' has rows.
            MatrixTragReduktion.setElement(Modellfaktor * AxialeTragfaehigkeit * Matrix3DSchadenAkkumulation.getMatrix(i).getElement(11, Matrix3DSchadenAkkumulation.getMatrix(i).countColumn - 2), i, 2)
        Next
    End Sub

    Public Sub getReduktionFinalDruckPlug(ByVal Matrix3DSchadenAkkumulation As SADruckMatrix3DSchadenAkkumulationBerechnung, ByRef MatrixTragReduktion As MatrixTragReduktionBerechnung)
        Dim Modellfaktor As Double = PROJEKTNEW.Eingabedaten.AxialZyklischLast.Modellfaktor
        Dim AxialeTragfaehigkeit As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung

        ' Betrag der rueckhaltenden Beanspruchung in die letzte Spalte der letzen Matrix eintrugen
        For i As Integer = Matrix3DSchadenAkkumulation.Count - 1 To 0 Step -1
            ' Same calculation as getReduktionFinalZugPlug, applied to the compression plugged
            ' stack and written to column 4.
            MatrixTragReduktion.setElement(Modellfaktor * AxialeTragfaehigkeit * Matrix3DSchadenAkkumulation.getMatrix(i).getElement(11, Matrix3DSchadenAkkumulation.getMatrix(i).countColumn - 2), i, 4)
        Next
    End Sub

    Public Sub getReduktionFinalDruckUnplug(ByVal Matrix3DSchadenAkkumulation As SADruckMatrix3DSchadenAkkumulationBerechnung, ByRef MatrixTragReduktion As MatrixTragReduktionBerechnung)
        Dim Modellfaktor As Double = PROJEKTNEW.Eingabedaten.AxialZyklischLast.Modellfaktor
        Dim AxialeTragfaehigkeit As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung

        ' Betrag der rueckhaltenden Beanspruchung in die letzte Spalte der letzen Matrix eintrugen
        For i As Integer = Matrix3DSchadenAkkumulation.Count - 1 To 0 Step -1
            ' Same calculation again for the compression unplugged stack, written to column 6.
            MatrixTragReduktion.setElement(Modellfaktor * AxialeTragfaehigkeit * Matrix3DSchadenAkkumulation.getMatrix(i).getElement(11, Matrix3DSchadenAkkumulation.getMatrix(i).countColumn - 2), i, 6)
        Next
    End Sub

    ' Berechnung der zyklischen Beanspruchung
    Public Sub getBeanspruchungen()
        ' Both results use only the last matrix of each plugged stack (index Count - 1) and,
        ' within it, the packet with the largest row 9 value. Each result is Fmitt *
        ' axialGEO2StaendEinwirkung plus F_zyk * axialGEO2unguenVeraendEinwirkung, e.g. 50 * 1.35
        ' + 20 * 1.5 = 97.5. These values are applied as constants to vectors of
        ' Kennwerte(0).length entries.
        Dim Kennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim AxialTragfaehigkeitsBerechnung As AxialTragfaehigkeitsBerechnung = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung

        ' Both result fields are replaced with new vectors on every call, so results from a
        ' previous run are not added onto.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung = New Vector(Kennwerte(0).length)
        Dim ZugBeanspruchungFmitt As Vector = New Vector(Kennwerte(0).length)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung = New Vector(Kennwerte(0).length)
        Dim DruckBeanspruchungFmitt As Vector = New Vector(Kennwerte(0).length)

        ' Zug Beanspruchung
        Dim ZugIndex As Integer = getZugBeanspruchungFmax(Zug3DSchadenAkkPlug.getMatrix(Zug3DSchadenAkkPlug.Count - 1))
        ZugBeanspruchungFmitt.addConstante(getBeanspruchungZugFmitt(Zug3DSchadenAkkPlug.getMatrix(Zug3DSchadenAkkPlug.Count - 1), ZugIndex))
        ZugBeanspruchungFmitt.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2StaendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung.addConstante(getBeanspruchungZugF_zyk(Zug3DSchadenAkkPlug.getMatrix(Zug3DSchadenAkkPlug.Count - 1), ZugIndex))
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung)
        ' The cyclic part is scaled by its own factor before the separately scaled mean part is
        ' added, so neither factor touches the other part.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung.addVector(ZugBeanspruchungFmitt)

        ' Druck Beanspruchung plugged
        Dim DruckIndex As Integer = getDruckBeanspruchungFmax(Druck3DSchadenAkkPlug.getMatrix(Druck3DSchadenAkkPlug.Count - 1))
        DruckBeanspruchungFmitt.addConstante(getBeanspruchungDruckFmitt(Druck3DSchadenAkkPlug.getMatrix(Druck3DSchadenAkkPlug.Count - 1), DruckIndex))
        DruckBeanspruchungFmitt.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2StaendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung.addConstante(getBeanspruchungDruckF_zyk(Druck3DSchadenAkkPlug.getMatrix(Druck3DSchadenAkkPlug.Count - 1), DruckIndex))
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung.addVector(DruckBeanspruchungFmitt)
    End Sub

    ' Berechnung des Indexes der zyklischen Beanspruchung Zug
    Public Function getZugBeanspruchungFmax(ByVal ZugSchadenAkkPlug As SAZugMatrixSchadenAkkumulationBerechnung) As Integer
        ' Returns the column with the largest positive row 9 value. The strict comparison keeps
        ' the first of equal maxima, and if no value exceeds 0 the result is 0. Index only ever
        ' holds whole numbers, so the final CInt is exact.
        Dim MaxPacket As Double = 0
        Dim Index As Double = 0
        For i As Integer = 0 To ZugSchadenAkkPlug.countColumn - 1
            If ZugSchadenAkkPlug.getElement(9, i) > MaxPacket Then
                MaxPacket = ZugSchadenAkkPlug.getElement(9, i)
                Index = i
            End If
        Next
        Return CInt(Index)
    End Function

    ' Berechnung des Indexes der zyklischen Beanspruchung Druck
    Public Function getDruckBeanspruchungFmax(ByVal DruckSchadenAkkPlug As SADruckMatrixSchadenAkkumulationBerechnung) As Integer
        ' Same search on the compression matrix: row 9 values 5, 8, 8, 0 give index 1. A trailing
        ' zero column left by Insert can never win, because 0 is not greater than the starting
        ' maximum.
        Dim MaxPacket As Double = 0
        Dim Index As Double = 0
        For i As Integer = 0 To DruckSchadenAkkPlug.countColumn - 1
            If DruckSchadenAkkPlug.getElement(9, i) > MaxPacket Then
                MaxPacket = DruckSchadenAkkPlug.getElement(9, i)
                Index = i
            End If
        Next
        Return CInt(Index)
    End Function

    ' Berechnung der Druck Beanspruchung - Fmitt
    Public Function getBeanspruchungDruckFmitt(ByVal DruckSchadenAkkPlug As SADruckMatrixSchadenAkkumulationBerechnung, ByVal Index As Integer) As Double
        ' Returns the magnitude of row 2 only when it is zero or negative: -30 gives 30, while 25
        ' gives 0.
        If DruckSchadenAkkPlug.getElement(2, Index) > 0 Then
            Return 0
        ElseIf DruckSchadenAkkPlug.getElement(2, Index) <= 0 Then
            Return Math.Abs(DruckSchadenAkkPlug.getElement(2, Index))
        End If
        ' Reached only when row 2 is NaN, since both comparisons are then false.
        Return 0
    End Function

    ' Berechnung der Druck Beanspruchung - F zyklisch
    Public Function getBeanspruchungDruckF_zyk(ByVal DruckSchadenAkkPlug As SADruckMatrixSchadenAkkumulationBerechnung, ByVal Index As Integer) As Double
        ' Both branches return the magnitude of row 3, so the sign of row 2 matters only when it
        ' is NaN, which falls through to 0.
        If DruckSchadenAkkPlug.getElement(2, Index) > 0 Then
            Return Math.Abs(DruckSchadenAkkPlug.getElement(3, Index))
        ElseIf DruckSchadenAkkPlug.getElement(2, Index) <= 0 Then
            Return Math.Abs(DruckSchadenAkkPlug.getElement(3, Index))
        End If
        Return 0
    End Function

    ' Berechnung der Zug Beanspruchung - Fmitt
    Public Function getBeanspruchungZugFmitt(ByVal ZugSchadenAkkPlug As SAZugMatrixSchadenAkkumulationBerechnung, ByVal Index As Integer) As Double
        ' Mirror of getBeanspruchungDruckFmitt: row 2 is kept when zero or positive (25 gives 25)
        ' and replaced by 0 when negative; a NaN also ends at 0.
        If ZugSchadenAkkPlug.getElement(2, Index) < 0 Then
            Return 0
        ElseIf ZugSchadenAkkPlug.getElement(2, Index) >= 0 Then
            Return ZugSchadenAkkPlug.getElement(2, Index)
        End If
        Return 0
    End Function

    ' Berechnung der Zug Beanspruchung - F zyklisch
    Public Function getBeanspruchungZugF_zyk(ByVal ZugSchadenAkkPlug As SAZugMatrixSchadenAkkumulationBerechnung, ByVal Index As Integer) As Double
        ' Returns the magnitude of row 3 for any row 2 that is not NaN, so -12 in row 3 gives 12.
        If ZugSchadenAkkPlug.getElement(2, Index) < 0 Then
            Return Math.Abs(ZugSchadenAkkPlug.getElement(3, Index))
        ElseIf ZugSchadenAkkPlug.getElement(2, Index) >= 0 Then
            Return Math.Abs(ZugSchadenAkkPlug.getElement(3, Index))
        End If
        Return 0
    End Function
End Class
