''' <summary>
''' Klasse für die Berechnung aller Gleichungesbestandteile der These(Erweiterungsansatz) Kapitel 4.2.1  bis 4.2.4
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class EAPTragfaehigkeitsreduktionBerechnung

#Region " Felder "
    '############################################### Last Entlastunngszyklus Druck Plug 
    Public DruckFakRedLastPacketPlug As EAPDruckMatrixReduktionFakBerechnung
    ''' <summary>
    ''' The Druck and Zug fields are replaced on every run by the matching
    ''' Mantelreibungsreduktion method, with one matrix per depth in each 3D container.
    ''' </summary>
    Public DruckFakRed3DLastPacketPlug As EAPDruckMatrix3DReduktionFakBerechnung
    Public DruckReihenfolgePlug As EAPDruckMatrixReihenfolgeBerechnung
    Public Druck3DReihenfolgePlug As EAPDruckMatrix3DReihenfolgeBerechnung
    Public DruckAeqZykLastPacketPlug As EAPDruckMatrixAeqZyklenanzahlBerechnung
    Public DruckAeqZyk3DLastPacketPlug As EAPDruckMatrix3DAeqZyklenanzahlBerechnung
    Public DruckTragfaehigkeitsreduktionPlug As EAPDruckMatrixTragReduktionBerechnung

    '############################################### Last Entlastunngszyklus Druck UnPlug 
    Public DruckFakRedLastPacketUnplug As EAPDruckMatrixReduktionFakBerechnung
    Public DruckFakRed3DLastPacketUnplug As EAPDruckMatrix3DReduktionFakBerechnung
    Public DruckReihenfolgeUnplug As EAPDruckMatrixReihenfolgeBerechnung
    Public Druck3DReihenfolgeUnplug As EAPDruckMatrix3DReihenfolgeBerechnung
    Public DruckAeqZykLastPacketUnplug As EAPDruckMatrixAeqZyklenanzahlBerechnung
    Public DruckAeqZyk3DLastPacketUnplug As EAPDruckMatrix3DAeqZyklenanzahlBerechnung
    Public DruckTragfaehigkeitsreduktionUnplug As EAPDruckMatrixTragReduktionBerechnung

    '############################################### Last Entlastunngszyklus Zug Plug 
    Public ZugFakRedLastPacketPlug As EAPZugMatrixReduktionFakBerechnung
    Public ZugFakRed3DLastPacketPlug As EAPZugMatrix3DReduktionFakBerechnung
    Public ZugReihenfolgePlug As EAPZugMatrixReihenfolgeBerechnung
    Public Zug3DReihenfolgePlug As EAPZugMatrix3DReihenfolgeBerechnung
    Public ZugAeqZykLastPacketPlug As EAPZugMatrixAeqZyklenanzahlBerechnung
    Public ZugAeqZyk3DLastPacketPlug As EAPZugMatrix3DAeqZyklenanzahlBerechnung
    Public ZugTragfaehigkeitsreduktionPlug As EAPZugMatrixTragReduktionBerechnung

#End Region '*** Felder ***

#Region "Methoden"

    ''' <summary>
    ''' Runs the cyclic check in a fixed order: limit state, result matrix, tension plugged,
    ''' compression plugged, compression unplugged, then design loads. Each getReduktionFinal
    ''' call fills its column before the matching getTragfaehigketiFinal call.
    ''' getBeanspruchungen comes last because it reads the plugged tension and compression
    ''' tables built by the Mantelreibungsreduktion methods.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)

        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim PfahlMantelAkkuDruckAeussere As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckAeussere
        Dim PfahlSpitzenDruckPlugged As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckPlugged
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

        ' Called before any DesignAxialeTrag vector is read from AxialGrenzzustandBerechnung
        ' below.
        PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.GrenzzustandAxialeTragfaehigkeit()

        '*** Initializierung Tragfähigkeitsreduktionberechnung
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion = New MatrixTragReduktionBerechnung(TiefeZVector.length, 8)
        ' The result matrix has one row per depth and 8 columns. Column 1 takes the depths
        ' next, and columns 2, 4 and 6 take the model-factored reductions for tension plugged,
        ' compression plugged and compression unplugged.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getNummer(TiefeZVector)

        '*** Kopiere Tiefewerten aus AxialTragfaehigkeitsBerechnung
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.CopyVector(1, TiefeZVector)

        '*** Mantelreibungsberechnung Zug Plug
        MantelreibungsreduktionZugPlug()

        '*** Zuschreiben Statischetragfähigkeit
        Dim DesignAxialeTragZugPlugged As Vector = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragZugPlugged
        '*** Trgfähigkeitsreduktionberechnung (Zug als Endraktion)
        getReduktionFinalZugPlug(ZugTragfaehigkeitsreduktionPlug, PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion)
        ' Runs only after column 2 has been filled for tension plugged.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getTragfaehigketiFinalZugPlug(DesignAxialeTragZugPlugged)

        '*** Mantelreibungsberechnung Druck Plug
        MantelreibungsreduktionDruckPlug()

        '*** Zuschreiben Statischetragfähigkeit
        Dim DesignAxialeTragDruckPlugged As Vector = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragDruckPlugged
        '*** Trgfähigkeitsreduktionberechnung (Druck als Endraktion Plug)
        getReduktionFinalDruckPlug(DruckTragfaehigkeitsreduktionPlug, PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion)
        ' Runs only after column 4 has been filled for compression plugged.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getTragfaehigketiFinalDruckPlug(DesignAxialeTragDruckPlugged)

        '*** Mantelreibungsberechnung Druck UnPlug
        MantelreibungsreduktionDruckUnplug()

        '*** Zuschreiben Statischetragfähigkeit
        Dim DesignAxialeTragDruckUnplugged As Vector = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragDruckUnplugged
        '*** Trgfähigkeitsreduktionberechnung (Druck als Endraktion UnPlug)
        getReduktionFinalDruckUnplug(DruckTragfaehigkeitsreduktionUnplug, PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion)
        ' Runs only after column 6 has been filled for compression unplugged.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion.getTragfaehigketiFinalDruckUnplug(DesignAxialeTragDruckUnplugged)

        '*** Beanspruchungen 
        getBeanspruchungen()

    End Sub

#Region "Druckberechnungen"

    ''' <summary>
    ''' Compression plugged case, based on the outer accumulated shaft resistance only. The
    ''' steps cannot be reordered: the factor reduction per depth feeds the ordering, the
    ''' ordering feeds the equivalent cycle counts, and both feed the 7-column reduction table
    ''' whose column 6 getReduktionFinalDruckPlug scales. One matrix per depth is created from
    ''' TiefeZVector.length, so PfahlMantelAkkuDruckAeussere must have the same length.
    ''' </summary>
    Public Sub MantelreibungsreduktionDruckPlug()

        ' At least one packet row is required, since DruckPacketTable(0).Count sizes the
        ' matrices and fails on an empty list.
        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim PfahlMantelAkkuDruckAeussere As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckAeussere
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

        '*** Initializierung 3D Matrix von Matrix für Faktor Reduktion
        DruckFakRed3DLastPacketPlug = New EAPDruckMatrix3DReduktionFakBerechnung()
        '*** Initilisierung der Matrix für Faktor Reduktion 
        DruckFakRedLastPacketPlug = New EAPDruckMatrixReduktionFakBerechnung(DruckPacketTable.Count, DruckPacketTable(0).Count)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix 
        DruckFakRed3DLastPacketPlug.add3DMatrix(TiefeZVector.length, DruckFakRedLastPacketPlug)
        '*** Berechnung der Faktorreduktion der Matrix
        DruckFakRed3DLastPacketPlug.getFaktorReduktion3DMatrix(PfahlMantelAkkuDruckAeussere)

        '*** Initializierung 3D Matrix von Matrix für Reihenfolge
        Druck3DReihenfolgePlug = New EAPDruckMatrix3DReihenfolgeBerechnung()
        '*** Initilisierung der Matrix für Reihenfolge
        DruckReihenfolgePlug = New EAPDruckMatrixReihenfolgeBerechnung(4, 1)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix
        Druck3DReihenfolgePlug.add3DMatrix(TiefeZVector.length, DruckReihenfolgePlug)
        '*** Leerung aller Zeiten von 3D Matrix
        Druck3DReihenfolgePlug.getDruck3DReihenfolge(TiefeZVector, DruckFakRed3DLastPacketPlug)

        '*** Initializierung 3D Matrix von Matrix für äquivalente Zyklenanzahl
        DruckAeqZyk3DLastPacketPlug = New EAPDruckMatrix3DAeqZyklenanzahlBerechnung()
        '*** Initilisierung der Matrix für äquivalente Zyklenanzahl
        DruckAeqZykLastPacketPlug = New EAPDruckMatrixAeqZyklenanzahlBerechnung(DruckPacketTable.Count, DruckPacketTable(0).Count)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix
        DruckAeqZyk3DLastPacketPlug.add3DMatrix(TiefeZVector.length, DruckAeqZykLastPacketPlug)
        '*** Berechnung der äquivalente Zyklenanzahl der 3D Matrix
        DruckAeqZyk3DLastPacketPlug.getaequivalentZyklenanzahl3DMatrix(PfahlMantelAkkuDruckAeussere, Druck3DReihenfolgePlug)

        '*** Initializierung Klasse von EAPDruckMatrixTragReduktionBerechnung
        DruckTragfaehigkeitsreduktionPlug = New EAPDruckMatrixTragReduktionBerechnung(TiefeZVector.length, 7)
        '*** Erstellung des Vectors Nummer
        DruckTragfaehigkeitsreduktionPlug.getNummer(TiefeZVector)
        '*** Kopiere Tiefewerten aus AxialTragfaehigkeitsBerechnung
        DruckTragfaehigkeitsreduktionPlug.CopyVector(1, TiefeZVector)

        '*** Erstellung des Vectors Summatoria 3Dn
        DruckTragfaehigkeitsreduktionPlug.getSummatoria3DN(DruckAeqZyk3DLastPacketPlug)

        '*** Erstellung der ganze Vectoren Xmitt
        DruckTragfaehigkeitsreduktionPlug.getAequivalentXmitt(Druck3DReihenfolgePlug)

        '*** Erstellung der ganze Vectoren Xzykl
        DruckTragfaehigkeitsreduktionPlug.getAequivalentXzykl(Druck3DReihenfolgePlug)

        '*** Erstellung des Vectors FaktorReduktionFinal
        DruckTragfaehigkeitsreduktionPlug.getFaktorReduktionFinal(PfahlMantelAkkuDruckAeussere)

        '*** Erstellung des finalen Vectors Reduktion
        DruckTragfaehigkeitsreduktionPlug.getReduktionFinal(PfahlMantelAkkuDruckAeussere)

    End Sub

    ''' <summary>
    ''' Same pipeline as the plugged case, but the capacity per depth is outer plus inner
    ''' accumulated shaft resistance.
    ''' </summary>
    Public Sub MantelreibungsreduktionDruckUnplug()

        Dim DruckPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.DruckPacketTable
        Dim TragfaehigkeitBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        ' The sum is built in a separate vector so that addVector acts on this vector and not
        ' on PfahlMantelAkkuDruckAeussere itself. Its length comes from
        ' TragfaehigkeitBodenKennwerte(0) and must match TiefeZVector, whose length sets the
        ' number of depth matrices.
        Dim NumPfahlMantelAkkuDruckAeussere As Vector = New Vector(TragfaehigkeitBodenKennwerte(0).length)
        NumPfahlMantelAkkuDruckAeussere.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckAeussere)
        ' Example at one depth: outer 1200 and inner 300 give 1500 as the unplugged capacity.
        NumPfahlMantelAkkuDruckAeussere.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckInnere)
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

        '*** Initializierung 3D Matrix von Matrix für Faktor Reduktion
        DruckFakRed3DLastPacketUnplug = New EAPDruckMatrix3DReduktionFakBerechnung()
        '*** Initilisierung der Matrix für Faktor Reduktion 
        DruckFakRedLastPacketUnplug = New EAPDruckMatrixReduktionFakBerechnung(DruckPacketTable.Count, DruckPacketTable(0).Count)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix 
        DruckFakRed3DLastPacketUnplug.add3DMatrix(TiefeZVector.length, DruckFakRedLastPacketUnplug)
        '*** Berechnung der Faktorreduktion der Matrix
        DruckFakRed3DLastPacketUnplug.getFaktorReduktion3DMatrix(NumPfahlMantelAkkuDruckAeussere)

        '*** Initializierung 3D Matrix von Matrix für Reihenfolge
        Druck3DReihenfolgeUnplug = New EAPDruckMatrix3DReihenfolgeBerechnung()
        '*** Initilisierung der Matrix für Reihenfolge
        DruckReihenfolgeUnplug = New EAPDruckMatrixReihenfolgeBerechnung(4, 1)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix
        Druck3DReihenfolgeUnplug.add3DMatrix(TiefeZVector.length, DruckReihenfolgeUnplug)
        '*** Leerung aller Zeiten von 3D Matrix
        Druck3DReihenfolgeUnplug.getDruck3DReihenfolge(TiefeZVector, DruckFakRed3DLastPacketUnplug)

        '*** Initializierung 3D Matrix von Matrix für äquivalente Zyklenanzahl
        DruckAeqZyk3DLastPacketUnplug = New EAPDruckMatrix3DAeqZyklenanzahlBerechnung()
        '*** Initilisierung der Matrix für äquivalente Zyklenanzahl
        DruckAeqZykLastPacketUnplug = New EAPDruckMatrixAeqZyklenanzahlBerechnung(DruckPacketTable.Count, DruckPacketTable(0).Count)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix
        DruckAeqZyk3DLastPacketUnplug.add3DMatrix(TiefeZVector.length, DruckAeqZykLastPacketUnplug)
        '*** Berechnung der äquivalente Zyklenanzahl der 3D Matrix
        DruckAeqZyk3DLastPacketUnplug.getaequivalentZyklenanzahl3DMatrix(NumPfahlMantelAkkuDruckAeussere, Druck3DReihenfolgeUnplug)

        '*** Initializierung Klasse von EAPDruckMatrixTragReduktionBerechnung
        DruckTragfaehigkeitsreduktionUnplug = New EAPDruckMatrixTragReduktionBerechnung(TiefeZVector.length, 7)
        '*** Erstellung des Vectors Nummer
        DruckTragfaehigkeitsreduktionUnplug.getNummer(TiefeZVector)
        '*** Kopiere Tiefewerten aus AxialTragfaehigkeitsBerechnung
        DruckTragfaehigkeitsreduktionUnplug.CopyVector(1, TiefeZVector)

        '*** Erstellung des Vectors Summatoria 3Dn
        DruckTragfaehigkeitsreduktionUnplug.getSummatoria3DN(DruckAeqZyk3DLastPacketUnplug)

        '*** Erstellung der ganze Vectoren Xmitt
        DruckTragfaehigkeitsreduktionUnplug.getAequivalentXmitt(Druck3DReihenfolgeUnplug)

        '*** Erstellung der ganze Vectoren Xzykl
        DruckTragfaehigkeitsreduktionUnplug.getAequivalentXzykl(Druck3DReihenfolgeUnplug)

        '*** Erstellung des Vectors FaktorReduktionFinal
        DruckTragfaehigkeitsreduktionUnplug.getFaktorReduktionFinal(NumPfahlMantelAkkuDruckAeussere)

        '*** Erstellung des finalen Vectors Reduktion
        DruckTragfaehigkeitsreduktionUnplug.getReduktionFinal(NumPfahlMantelAkkuDruckAeussere)

    End Sub

#End Region

#Region "Zugberechnung"

    ''' <summary>
    ''' Tension is computed only for the plugged case, with the outer accumulated tension shaft
    ''' resistance. The step order follows the compression case, and column 6 of
    ''' ZugTragfaehigkeitsreduktionPlug feeds column 2 of the result matrix.
    ''' </summary>
    Public Sub MantelreibungsreduktionZugPlug()

        Dim PfahlMantelAkkuZugAeussere As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuZugAeussere
        Dim TiefeZVector As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
        ' At least one packet row is required, as ZugPacketTable(0).Count sizes the matrices.
        Dim ZugPacketTable As List(Of List(Of Double)) = PROJEKTNEW.Eingabedaten.AxialZyklischLast.ZugPacketTable

        '*** Initializierung 3D Matrix von Matrix für Faktor Reduktion
        ZugFakRed3DLastPacketPlug = New EAPZugMatrix3DReduktionFakBerechnung()
        '*** Initilisierung der Matrix für Faktor Reduktion
        ZugFakRedLastPacketPlug = New EAPZugMatrixReduktionFakBerechnung(ZugPacketTable.Count, ZugPacketTable(0).Count)
        '*** Hinzufügung der EAPMatrix Zug_Faktor_Min innerhalb der 3D Matrix 
        ZugFakRed3DLastPacketPlug.add3DMatrix(TiefeZVector.length, ZugFakRedLastPacketPlug)
        '*** Berechnung der Faktorreduktion der Matrix
        ZugFakRed3DLastPacketPlug.getFaktorReduktion3DMatrix(PfahlMantelAkkuZugAeussere)

        '*** Initializierung 3D Matrix von Matrix für Reihenfolge
        Zug3DReihenfolgePlug = New EAPZugMatrix3DReihenfolgeBerechnung()
        '*** Initilisierung der Matrix für Reihenfolge
        ZugReihenfolgePlug = New EAPZugMatrixReihenfolgeBerechnung(4, 1)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix
        Zug3DReihenfolgePlug.add3DMatrix(TiefeZVector.length, ZugReihenfolgePlug)
        '*** Leerung aller Zeiten von 3D Matrix
        Zug3DReihenfolgePlug.getZug3DReihenfolge(TiefeZVector, ZugFakRed3DLastPacketPlug)

        '*** Initializierung 3D Matrix von Matrix für äquivalente Zyklenanzahl
        ZugAeqZyk3DLastPacketPlug = New EAPZugMatrix3DAeqZyklenanzahlBerechnung()
        '*** Initilisierung der Matrix für äquivalente Zyklenanzahl
        ZugAeqZykLastPacketPlug = New EAPZugMatrixAeqZyklenanzahlBerechnung(ZugPacketTable.Count, ZugPacketTable(0).Count)
        '*** Hinzufügung der EAPMatrix Druck_Faktor_Min innerhalb der 3D Matrix
        ZugAeqZyk3DLastPacketPlug.add3DMatrix(TiefeZVector.length, ZugAeqZykLastPacketPlug)
        '*** Berechnung der äquivalente Zyklenanzahl der 3D Matrix
        ZugAeqZyk3DLastPacketPlug.getaequivalentZyklenanzahl3DMatrix(PfahlMantelAkkuZugAeussere, Zug3DReihenfolgePlug)

        '*** Initializierung Klasse von EAPZugMatrixTragReduktionBerechnung
        ZugTragfaehigkeitsreduktionPlug = New EAPZugMatrixTragReduktionBerechnung(TiefeZVector.length, 7)
        '*** Erstellung des Vectors Nummer
        ZugTragfaehigkeitsreduktionPlug.getNummer(TiefeZVector)
        '*** Kopiere Tiefewerten aus AxialTragfaehigkeitsBerechnung
        ZugTragfaehigkeitsreduktionPlug.CopyVector(1, TiefeZVector)

        '*** Erstellung des Vectors Summatoria 3Dn
        ZugTragfaehigkeitsreduktionPlug.getSummatoria3DN(ZugAeqZyk3DLastPacketPlug)

        '*** Erstellung der ganze Vectoren Xmitt
        ZugTragfaehigkeitsreduktionPlug.getAequivalentXmitt(Zug3DReihenfolgePlug)

        '*** Erstellung der ganze Vectoren Xzykl
        ZugTragfaehigkeitsreduktionPlug.getAequivalentXzykl(Zug3DReihenfolgePlug)

        '*** Erstellung des Vectors FaktorReduktionFinal
        ZugTragfaehigkeitsreduktionPlug.getFaktorReduktionFinal(PfahlMantelAkkuZugAeussere)

        '*** Erstellung des finalen Vectors Reduktion
        ZugTragfaehigkeitsreduktionPlug.getReduktionFinal(PfahlMantelAkkuZugAeussere)
    End Sub

#End Region

#Region "Endreduktion aus jedem Erweiterungsansatz "

    '*** Transformation von finale Reduktionswert Zug Plug innerhalb der Tragfähigkeitsreduktionbwert Matrix
    Public Sub getReduktionFinalZugPlug(ByVal EAPZugMatrixTragReduktion As EAPZugMatrixTragReduktionBerechnung, ByRef MatrixTragReduktion As MatrixTragReduktionBerechnung)

        ' Example: a Modellfaktor of 1.2 and a value of 0.25 in column 6 write 0.3.
        Dim Modellfaktor As Double = PROJEKTNEW.Eingabedaten.AxialZyklischLast.Modellfaktor

        ' Row i of the EAP table and row i of the result matrix describe the same depth, as
        ' both are sized from TiefeZVector.length. Each row is written independently, so the
        ' backward direction does not change the result.
        For i As Integer = (EAPZugMatrixTragReduktion.countRow - 1) To 0 Step -1
            MatrixTragReduktion.setElement(Modellfaktor * EAPZugMatrixTragReduktion.getElement(i, 6), i, 2)
        Next
    End Sub

    '*** Transformation von finale Reduktionswert Druck plug innerhalb der Tragfähigkeitsreduktionbwert Matrix
    Public Sub getReduktionFinalDruckPlug(ByVal EAPDruckMatrixTragReduktion As EAPDruckMatrixTragReduktionBerechnung, ByRef MatrixTragReduktion As MatrixTragReduktionBerechnung)

        Dim Modellfaktor As Double = PROJEKTNEW.Eingabedaten.AxialZyklischLast.Modellfaktor

        For i As Integer = (EAPDruckMatrixTragReduktion.countRow - 1) To 0 Step -1
            MatrixTragReduktion.setElement(Modellfaktor * EAPDruckMatrixTragReduktion.getElement(i, 6), i, 4)
        Next

    End Sub

    '*** Transformation von finale Reduktionswert Druck unplug innerhalb der Tragfähigkeitsreduktionbwert Matrix
    Public Sub getReduktionFinalDruckUnplug(ByVal EAPDruckMatrixTragReduktion As EAPDruckMatrixTragReduktionBerechnung, ByRef MatrixTragReduktion As MatrixTragReduktionBerechnung)

        Dim Modellfaktor As Double = PROJEKTNEW.Eingabedaten.AxialZyklischLast.Modellfaktor

        For i As Integer = (EAPDruckMatrixTragReduktion.countRow - 1) To 0 Step -1
            MatrixTragReduktion.setElement(Modellfaktor * EAPDruckMatrixTragReduktion.getElement(i, 6), i, 6)
        Next

    End Sub

#End Region

#Region " Berechnung Beanspruchungen "

    ''' <summary>
    ''' Design loads come from the plugged tables only. One constant per direction is added to
    ''' every depth entry: axialGEO2unguenVeraendEinwirkung * F_zyk + axialGEO2StaendEinwirkung
    ''' * Fmitt. Example: Fmitt 100, F_zyk 50, factors 1.35 and 1.5 add 1.5 * 50 + 1.35 * 100 =
    ''' 210 at each depth. MantelreibungsreduktionZugPlug and MantelreibungsreduktionDruckPlug
    ''' must have run first.
    ''' </summary>
    Public Sub getBeanspruchungen()

        Dim TragfaehigkeitBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim AxialeTragBerechnung As AxialTragfaehigkeitsBerechnung = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung

        '*** Zug
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung = New Vector(TragfaehigkeitBodenKennwerte(0).length)
        ' Fmitt is kept in its own vector so that it is scaled by the permanent factor and not
        ' by the variable one.
        Dim ZugBeanspruchungFmitt As New Vector(TragfaehigkeitBodenKennwerte(0).length)

        '*** Druck
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung = New Vector(TragfaehigkeitBodenKennwerte(0).length)
        Dim DruckBeanspruchungFmitt As New Vector(TragfaehigkeitBodenKennwerte(0).length)

        '*** Berechnung Beanspruchung = Max.Reduktionen 
        ZugBeanspruchungFmitt.addConstante(getBeanspruchungZugFmitt(ZugTragfaehigkeitsreduktionPlug))
        ZugBeanspruchungFmitt.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2StaendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung.addConstante(getBeanspruchungZugF_zyk(ZugTragfaehigkeitsreduktionPlug))
        ' The variable factor is applied before the Fmitt vector is added; adding first would
        ' scale Fmitt by it as well.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung.addVector(ZugBeanspruchungFmitt)

        DruckBeanspruchungFmitt.addConstante(getBeanspruchungDruckFmitt(DruckTragfaehigkeitsreduktionPlug))
        DruckBeanspruchungFmitt.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2StaendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung.addConstante(getBeanspruchungDruckF_zyk(DruckTragfaehigkeitsreduktionPlug))
        ' Same order as for tension: scale F_zyk first, then add the already scaled Fmitt.
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung.multiplicationConstante(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung)
        PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung.addVector(DruckBeanspruchungFmitt)

    End Sub

    ''' <summary>
    ''' Reads column 2 of the last row. Values above 0 give 0, and values at or below 0 give
    ''' their magnitude; for example -80 gives 80 and 30 gives 0. A NaN matches neither branch
    ''' and leaves DruckFmitt at its default of 0.
    ''' </summary>
    Public Function getBeanspruchungDruckFmitt(ByVal DruckTragfaehigkeitsreduktionPlug As EAPDruckMatrixTragReduktionBerechnung) As Double

        '*** Berechung Druck Fmitt  
        Dim DruckFmitt As Double

        If DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 2) > 0 Then

            DruckFmitt = 0

        ElseIf DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 2) <= 0 Then

            DruckFmitt = Math.Abs(DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 2))

        End If

        Return DruckFmitt

    End Function

    ''' <summary>
    ''' Returns the magnitude of column 3 of the last row whenever column 2 is a number; a NaN
    ''' in column 2 returns 0.
    ''' </summary>
    Public Function getBeanspruchungDruckF_zyk(ByVal DruckTragfaehigkeitsreduktionPlug As EAPDruckMatrixTragReduktionBerechnung) As Double

        '*** Berechnung Druck F_zyk 
        Dim DruckF_zyk As Double

        If DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 2) > 0 Then

            DruckF_zyk = Math.Abs(DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 3))

        ElseIf DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 2) <= 0 Then

            DruckF_zyk = Math.Abs(DruckTragfaehigkeitsreduktionPlug.getElement(DruckTragfaehigkeitsreduktionPlug.countRow - 1, 3))

        End If

        Return DruckF_zyk

    End Function

    ''' <summary>
    ''' Uses the opposite sign rule to compression. A negative column 2 gives 0, and zero or
    ''' positive values are returned unchanged; for example 45 gives 45 and -10 gives 0. A NaN
    ''' returns 0.
    ''' </summary>
    Public Function getBeanspruchungZugFmitt(ByVal ZugTragfaehigkeitsreduktionPlug As EAPZugMatrixTragReduktionBerechnung) As Double

        ' The row index comes from the row count of this object's
        ' DruckTragfaehigkeitsreduktionPlug field, so MantelreibungsreduktionDruckPlug must
        ' have run; both tables have TiefeZVector.length rows.
        Dim i As Integer = DruckTragfaehigkeitsreduktionPlug.countRow - 1
        Dim ZugFmitt As Double

        '*** Berechung Zug Fmitt 
        If ZugTragfaehigkeitsreduktionPlug.getElement(i, 2) < 0 Then

            ZugFmitt = 0

        ElseIf ZugTragfaehigkeitsreduktionPlug.getElement(i, 2) >= 0 Then

            ZugFmitt = ZugTragfaehigkeitsreduktionPlug.getElement(i, 2)

        End If

        Return ZugFmitt

    End Function

    ''' <summary>
    ''' Returns the magnitude of column 3 in row i whenever column 2 is a number; a NaN in
    ''' column 2 returns 0.
    ''' </summary>
    Public Function getBeanspruchungZugF_zyk(ByVal ZugTragfaehigkeitsreduktionPlug As EAPZugMatrixTragReduktionBerechnung) As Double

        ' Same row index rule as in getBeanspruchungZugFmitt.
        Dim i As Integer = DruckTragfaehigkeitsreduktionPlug.countRow - 1
        Dim ZugF_zyk As Double

        '*** Berechnung Zug F_zyk 
        If ZugTragfaehigkeitsreduktionPlug.getElement(i, 2) < 0 Then

            ZugF_zyk = Math.Abs(ZugTragfaehigkeitsreduktionPlug.getElement(i, 3))

        ElseIf ZugTragfaehigkeitsreduktionPlug.getElement(i, 2) >= 0 Then

            ZugF_zyk = Math.Abs(ZugTragfaehigkeitsreduktionPlug.getElement(i, 3))

        End If

        Return ZugF_zyk

    End Function

#End Region

#End Region '*** Methoden ***

End Class
