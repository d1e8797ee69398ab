''' <summary>
''' Computes, for every element of a soil profile, the axial compression and tension capacity of a
''' pile in plugged and unplugged form, and labels which form governs.
''' AusfuehrungAxialTragfaehigkeit is the entry point. It reads per-element soil vectors from
''' TragfaehigkeitBodenKennwerte and pile vectors from TragfaehigkeitPfahlKennwerte on
''' Input.PROJEKTNEW.Berechnung, derives helper vectors into public fields, then runs
''' getMantelreibungSpitzendruck and the two plug decisions. Column 1 of the soil data holds a
''' method code for each element; codes 0 to 13 each select a set of friction and tip formulas. The
''' steps share state through the public fields, so their call order matters, and all results stay
''' in those fields for other code to read.
''' </summary>
<Serializable()> Public Class AxialTragfaehigkeitsBerechnung

    ''' <summary>
    ''' Filled by getle from soil column 0. Every MantelInc entry multiplies an element's unit
    ''' friction by its value here and by a perimeter.
    ''' </summary>
    Public le As Vector           'Höhe des Finiten Körpers [m]
    ''' <summary>
    ''' Filled by getleFeder with half-sums of neighbouring le values. Only the MantelIncLeFeder
    ''' outputs use it, and they are written during the last outer pass.
    ''' </summary>
    Public leFeder As Vector  'Höhe Bodenfeder [m]
    ''' <summary>
    ''' Accumulated soil weight from getVectorBodengewicht. It is added to the plugged tension
    ''' capacity when the flags checked in getMantelreibungSpitzendruck allow it, and it is passed
    ''' to getZugPluggedorUnpluggedAPI.
    ''' </summary>
    Public BodengewichtVector As Vector
    ''' <summary>
    ''' Perimeter vectors: Umfang0Vector scales outer friction increments and UmfangiVector scales
    ''' inner ones.
    ''' </summary>
    Public Umfang0Vector As Vector
    Public UmfangiVector As Vector
    ''' <summary>
    ''' Interpolated from soil columns 13 and 14. It feeds API clay friction, the API clay tip and
    ''' IntCactusVector, so it must be stored before getVectorIntCactus runs.
    ''' </summary>
    Public CukVector As Vector
    ''' <summary>
    ''' Accumulated and rounded element positions. The method formulas use TiefeZ(i) − TiefeZ(j) as
    ''' the distance from element j to tip element i.
    ''' </summary>
    Public TiefeZVector As Vector
    ''' <summary>
    ''' Position inside the layer that getVectorQcz interpolates along. It is computed from the
    ''' TiefeZVector field, so it is only valid after getvectorZ has been stored.
    ''' </summary>
    Public AkkSchichteVector As Vector
    ''' <summary>
    ''' Pile vector 4 minus twice pile vector 5. Ar, Rstar, the inner perimeter and the ICP plug
    ''' tests are all based on it.
    ''' </summary>
    Public DiameterInnerVector As Vector
    ''' <summary>
    ''' Interpolated per element. Most methods read it either directly or through DrAPIVector and
    ''' DrICPVector.
    ''' </summary>
    Public QczVector As Vector
    ''' <summary>
    ''' Vertical stress per element taken from SigmaVertikalKolkung: column 4 when Kolkeffekt is
    ''' set, column 0 otherwise.
    ''' </summary>
    Public SigmavVector As Vector
    ''' <summary>
    ''' DrAPIVector selects the band in the getBetaBeiwert, getLimitingBeta, getNqBeiwert and
    ''' getLimitingNq tables. DrICPVector feeds the NGI05 formulas and the ICP05 sand plug test.
    ''' </summary>
    Public DrAPIVector As Vector
    ''' <summary>
    ''' Ar = 1 − (Di/D)², where D is pile vector 4. For D = 2.0 and Di = 1.9 it is 0.0975. It enters
    ''' the ICP05, UWA05 and Fugro05 formulas and the v vectors.
    ''' </summary>
    Public ArVector As Vector
    ''' <summary>
    ''' Lower bounds for h/D in the ICP05, UWA05 and Fugro05 friction formulas. At the tip element,
    ''' where h = 0, the bound replaces the zero base that would otherwise be raised to a negative
    ''' power.
    ''' </summary>
    Public vICPVector As Vector
    Public vUWAVector As Vector
    Public vFUGROVector As Vector
    Public DrICPVector As Vector
    ''' <summary>
    ''' tan of soil column 12. The Jardine, ICP05, UWA05 and ICP clay friction formulas all end with
    ''' this factor.
    ''' </summary>
    Public IntFricAngleVector As Vector
    ''' <summary>
    ''' Cuk divided by Sigmav. Its value decides which exponent branch the API clay friction methods
    ''' take.
    ''' </summary>
    Public IntCactusVector As Vector
    ''' <summary>
    ''' sqrt((D/2)² − (Di/2)²). Jardine and ICP clay friction use h/Rstar with a lower bound of 8.
    ''' </summary>
    Public RstarVector As Vector


    ''' <summary>
    ''' Scratch vectors of unit friction, recreated with i + 1 entries for each tip element i. They
    ''' are rebuilt each time because methods 7 to 11 and 13 give values that depend on i.
    ''' </summary>
    Public MantelDruckAeussereBerechnung As Vector
    Public MantelDruckInnereBerechnung As Vector
    Public MantelZugAeussereBerechnung As Vector
    Public MantelZugInnereBerechnung As Vector

    ''' <summary>
    ''' Unit tip resistance per element. An entry is set only when the inner loop reaches that
    ''' element as the tip itself.
    ''' </summary>
    Public SpitzendruckPlugged As Vector
    Public SpitzendruckUnplugged As Vector

    'Kurzname

    Public MantelDruckAeussere As Vector
    ''' <summary>
    ''' Unit friction outputs, filled only during the last outer pass. They therefore hold the
    ''' values computed with the deepest element as the tip.
    ''' </summary>
    Public MantelDruckInnere As Vector
    Public MantelZugAeussere As Vector
    Public MantelZugInnere As Vector

    ''' <summary>
    ''' Friction force increments per element (unit friction × le × perimeter). Entries 0 to i are
    ''' overwritten on every outer pass, and accumulationFinal sums them into the PfahlMantelAkku
    ''' vectors.
    ''' </summary>
    Public MantelIncDruckAeussere As Vector
    Public MantelIncDruckInnere As Vector
    Public MantelIncZugAeussere As Vector
    Public MantelIncZugInnere As Vector

    ''' <summary>
    ''' Same as the MantelInc vectors but using leFeder instead of le. They are filled only in the
    ''' last outer pass.
    ''' </summary>
    Public MantelIncLeFederDruckAeussere As Vector
    Public MantelIncLeFederDruckInnere As Vector
    Public MantelIncLeFederZugAeussere As Vector     ' Für eine Feder und untere Bezug
    Public MantelIncLeFederZugInnere As Vector       ' Für eine Feder und untere Bezug

    ''' <summary>
    ''' One method label per element from getMethode, appended only during the last outer pass.
    ''' </summary>
    Public Methode As List(Of String)

    ''' <summary>
    ''' Tip forces: unit tip resistance times pile vector 8 (plugged) or pile vector 7 (unplugged).
    ''' They are later scaled by column 2 of SigmaVertikalKolkung.
    ''' </summary>
    Public PfahlSpitzenDruckPlugged As Vector
    Public PfahlSpitzenDruckUnplugged As Vector
    ''' <summary>
    ''' Shaft capacity with the pile tip at element i, formed from the increments of elements 0 to
    ''' i.
    ''' </summary>
    Public PfahlMantelAkkuDruckAeussere As Vector
    Public PfahlMantelAkkuDruckInnere As Vector
    Public PfahlMantelAkkuZugAeussere As Vector
    Public PfahlMantelAkkuZugInnere As Vector

    ''' <summary>
    ''' Final capacities per tip element, assembled at the end of getMantelreibungSpitzendruck.
    ''' </summary>
    Public AxialeTragDruckPlugged As Vector
    Public AxialeTragDruckUnplugged As Vector
    Public AxialeTragZugPlugged As Vector
    Public AxialeTragZugUnplugged As Vector

    ''' <summary>
    ''' Plugged/Unplugged labels per element. An element whose code lies outside 0 to 13 adds no
    ''' entry, so the list can be shorter than the vectors.
    ''' </summary>
    Public DruckPfahlPlugorUnplug As List(Of String)
    Public ZugPfahlPlugorUnplug As List(Of String)


    ''' <summary>
    ''' Entry point, and the order of assignments matters. SigmaVertikalKolkung must be stored
    ''' before the getters that call getVectorSigmav. TiefeZVector must come before
    ''' getVectorAkkSchichte and getVectorQcz, and CukVector before getVectorIntCactus. Every vector
    ''' must exist before getMantelreibungSpitzendruck, whose results the plug decisions then read.
    ''' Reordering would make a step read a field that is not yet set, or one that still holds a
    ''' previous run's vector.
    ''' </summary>
    Sub AusfuehrungAxialTragfaehigkeit()

        With Input.PROJEKTNEW.Berechnung
            Dim pfahlut As List(Of Double) = Input.PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT         ' Umfang des Pfahls

            le = getle()
            leFeder = getleFeder()

            BodengewichtVector = getVectorBodengewicht()
            CukVector = getVectorCuk()
            Umfang0Vector = getVectorUmfang0()
            UmfangiVector = getVectorUmfangi()

            ' Stored on the shared Berechnung object. getVectorSigmav reads columns 0 and 4 of it,
            ' and getMantelreibungSpitzendruck reads column 2.
            .SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungTragfaehigkeit

            TiefeZVector = getvectorZ()
            AkkSchichteVector = getVectorAkkSchichte()
            ' Several getters call other getters again instead of reading these fields:
            ' getVectorAr calls getVectorDiameterInner, and getVectorQcz calls
            ' getVectorAkkSchichte. Each of those results is therefore recomputed from the input
            ' vectors.
            DiameterInnerVector = getVectorDiameterInner()
            QczVector = getVectorQcz()
            SigmavVector = getVectorSigmav()
            DrAPIVector = getVectorDrAPI()
            ArVector = getVectorAr()
            vICPVector = getVectorvICP()
            vUWAVector = getVectorvUWA()
            vFUGROVector = getVectorvFUGRO()
            DrICPVector = getVectorDrICP()

            IntFricAngleVector = getVectorIntFricAngle()
            IntCactusVector = getVectorIntCactus()
            RstarVector = getVectorRstar()

            ' Fills all friction, tip and capacity fields. The two plug decisions below read the
            ' AxialeTrag vectors, so they must follow this call.
            getMantelreibungSpitzendruck()
            DruckPfahlPlugorUnplug = getDruckPluggedorUnplugged()
            ZugPfahlPlugorUnplug = getZugPluggedorUnplugged()

        End With

    End Sub

    ''' <summary>
    ''' Returns a new vector of the same length, filled from soil column 0 through replaceVector.
    ''' </summary>
    Function getle() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getle = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        getle.replaceVector(Tragfaehigkeitsbodenkennwerte(0))
    End Function

    ''' <summary>
    ''' Builds lengths around each node from halves of neighbouring heights. The first entry is
    ''' le(1)/2, the last is le(n−1)/2, and an inner entry is the mean of le(i) and le(i+1).
    ''' Example: le = [0, 1, 1, 2] gives 0.5, 1, 1.5 and 1, which again sum to 4. At least two
    ''' elements are needed, because the first entry reads element 1.
    ''' </summary>
    Function getleFeder() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getleFeder = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        Dim vector As Vector = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte(0)

        Dim Alone As Boolean = False

        For i As Integer = 0 To vector.length - 1

            ' Element 0 itself is not used here; the first node takes half of element 1.
            If i = 0 Then                                                                    'Aufgrund, dass for-i = 0 bis n-1 reicht
                getleFeder.setElement(vector.getElement(1) / 2, i)
            ElseIf i = vector.length - 1 Then
                getleFeder.setElement(vector.getElement(vector.length - 1) / 2, getleFeder.length - 1)
            ElseIf vector.getElement(i) = 0 Then
                getleFeder.setElement(0, i)
            ElseIf vector.getElement(i + 1) = 0 AndAlso vector.Count - 1 >= i + 2 Then
                getleFeder.setElement((vector.getElement(i) + vector.getElement(i + 2)) / 2, i)
            Else
                getleFeder.setElement((vector.getElement(i) + vector.getElement(i + 1)) / 2, i)
            End If


        Next

    End Function

    ''' <summary>
    ''' When the Bodengewicht flag is set, computes (pile vector 8 − pile vector 7) × le × soil
    ''' column 4 per element and accumulates it along the vector. Otherwise the new vector is
    ''' returned without these steps.
    ''' </summary>
    Function getVectorBodengewicht() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getVectorBodengewicht = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)


        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        Dim axialetragfaehigkeit As AxialeTragfaehigkeit = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit

        If axialetragfaehigkeit.Bodengewicht Then
            getVectorBodengewicht.replaceVector(Tragfaehigkeitspfahlkennwerte(8))
            getVectorBodengewicht.subtractVector(Tragfaehigkeitspfahlkennwerte(7))
            getVectorBodengewicht.multiplicationVector(Tragfaehigkeitsbodenkennwerte(0))
            getVectorBodengewicht.multiplicationVector(Tragfaehigkeitsbodenkennwerte(4))
            getVectorBodengewicht.accumulationVector()
        End If

    End Function

    ''' <summary>
    ''' Linear interpolation inside each layer between soil columns 13 and 14 over the length in
    ''' column 3: Cuk = c13 + (c14 − c13)/c3 × (c3 − c2 + pile vector 0). Example: c13 = 20, c14 =
    ''' 40, c3 = 10, c2 = 10 and p0 = 5 give (20/10) × 5 + 20 = 30.
    ''' </summary>
    Function getVectorCuk() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        Dim anteilpfahl As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)  ' wie viel % der Pfahl in der Schicht angefasst wird
        Dim schi_u_v As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        anteilpfahl.replaceVector(Tragfaehigkeitsbodenkennwerte(3))
        anteilpfahl.subtractVector(Tragfaehigkeitsbodenkennwerte(2))
        anteilpfahl.addVector(Tragfaehigkeitspfahlkennwerte(0))

        schi_u_v.replaceVector(Tragfaehigkeitsbodenkennwerte(14))
        schi_u_v.subtractVector(Tragfaehigkeitsbodenkennwerte(13))

        schi_u_v.divideVector(Tragfaehigkeitsbodenkennwerte(3))
        schi_u_v.multiplicationVector(anteilpfahl)
        schi_u_v.addVector(Tragfaehigkeitsbodenkennwerte(13))

        getVectorCuk = schi_u_v
    End Function

    ''' <summary>
    ''' Outer perimeter π × pile vector 4; a value of 2.0 gives 6.283.
    ''' </summary>
    Function getVectorUmfang0() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        getVectorUmfang0 = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        getVectorUmfang0.replaceVector(Tragfaehigkeitspfahlkennwerte(4))
        getVectorUmfang0.multiplicationConstante(Math.PI)

    End Function

    ''' <summary>
    ''' Inner perimeter π × (pile vector 4 − 2 × pile vector 5); 2.0 and 0.05 give π × 1.9 = 5.969.
    ''' </summary>
    Function getVectorUmfangi() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        getVectorUmfangi = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        getVectorUmfangi.replaceVector(Tragfaehigkeitspfahlkennwerte(4))
        getVectorUmfangi.subtractVector(Tragfaehigkeitspfahlkennwerte(5))
        getVectorUmfangi.subtractVector(Tragfaehigkeitspfahlkennwerte(5))
        getVectorUmfangi.multiplicationConstante(Math.PI)

    End Function

    ''' <summary>
    ''' Element positions from accumulating le, rounded to GenauigkeitDis. The friction formulas
    ''' subtract and divide these rounded values.
    ''' </summary>
    Function getvectorZ() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getvectorZ = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        getvectorZ.replaceVector(Tragfaehigkeitsbodenkennwerte(0))
        getvectorZ.accumulationVector()
        getvectorZ.roundVector(Input.PROJEKTNEW.Berechnung.GenauigkeitDis)        'Rundung

    End Function

    ''' <summary>
    ''' Soil column 3 − column 2 + TiefeZVector. It reads the field rather than calling getvectorZ,
    ''' so TiefeZVector must already be assigned. getVectorQcz calls this method again each time it
    ''' runs.
    ''' </summary>
    Function getVectorAkkSchichte() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getVectorAkkSchichte = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        getVectorAkkSchichte.replaceVector(Tragfaehigkeitsbodenkennwerte(3))
        getVectorAkkSchichte.subtractVector(Tragfaehigkeitsbodenkennwerte(2))
        getVectorAkkSchichte.addVector(TiefeZVector)

    End Function

    ''' <summary>
    ''' Di = pile vector 4 − 2 × pile vector 5, computed as −2 × p5 + p4.
    ''' </summary>
    Function getVectorDiameterInner() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getVectorDiameterInner = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        getVectorDiameterInner.replaceVector(Tragfaehigkeitspfahlkennwerte(5))
        getVectorDiameterInner.multiplicationConstante(-2)
        getVectorDiameterInner.addVector(Tragfaehigkeitspfahlkennwerte(4))

    End Function             ' Vector of inner diameter for each layer

    ''' <summary>
    ''' Interpolates linearly from soil column 10 at AkkSchichte = 0 to column 11 at AkkSchichte =
    ''' column 3. Example: c10 = 5000, c11 = 9000, c3 = 4 and AkkSchichte = 1 give (4000/4) × 1 +
    ''' 5000 = 6000.
    ''' </summary>
    Function getVectorQcz() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getVectorQcz = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        getVectorQcz.replaceVector(Tragfaehigkeitsbodenkennwerte(11))
        getVectorQcz.subtractVector(Tragfaehigkeitsbodenkennwerte(10))
        getVectorQcz.divideVector(Tragfaehigkeitsbodenkennwerte(3))
        getVectorQcz.multiplicationVector(getVectorAkkSchichte())        ' probably wierd, but this code will Qcz into Vector (FROM TOP TO AN ACCUMULATED POINT), 
        getVectorQcz.addVector(Tragfaehigkeitsbodenkennwerte(10))

    End Function

    ''' <summary>
    ''' Reads the shared SigmaVertikalKolkung list, so it returns valid data only after
    ''' AusfuehrungAxialTragfaehigkeit has assigned it. getVectorDrAPI, getVectorDrICP and
    ''' getVectorIntCactus each call this method again.
    ''' </summary>
    Function getVectorSigmav() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getVectorSigmav = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        With Input.PROJEKTNEW.Berechnung
            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
                getVectorSigmav.replaceVector(.SigmaVertikalKolkung(4))
            Else
                getVectorSigmav.replaceVector(.SigmaVertikalKolkung(0))
            End If
        End With

    End Function

    ''' <summary>
    ''' The chain of vector operations forms DrAPI = 0.341296928327645 × ln(Qcz / (205 × s^0.51)),
    ''' where s = σv × (1 + 2(1 − senVector(column 5)))/3. Element 0 is then forced to 0.
    ''' </summary>
    Function getVectorDrAPI() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte

        Dim phi_K As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        Dim sigmav1 As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        Dim sigmav2 As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        Dim DrAPI As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        phi_K.replaceVector(Tragfaehigkeitsbodenkennwerte(5))
        ' phi_K becomes 1 − senVector(soil column 5).
        phi_K.senVector()
        phi_K.multiplicationConstante(-1)
        phi_K.addConstante(1)

        sigmav1.replaceVector(getVectorSigmav())
        sigmav1.multiplicationVector(phi_K)

        ' sigmav2 = (2 × sigmav1 + σv) / 3, the mean of one σv and two sigmav1 values.
        sigmav2.replaceVector(sigmav1)
        sigmav2.multiplicationConstante(2)
        sigmav2.addVector(getVectorSigmav())
        sigmav2.multiplicationConstante(1 / 3)
        ' Hier geht es um QC Versuch um den Dicht zu berechnen, variiert zwischen sand, silt und lehm
        DrAPI.replaceVector(sigmav2) 'Annahme, dass sigmav2 sigma Vector ist und phi_K der neue und gleiche Vector bleibt.
        DrAPI.powerConstante(0.51)
        DrAPI.multiplicationConstante(205)
        DrAPI.invVector()
        DrAPI.multiplicationVector(getVectorQcz())
        DrAPI.lnVector()
        DrAPI.multiplicationConstante(0.341296928327645)
        ' Because of this, element 0 always falls in the lowest band of the API-QC tables (dr ≤
        ' 0.15).
        DrAPI.setElement(0, 0) 'damit division von 0 vermieden wird

        getVectorDrAPI = DrAPI

    End Function

    ''' <summary>
    ''' Ar = 1 − (Di/D)²: Di is divided by pile vector 4, squared, negated and increased by 1.
    ''' </summary>
    Function getVectorAr() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim Ar As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        Ar.replaceVector(getVectorDiameterInner())
        Ar.divideVector(Tragfaehigkeitspfahlkennwerte(4))
        Ar.powerConstante(2)
        Ar.multiplicationConstante(-1)
        Ar.addConstante(1)

        getVectorAr = Ar

    End Function

    ''' <summary>
    ''' 4 × sqrt(Ar). With Ar = 0.0975 it is 1.249, which becomes the lower bound of h/D in the
    ''' ICP05 friction.
    ''' </summary>
    Function getVectorvICP() As Vector          ' Difinietion of v factor used in ICP05
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim vICP As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        vICP.replaceVector(getVectorAr())
        vICP.powerConstante(0.5)
        vICP.multiplicationConstante(4)

        getVectorvICP = vICP
    End Function

    ''' <summary>
    ''' Adds 2 to a newly created vector. The result is the lower bound of h/D in the UWA05
    ''' friction.
    ''' </summary>
    Function getVectorvUWA() As Vector      ' Diefinition of v factor used in UWA-05
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim vUWA As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        vUWA.addConstante(2)
        getVectorvUWA = vUWA
    End Function

    ''' <summary>
    ''' 2 × sqrt(Ar); Ar = 0.0975 gives 0.624. The Fugro05 compression friction uses it both as the
    ''' lower bound of h/D and as the divisor in its min(…, 1) factor.
    ''' </summary>
    Function getVectorvFUGRO() As Vector   ' difinition of v factor used in FUGRO-05
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim vFUGRO As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        vFUGRO.replaceVector(getVectorAr())
        vFUGRO.powerConstante(0.5)
        vFUGRO.multiplicationConstante(2)
        getVectorvFUGRO = vFUGRO
    End Function


    ''' <summary>
    ''' DrICP = 0.4 × ln(Qcz / (22 × sqrt(100 σv))). Example: Qcz = 10000 and σv = 100 give 22 × 100
    ''' = 2200, ln(4.545) = 1.514 and, after × 0.4, 0.606.
    ''' </summary>
    Function getVectorDrICP() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim DrIcp As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        DrIcp.replaceVector(getVectorSigmav())
        DrIcp.multiplicationConstante(100)
        DrIcp.powerConstante(0.5)
        DrIcp.multiplicationConstante(22)
        DrIcp.invVector()
        DrIcp.multiplicationVector(getVectorQcz())
        DrIcp.lnVector()
        DrIcp.multiplicationConstante(0.4)

        DrIcp.MaxVector(0.1)        'If DrIcp lower as 0.1 set to 0.1

        getVectorDrICP = DrIcp

    End Function

    ''' <summary>
    ''' tan of soil column 12, per element.
    ''' </summary>
    Function getVectorIntFricAngle() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim intfricangle As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        intfricangle.replaceVector(Tragfaehigkeitsbodenkennwerte(12))
        intfricangle.tanVector()
        getVectorIntFricAngle = intfricangle
    End Function

    ''' <summary>
    ''' Cuk / σv. It reads CukVector, so getVectorCuk must already have been stored.
    ''' </summary>
    Function getVectorIntCactus() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim intcactus As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        intcactus.replaceVector(CukVector)
        intcactus.divideVector(getVectorSigmav)
        getVectorIntCactus = intcactus
    End Function

    ''' <summary>
    ''' Rstar = sqrt((D/2)² − (Di/2)²). With D = 2.0 and Di = 1.9 it is sqrt(1 − 0.9025) = 0.312.
    ''' </summary>
    Function getVectorRstar() As Vector

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim p1 As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        Dim p2 As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        Dim Rstar As New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        p1.replaceVector(Tragfaehigkeitspfahlkennwerte(4))
        p1.multiplicationConstante(0.5)
        p1.powerConstante(2)

        p2.replaceVector(getVectorDiameterInner())
        p2.multiplicationConstante(0.5)
        p2.powerConstante(2)

        Rstar.replaceVector(p1)
        Rstar.subtractVector(p2)
        Rstar.powerConstante(0.5)

        getVectorRstar = Rstar

    End Function

    ''' <summary>
    ''' The outer loop treats each element i as the pile tip. The inner loop walks elements 0 to i,
    ''' computes unit friction with the method coded in soil column 1 for that element, and turns it
    ''' into force increments. Increments are rebuilt on every pass because methods 7 to 11 and 13
    ''' depend on the tip position i. After the loops, inner shaft sums are removed for some codes,
    ''' the tip forces are scaled, and the capacities are assembled.
    ''' </summary>
    Sub getMantelreibungSpitzendruck()

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        Dim tiefschicht As Integer  ' from tiefe Schicht bis ankomme Schicht


        ' All result containers are recreated, so a repeated run starts from empty lists and new
        ' vectors instead of appending to the previous labels.
        Methode = New List(Of String)

        AxialeTragDruckPlugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        AxialeTragDruckUnplugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        AxialeTragZugPlugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        AxialeTragZugUnplugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        DruckPfahlPlugorUnplug = New List(Of String)
        ZugPfahlPlugorUnplug = New List(Of String)

        SpitzendruckPlugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        SpitzendruckUnplugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        MantelDruckAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelDruckInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelZugAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelZugInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        MantelIncDruckAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelIncDruckInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelIncZugAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelIncZugInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        MantelIncLeFederDruckAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelIncLeFederDruckInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelIncLeFederZugAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        MantelIncLeFederZugInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        PfahlSpitzenDruckPlugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        PfahlSpitzenDruckUnplugged = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        PfahlMantelAkkuDruckAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        PfahlMantelAkkuDruckInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        PfahlMantelAkkuZugAeussere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)
        PfahlMantelAkkuZugInnere = New Vector(Tragfaehigkeitsbodenkennwerte(0).length)

        With Input.PROJEKTNEW.Berechnung

            For i As Integer = 0 To Tragfaehigkeitsbodenkennwerte(0).length - 1


                ' The inner walk restarts at the top element for every tip.
                tiefschicht = 0

                ' Sized i + 1 so that index tiefschicht stays in range while tiefschicht ≤ i.
                MantelDruckAeussereBerechnung = New Vector(i + 1)
                MantelDruckInnereBerechnung = New Vector(i + 1)
                MantelZugAeussereBerechnung = New Vector(i + 1)
                MantelZugInnereBerechnung = New Vector(i + 1)

                While tiefschicht <= i

                    ' Code 0 uses the API-QC tables, driven by DrAPIVector. Its inner and tension
                    ' variants apply soil columns 18 and 17 as factors.
                    If Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 0 Then                                       ' API-QC/Sand

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPIQC_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPIQC_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPIQC_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPIQC_Sand(tiefschicht), tiefschicht)

                        ' Increment = unit friction × le × perimeter, using Umfang0Vector for
                        ' outer and UmfangiVector for inner values. Example: 40 × 0.5 × 6.283 =
                        ' 125.7.
                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        ' Tip resistance is needed only at the tip element; the other elements on
                        ' the walk contribute friction alone.
                        If i = tiefschicht Then
                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPIQC_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPIQC_Sand(i), i)
                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 1 Then                                    ' API-beta

                        ' Codes 1 to 6 make exactly the same API_Sand calls. They differ only in
                        ' the label getMethode returns for them.
                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Sand(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPI_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 2 Then                                    ' API-beta-VeryLoose

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Sand(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPI_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 3 Then                                    ' API-beta-Loose

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Sand(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPI_Sand(i), i)

                        End If


                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 4 Then                                    ' API-beta-MediumDense

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Sand(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPI_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 5 Then

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Sand(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPI_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 6 Then           'VERY DENSE

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Sand(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Sand(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedAPI_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 7 Then                                    ' Jardine 2005

                        ' Codes 7 to 10 and 13 compute only outer friction, and pass i so that the
                        ' distance to the tip enters the formula. Their inner increments are set
                        ' to 0.
                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereICPJARDINE_Sand(i, tiefschicht), tiefschicht)
                        'MantelDruckInnereBerechnung letzten abgespeicherten wert
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereICPJARDINE_Sand(i, tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(0, tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(0, tiefschicht)

                        If i = tiefschicht Then

                            ' Code 7 shares the ICP05 tip functions with code 8.
                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedICP05_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedICP05_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 8 Then                                    'ICP-05

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereICP05_Sand(i, tiefschicht), tiefschicht)
                        'MantelDruckInnereBerechnung letzten abgespeicherten wert
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereICP05_Sand(i, tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(0, tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(0, tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedICP05_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedICP05_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 9 Then                                    'UWA-05

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereUWA05_Sand(i, tiefschicht), tiefschicht)
                        'MantelDruckInnereBerechnung letzten abgespeicherten wert
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereUWA05_Sand(i, tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(0, tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(0, tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedUWA05_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedUWA05_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 10 Then                                    'Fugro -05

                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereFugro05_Sand(i, tiefschicht), tiefschicht)
                        'MantelDruckInnereBerechnung letzten abgespeicherten wert
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereFugro05_Sand(i, tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(0, tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(0, tiefschicht)


                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedFugro05_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedFugro05_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 11 Then                                    'NGI -05

                        ' Code 11 computes outer and inner compression friction and outer tension
                        ' friction. Its inner tension increment is 0.
                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereNGI05_Sand(i, tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereNGI05_Sand(i, tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereNGI05_Sand(i, tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(0, tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedNGI05_Sand(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedNGI05_Sand(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 12 Then

                        ' Code 12 is API clay: all four friction values come from IntCactusVector
                        ' and CukVector.
                        MantelDruckAeussereBerechnung.setElement(getMantelReibungDruckAeussereAPI_Clay(tiefschicht), tiefschicht)
                        MantelDruckInnereBerechnung.setElement(getMantelReibungDruckInnereAPI_Clay(tiefschicht), tiefschicht)
                        MantelZugAeussereBerechnung.setElement(getMantelReibungZugAeussereAPI_Clay(tiefschicht), tiefschicht)
                        MantelZugInnereBerechnung.setElement(getMantelReibungZugInnereAPI_Clay(tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedAPI_Clay(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnplugedAPI_Clay(i), i)

                        End If

                    ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht) = 13 Then                                    ' ICP-Clay

                        ' The same ICP clay function supplies both the compression and the tension
                        ' unit friction.
                        MantelDruckAeussereBerechnung.setElement(getMantelReibungAeussereICP_Clay(i, tiefschicht), tiefschicht)
                        'MantelDruckInnereBerechnung letzten abgespeicherten wert
                        MantelZugAeussereBerechnung.setElement(getMantelReibungAeussereICP_Clay(i, tiefschicht), tiefschicht)

                        MantelIncDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncDruckInnere.setElement(0, tiefschicht)
                        MantelIncZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * le.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncZugInnere.setElement(0, tiefschicht)

                        If i = tiefschicht Then

                            SpitzendruckPlugged.setElement(getSpitzendruckPluggedICP_Clay(i), i)
                            SpitzendruckUnplugged.setElement(getSpitzendruckUnpluggedICP_Clay(i), i)

                        End If

                    End If

                    ' Per-element outputs are copied only in the last outer pass, when the tip is
                    ' the deepest element. Each Spitzendruck entry was set earlier, in the pass
                    ' where its element was the tip, so every entry is ready here.
                    If i = AkkSchichteVector.length - 1 Then


                        ' The plugged tip uses pile vector 8 and the unplugged tip uses pile
                        ' vector 7, element by element.
                        PfahlSpitzenDruckPlugged.setElement(SpitzendruckPlugged.getElement(tiefschicht) * Tragfaehigkeitspfahlkennwerte(8).getElement(tiefschicht), tiefschicht)
                        PfahlSpitzenDruckUnplugged.setElement(SpitzendruckUnplugged.getElement(tiefschicht) * Tragfaehigkeitspfahlkennwerte(7).getElement(tiefschicht), tiefschicht)

                        MantelDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht), tiefschicht)
                        MantelDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht), tiefschicht)
                        MantelZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht), tiefschicht)
                        MantelZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht), tiefschicht)

                        MantelIncLeFederDruckAeussere.setElement(MantelDruckAeussereBerechnung.getElement(tiefschicht) * leFeder.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncLeFederDruckInnere.setElement(MantelDruckInnereBerechnung.getElement(tiefschicht) * leFeder.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)
                        MantelIncLeFederZugAeussere.setElement(MantelZugAeussereBerechnung.getElement(tiefschicht) * leFeder.getElement(tiefschicht) * Umfang0Vector.getElement(tiefschicht), tiefschicht)
                        MantelIncLeFederZugInnere.setElement(MantelZugInnereBerechnung.getElement(tiefschicht) * leFeder.getElement(tiefschicht) * UmfangiVector.getElement(tiefschicht), tiefschicht)


                        ' One label per element, appended in element order. The Double code is
                        ' narrowed to Integer for getMethode.
                        Methode.Add(getMethode(Tragfaehigkeitsbodenkennwerte(1).getElement(tiefschicht)))

                    End If

                    tiefschicht += 1

                End While

                ' Shaft capacity for tip i is the accumulationFinal of the increment vectors,
                ' after entries 0 to i have been rewritten for this tip.
                PfahlMantelAkkuDruckAeussere.setElement(MantelIncDruckAeussere.accumulationFinal(), i)
                PfahlMantelAkkuDruckInnere.setElement(MantelIncDruckInnere.accumulationFinal(), i)
                PfahlMantelAkkuZugAeussere.setElement(MantelIncZugAeussere.accumulationFinal(), i)
                PfahlMantelAkkuZugInnere.setElement(MantelIncZugInnere.accumulationFinal(), i)

            Next

            For j As Integer = 0 To Tragfaehigkeitsbodenkennwerte(0).length - 1

                ' For tip elements coded 7 to 11 or 13, the inner shaft capacity is set to 0. This
                ' applies to inner compression for all of them except 11, and to inner tension for
                ' all of them. Only the code of element j itself is tested, not the codes of the
                ' elements above it.
                If Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 7 Or Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 8 Or Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 9 _
                    Or Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 10 Or Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 11 Or Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 13 Then

                    If Not Tragfaehigkeitsbodenkennwerte(1).getElement(j) = 11 Then  ' NGI-05: Calculation gives too less values, so we use an approximation
                        PfahlMantelAkkuDruckInnere.setElement(0, j)
                    End If

                    PfahlMantelAkkuZugInnere.setElement(0, j)
                End If

            Next


            ' Tip forces are scaled element by element by column 2 of SigmaVertikalKolkung before
            ' they enter the capacities.
            PfahlSpitzenDruckPlugged.multiplicationVector(.SigmaVertikalKolkung(2))
            PfahlSpitzenDruckUnplugged.multiplicationVector(.SigmaVertikalKolkung(2))

            'Die endgueltige Werte

            AxialeTragDruckPlugged.replaceVector(PfahlMantelAkkuDruckAeussere)
            ' Plugged compression = outer shaft + plugged tip. Unplugged compression = outer shaft
            ' + inner shaft + unplugged tip.
            AxialeTragDruckPlugged.addVector(PfahlSpitzenDruckPlugged)

            AxialeTragDruckUnplugged.replaceVector(PfahlMantelAkkuDruckAeussere)
            AxialeTragDruckUnplugged.addVector(PfahlMantelAkkuDruckInnere)
            AxialeTragDruckUnplugged.addVector(PfahlSpitzenDruckUnplugged)

            ' Plugged tension = outer tension shaft. BodengewichtVector is added when the
            ' axialeTragfaehigkeit procedure flag is set or BodengewichtEinwirkung is off.
            AxialeTragZugPlugged.replaceVector(PfahlMantelAkkuZugAeussere)
            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit Or Not Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.BodengewichtEinwirkung Then
                AxialeTragZugPlugged.addVector(BodengewichtVector)
            End If

            ' Unplugged tension = outer + inner tension shaft, with no soil weight added.
            AxialeTragZugUnplugged.replaceVector(PfahlMantelAkkuZugAeussere)
            AxialeTragZugUnplugged.addVector(PfahlMantelAkkuZugInnere)

        End With

    End Sub

    ''' <summary>
    ''' Labels the governing compression form for each element according to its method code. Codes 0
    ''' to 6, 11 and 12 compare the two capacities. Codes 7, 8 and 13 use the ICP05 geometry tests,
    ''' and codes 9 and 10 are always Plugged. It must run after getMantelreibungSpitzendruck and
    ''' after DiameterInnerVector, DrICPVector and QczVector are set.
    ''' </summary>
    Function getDruckPluggedorUnplugged() As List(Of String)

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte

        getDruckPluggedorUnplugged = New List(Of String)

        For i As Integer = 0 To Tragfaehigkeitsbodenkennwerte(0).length - 1

            If Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 0 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 1 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 2 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 3 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 4 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 5 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 6 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 7 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedICP05_Sand(DiameterInnerVector.getElement(i), DrICPVector.getElement(i), QczVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 8 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedICP05_Sand(DiameterInnerVector.getElement(i), DrICPVector.getElement(i), QczVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 9 Then
                getDruckPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 10 Then
                getDruckPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 11 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedNGI05_Sand(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 12 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedAPI(AxialeTragDruckPlugged.getElement(i), AxialeTragDruckUnplugged.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 13 Then
                getDruckPluggedorUnplugged.Add(getDruckPluggedorUnpluggedICP05_Clay(DiameterInnerVector.getElement(i), QczVector.getElement(i)))
            End If

        Next

    End Function

    ''' <summary>
    ''' Tension labels: codes 0 to 6 and 12 compare the plugged and unplugged tension capacities,
    ''' and every other code from 7 to 13 returns Plugged.
    ''' </summary>
    Function getZugPluggedorUnplugged() As List(Of String)


        getZugPluggedorUnplugged = New List(Of String)

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte

        For i As Integer = 0 To Tragfaehigkeitsbodenkennwerte(0).length - 1

            If Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 0 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 1 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 2 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 3 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 4 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 5 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 6 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 7 Then
                getZugPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 8 Then
                getZugPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 9 Then
                getZugPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 10 Then
                getZugPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 11 Then
                getZugPluggedorUnplugged.Add("Plugged")
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 12 Then
                getZugPluggedorUnplugged.Add(getZugPluggedorUnpluggedAPI(AxialeTragZugPlugged.getElement(i), AxialeTragZugUnplugged.getElement(i), BodengewichtVector.getElement(i)))
            ElseIf Tragfaehigkeitsbodenkennwerte(1).getElement(i) = 13 Then
                getZugPluggedorUnplugged.Add("Plugged")
            End If

        Next

    End Function


    '------------------------------ Mantelreibung und Spitzendruck -----------------------------------------------------------   

    '---------------------------------------------------------------------API-QC -------------------------------------------------------------------------
    Function getMantelReibungDruckAeussereAPIQC_Sand(ByVal j As Double) As Double

        ' Code 0 outer compression friction: the getBetaBeiwert factor × σv, capped by
        ' getLimitingBeta. Example: DrAPI = 0.5 and σv = 100 give 0.373 × 100 = 37.3, below the
        ' 81.3 cap. At σv = 300 the value 111.9 is capped to 81.3.
        getMantelReibungDruckAeussereAPIQC_Sand = New Double
        getMantelReibungDruckAeussereAPIQC_Sand = getBetaBeiwert(DrAPIVector.getElement(j)) * SigmavVector.getElement(j)
        getMantelReibungDruckAeussereAPIQC_Sand = Math.Min(getMantelReibungDruckAeussereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)))

        ' Math.Min returns NaN when either input is NaN, so any NaN from the derived vectors ends
        ' up here as 0 friction.
        If Double.IsNaN(getMantelReibungDruckAeussereAPIQC_Sand) Then
            getMantelReibungDruckAeussereAPIQC_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Inner compression friction: the outer value scaled by soil column 18. With InOutGrenzMantel
    ''' set, the cap is scaled by the same factor; without it, the unscaled table cap applies.
    ''' Example: 37.3 × 0.5 = 18.65 under either setting, as long as it stays below the cap.
    ''' </summary>
    Function getMantelReibungDruckInnereAPIQC_Sand(ByVal j As Double) As Double

        getMantelReibungDruckInnereAPIQC_Sand = New Double

        Dim inoutgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte

        inoutgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel

        getMantelReibungDruckInnereAPIQC_Sand = getBetaBeiwert(DrAPIVector.getElement(j)) * SigmavVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j)

        If inoutgrenzmantel = True Then      'Grenzmantel berücksichtigt unterste Bodenkennwert
            getMantelReibungDruckInnereAPIQC_Sand = Math.Min(getMantelReibungDruckInnereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)) * Tragfaehigkeitsbodenkennwerte(18).getElement(j))
        Else    'Grenzmantel bezieht sich auf API7/2005 S.118 Grenzmantelreibung unabhängig vom Böden
            getMantelReibungDruckInnereAPIQC_Sand = Math.Min(getMantelReibungDruckInnereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)))
        End If

        If Double.IsNaN(getMantelReibungDruckInnereAPIQC_Sand) Then
            getMantelReibungDruckInnereAPIQC_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Outer tension friction: the value is scaled by soil column 17, and the cap is scaled too
    ''' only when TenComGrenzMantel is set.
    ''' </summary>
    Function getMantelReibungZugAeussereAPIQC_Sand(ByVal j As Double) As Double

        getMantelReibungZugAeussereAPIQC_Sand = New Double
        Dim tencomgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        tencomgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel
        getMantelReibungZugAeussereAPIQC_Sand = getBetaBeiwert(DrAPIVector.getElement(j)) * SigmavVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j)

        If tencomgrenzmantel = True Then      'Grenzmantel berücksichtigt unterste Bodenkennwert
            getMantelReibungZugAeussereAPIQC_Sand = Math.Min(getMantelReibungZugAeussereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)) * Tragfaehigkeitsbodenkennwerte(17).getElement(j))
        Else    'Grenzmantel bezieht sich auf API7/2005 S.118 Grenzmantelreibung unabhängig vom Böden
            getMantelReibungZugAeussereAPIQC_Sand = Math.Min(getMantelReibungZugAeussereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)))
        End If

        If Double.IsNaN(getMantelReibungZugAeussereAPIQC_Sand) Then
            getMantelReibungZugAeussereAPIQC_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Inner tension friction: the value is scaled by columns 17 and 18, and the cap takes the
    ''' factor of each flag that is set. Example with cap 81.3, c17 = 0.7 and c18 = 0.5: both flags
    ''' give 28.455, only TenCom gives 56.91, only InOut gives 40.65, and neither gives 81.3.
    ''' </summary>
    Function getMantelReibungZugInnereAPIQC_Sand(ByVal j As Double) As Double

        getMantelReibungZugInnereAPIQC_Sand = New Double
        Dim tencomgrenzmantel, inoutgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        tencomgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel
        inoutgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel
        getMantelReibungZugInnereAPIQC_Sand = getBetaBeiwert(DrAPIVector.getElement(j)) * SigmavVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j)

        If tencomgrenzmantel = True And inoutgrenzmantel = True Then      'Grenzmantel berücksichtigt unterste Bodenkennwert
            getMantelReibungZugInnereAPIQC_Sand = Math.Min(getMantelReibungZugInnereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)) * Tragfaehigkeitsbodenkennwerte(17).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j))
        ElseIf tencomgrenzmantel = False And inoutgrenzmantel = False Then   'Grenzmantel bezieht sich auf API7/2005 S.118 Grenzmantelreibung unabhängig vom Böden
            getMantelReibungZugInnereAPIQC_Sand = Math.Min(getMantelReibungZugInnereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)))
        ElseIf tencomgrenzmantel = True And inoutgrenzmantel = False Then
            getMantelReibungZugInnereAPIQC_Sand = Math.Min(getMantelReibungZugInnereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)) * Tragfaehigkeitsbodenkennwerte(17).getElement(j))
        ElseIf tencomgrenzmantel = False And inoutgrenzmantel = True Then
            getMantelReibungZugInnereAPIQC_Sand = Math.Min(getMantelReibungZugInnereAPIQC_Sand, getLimitingBeta(DrAPIVector.getElement(j)) * Tragfaehigkeitsbodenkennwerte(18).getElement(j))
        End If

        If Double.IsNaN(getMantelReibungZugInnereAPIQC_Sand) Then
            getMantelReibungZugInnereAPIQC_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Table factor by DrAPI band: up to 0.15, to 0.35, to 0.65, to 0.85, and above. A band edge
    ''' belongs to the lower band, so dr = 0.35 gives 0.291176187. A NaN dr fails every comparison
    ''' and leaves the result 0.
    ''' </summary>
    Function getBetaBeiwert(ByVal dr As Double) As Double

        getBetaBeiwert = New Double

        If dr <= 0.15 Then
            getBetaBeiwert = 0.214359353
        ElseIf dr > 0.15 And dr <= 0.35 Then
            getBetaBeiwert = 0.291176187
        ElseIf dr > 0.35 And dr <= 0.65 Then
            getBetaBeiwert = 0.373046126
        ElseIf dr > 0.65 And dr <= 0.85 Then
            getBetaBeiwert = 0.461880215
        ElseIf dr > 0.85 Then
            getBetaBeiwert = 0.56016603
        End If

    End Function

    ''' <summary>
    ''' Cap for the same bands as getBetaBeiwert. A NaN dr returns 0, which then caps the friction
    ''' at 0.
    ''' </summary>
    Function getLimitingBeta(ByVal dr As Double) As Double

        getLimitingBeta = New Double
        If dr <= 0.15 Then
            getLimitingBeta = 47.8
        ElseIf dr > 0.15 And dr <= 0.35 Then
            getLimitingBeta = 67.0
        ElseIf dr > 0.35 And dr <= 0.65 Then
            getLimitingBeta = 81.3
        ElseIf dr > 0.65 And dr <= 0.85 Then
            getLimitingBeta = 95.7
        ElseIf dr > 0.85 Then
            getLimitingBeta = 114.8
        End If

    End Function

    ''' <summary>
    ''' Code 0 plugged tip: getNqBeiwert × σv, capped by getLimitingNq. DrAPI = 0.5 and σv = 100
    ''' give 20 × 100 = 2000, below the 4800 cap.
    ''' </summary>
    Function getSpitzendruckPluggedAPIQC_Sand(ByVal j As Double) As Double
        getSpitzendruckPluggedAPIQC_Sand = New Double
        getSpitzendruckPluggedAPIQC_Sand = getNqBeiwert(DrAPIVector.getElement(j)) * SigmavVector.getElement(j)
        getSpitzendruckPluggedAPIQC_Sand = Math.Min(getSpitzendruckPluggedAPIQC_Sand, getLimitingNq(DrAPIVector.getElement(j)))
        If Double.IsNaN(getSpitzendruckPluggedAPIQC_Sand) Then
            getSpitzendruckPluggedAPIQC_Sand = 0
        End If
    End Function

    ''' <summary>
    ''' Same formula as the plugged version, so code 0 gives equal unit tip resistance for both
    ''' forms. The tip forces still differ, because pile vectors 8 and 7 are applied later.
    ''' </summary>
    Function getSpitzendruckUnpluggedAPIQC_Sand(ByVal j As Double) As Double         ' das ist nicht ganz richtig laut tabel.
        getSpitzendruckUnpluggedAPIQC_Sand = New Double
        getSpitzendruckUnpluggedAPIQC_Sand = getNqBeiwert(DrAPIVector.getElement(j)) * SigmavVector.getElement(j)
        getSpitzendruckUnpluggedAPIQC_Sand = Math.Min(getSpitzendruckUnpluggedAPIQC_Sand, getLimitingNq(DrAPIVector.getElement(j)))
        If Double.IsNaN(getSpitzendruckUnpluggedAPIQC_Sand) Then
            getSpitzendruckUnpluggedAPIQC_Sand = 0
        End If
    End Function

    ''' <summary>
    ''' Same bands as getBetaBeiwert; a NaN dr returns 0.
    ''' </summary>
    Function getNqBeiwert(ByVal dr As Double) As Double

        getNqBeiwert = New Double

        If dr <= 0.15 Then
            getNqBeiwert = 8.0
        ElseIf dr > 0.15 And dr <= 0.35 Then
            getNqBeiwert = 12.0
        ElseIf dr > 0.35 And dr <= 0.65 Then
            getNqBeiwert = 20.0
        ElseIf dr > 0.65 And dr <= 0.85 Then
            getNqBeiwert = 40.0
        ElseIf dr > 0.85 Then
            getNqBeiwert = 50.0
        End If

    End Function

    ''' <summary>
    ''' Element 0 is forced to DrAPI 0, so it always takes the 1900 cap.
    ''' </summary>
    Function getLimitingNq(ByVal dr As Double) As Double

        getLimitingNq = New Double

        If dr <= 0.15 Then
            getLimitingNq = 1900.0
        ElseIf dr > 0.15 And dr <= 0.35 Then
            getLimitingNq = 2900.0
        ElseIf dr > 0.35 And dr <= 0.65 Then
            getLimitingNq = 4800.0
        ElseIf dr > 0.65 And dr <= 0.85 Then
            getLimitingNq = 9600.0
        ElseIf dr > 0.85 Then
            getLimitingNq = 12000.0
        End If

    End Function


    '-----------------------------------------------------------------API-beta------------------------------------------------------------------------

    Function getMantelReibungDruckAeussereAPI_Sand(ByVal j As Double) As Double

        ' Codes 1 to 6 outer compression: soil column 6 × σv, capped by column 7, so factor and
        ' limit come from the layer input rather than from tables. Example: 0.37 × 200 = 74
        ' against a cap of 81 gives 74.
        getMantelReibungDruckAeussereAPI_Sand = New Double

        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getMantelReibungDruckAeussereAPI_Sand = Tragfaehigkeitsbodenkennwerte(6).getElement(j) * SigmavVector.getElement(j)
        getMantelReibungDruckAeussereAPI_Sand = Math.Min(getMantelReibungDruckAeussereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j))

        If Double.IsNaN(getMantelReibungDruckAeussereAPI_Sand) Then
            getMantelReibungDruckAeussereAPI_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Inner version: column 18 always scales the value, but it scales the cap only when
    ''' InOutGrenzMantel is set.
    ''' </summary>
    Function getMantelReibungDruckInnereAPI_Sand(ByVal j As Double) As Double

        getMantelReibungDruckInnereAPI_Sand = New Double
        Dim inoutgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        inoutgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel
        getMantelReibungDruckInnereAPI_Sand = Tragfaehigkeitsbodenkennwerte(6).getElement(j) * SigmavVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j)

        If inoutgrenzmantel = True Then      'Grenzmantel berücksichtigt unterste Bodenkennwert
            getMantelReibungDruckInnereAPI_Sand = Math.Min(getMantelReibungDruckInnereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j))
        Else    'Grenzmantel bezieht sich auf API7/2005 S.118 Grenzmantelreibung unabhängig vom Böden
            getMantelReibungDruckInnereAPI_Sand = Math.Min(getMantelReibungDruckInnereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j))
        End If

        If Double.IsNaN(getMantelReibungDruckInnereAPI_Sand) Then
            getMantelReibungDruckInnereAPI_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Outer tension: column 17 always scales the value, but it scales the cap only when
    ''' TenComGrenzMantel is set.
    ''' </summary>
    Function getMantelReibungZugAeussereAPI_Sand(ByVal j As Double) As Double

        getMantelReibungZugAeussereAPI_Sand = New Double
        Dim tencomgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        tencomgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel
        getMantelReibungZugAeussereAPI_Sand = Tragfaehigkeitsbodenkennwerte(6).getElement(j) * SigmavVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j)

        If tencomgrenzmantel = True Then      'Grenzmantel berücksichtigt unterste Bodenkennwert
            getMantelReibungZugAeussereAPI_Sand = Math.Min(getMantelReibungZugAeussereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j))
        Else    'Grenzmantel bezieht sich auf API7/2005 S.118 Grenzmantelreibung unabhängig vom Böden
            getMantelReibungZugAeussereAPI_Sand = Math.Min(getMantelReibungZugAeussereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j))
        End If

        If Double.IsNaN(getMantelReibungZugAeussereAPI_Sand) Then
            getMantelReibungZugAeussereAPI_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Uses the same four-way cap selection as getMantelReibungZugInnereAPIQC_Sand, with column 7
    ''' as the base cap.
    ''' </summary>
    Function getMantelReibungZugInnereAPI_Sand(ByVal j As Double) As Double

        getMantelReibungZugInnereAPI_Sand = New Double
        Dim tencomgrenzmantel, inoutgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        tencomgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel
        inoutgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel
        getMantelReibungZugInnereAPI_Sand = Tragfaehigkeitsbodenkennwerte(6).getElement(j) * SigmavVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j)

        If tencomgrenzmantel = True And inoutgrenzmantel = True Then      'Grenzmantel berücksichtigt unterste Bodenkennwert
            getMantelReibungZugInnereAPI_Sand = Math.Min(getMantelReibungZugInnereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j))
        ElseIf tencomgrenzmantel = False And inoutgrenzmantel = False Then   'Grenzmantel bezieht sich auf API7/2005 S.118 Grenzmantelreibung unabhängig vom Böden
            getMantelReibungZugInnereAPI_Sand = Math.Min(getMantelReibungZugInnereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j))
        ElseIf tencomgrenzmantel = True And inoutgrenzmantel = False Then
            getMantelReibungZugInnereAPI_Sand = Math.Min(getMantelReibungZugInnereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j))
        ElseIf tencomgrenzmantel = False And inoutgrenzmantel = True Then
            getMantelReibungZugInnereAPI_Sand = Math.Min(getMantelReibungZugInnereAPI_Sand, Tragfaehigkeitsbodenkennwerte(7).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j))
        End If

        If Double.IsNaN(getMantelReibungZugInnereAPI_Sand) Then
            getMantelReibungZugInnereAPI_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Codes 1 to 6 tip: column 8 × σv, capped by column 9. The unplugged version below returns the
    ''' same value.
    ''' </summary>
    Function getSpitzendruckPluggedAPI_Sand(ByVal j As Double) As Double

        getSpitzendruckPluggedAPI_Sand = New Double
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getSpitzendruckPluggedAPI_Sand = Tragfaehigkeitsbodenkennwerte(8).getElement(j) * SigmavVector.getElement(j)
        getSpitzendruckPluggedAPI_Sand = Math.Min(getSpitzendruckPluggedAPI_Sand, Tragfaehigkeitsbodenkennwerte(9).getElement(j))

        If Double.IsNaN(getSpitzendruckPluggedAPI_Sand) Then
            getSpitzendruckPluggedAPI_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Only the pile vector applied later differs from the plugged tip: 7 here instead of 8.
    ''' </summary>
    Function getSpitzendruckUnpluggedAPI_Sand(ByVal j As Double) As Double         ' das ist nicht ganz richtig laut tabel.

        getSpitzendruckUnpluggedAPI_Sand = New Double
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getSpitzendruckUnpluggedAPI_Sand = Tragfaehigkeitsbodenkennwerte(8).getElement(j) * SigmavVector.getElement(j)
        getSpitzendruckUnpluggedAPI_Sand = Math.Min(getSpitzendruckUnpluggedAPI_Sand, Tragfaehigkeitsbodenkennwerte(9).getElement(j))

        If Double.IsNaN(getSpitzendruckUnpluggedAPI_Sand) Then
            getSpitzendruckUnpluggedAPI_Sand = 0
        End If

    End Function


    '----------API-Clay---------
    Function getMantelReibungDruckAeussereAPI_Clay(ByVal j As Double) As Double   ' j is number of row of Vector
        ' Code 12 outer compression. With ψ = IntCactus, the factor is 0.5 ψ^−0.5 for ψ ≤ 1 and
        ' 0.5 ψ^−0.25 otherwise, capped at 1, then multiplied by Cuk. Example: ψ = 4 gives 0.5 /
        ' 1.414 = 0.354, so Cuk = 50 yields 17.7; ψ = 0.25 reaches the cap of 1.0.
        getMantelReibungDruckAeussereAPI_Clay = New Double

        If IntCactusVector.getElement(j) <= 1 Then
            getMantelReibungDruckAeussereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.5)), 1.0)
        Else
            getMantelReibungDruckAeussereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.25)), 1.0)
        End If

        ' This NaN test covers the factor alone, before Cuk is applied. A negative ψ makes the
        ' power NaN and therefore gives a factor of 0.
        If Double.IsNaN(getMantelReibungDruckAeussereAPI_Clay) Then
            getMantelReibungDruckAeussereAPI_Clay = 0
        End If

        getMantelReibungDruckAeussereAPI_Clay = getMantelReibungDruckAeussereAPI_Clay * CukVector.getElement(j)

    End Function

    ''' <summary>
    ''' Inner compression: the same factor × Cuk × column 18. No cap on the product applies here,
    ''' and the NaN test runs on the final value.
    ''' </summary>
    Function getMantelReibungDruckInnereAPI_Clay(ByVal j As Double) As Double

        getMantelReibungDruckInnereAPI_Clay = New Double
        Dim inoutgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        inoutgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel

        If IntCactusVector.getElement(j) <= 1 Then
            getMantelReibungDruckInnereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.5)), 1.0)
        Else
            getMantelReibungDruckInnereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.25)), 1.0)
        End If

        getMantelReibungDruckInnereAPI_Clay = getMantelReibungDruckInnereAPI_Clay * CukVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j)

        If Double.IsNaN(getMantelReibungDruckInnereAPI_Clay) Then
            getMantelReibungDruckInnereAPI_Clay = 0
        End If

    End Function

    ''' <summary>
    ''' Outer tension: factor × Cuk × column 17.
    ''' </summary>
    Function getMantelReibungZugAeussereAPI_Clay(ByVal j As Double) As Double

        getMantelReibungZugAeussereAPI_Clay = New Double
        Dim tencomgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        tencomgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel

        If IntCactusVector.getElement(j) <= 1 Then
            getMantelReibungZugAeussereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.5)), 1.0)
        Else
            getMantelReibungZugAeussereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.25)), 1.0)
        End If

        getMantelReibungZugAeussereAPI_Clay = getMantelReibungZugAeussereAPI_Clay * CukVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j)

        If Double.IsNaN(getMantelReibungZugAeussereAPI_Clay) Then
            getMantelReibungZugAeussereAPI_Clay = 0
        End If

    End Function

    ''' <summary>
    ''' Inner tension: factor × Cuk × columns 17 and 18.
    ''' </summary>
    Function getMantelReibungZugInnereAPI_Clay(ByVal j As Double) As Double

        getMantelReibungZugInnereAPI_Clay = New Double
        Dim tencomgrenzmantel, inoutgrenzmantel As Boolean
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        tencomgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel
        inoutgrenzmantel = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel

        If IntCactusVector.getElement(j) <= 1 Then
            getMantelReibungZugInnereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.5)), 1.0)
        Else
            getMantelReibungZugInnereAPI_Clay = Math.Min(0.5 * (IntCactusVector.getElement(j) ^ (-0.25)), 1.0)
        End If

        getMantelReibungZugInnereAPI_Clay = getMantelReibungZugInnereAPI_Clay * CukVector.getElement(j) * Tragfaehigkeitsbodenkennwerte(17).getElement(j) * Tragfaehigkeitsbodenkennwerte(18).getElement(j)

        If Double.IsNaN(getMantelReibungZugInnereAPI_Clay) Then
            getMantelReibungZugInnereAPI_Clay = 0
        End If

    End Function


    ''' <summary>
    ''' Code 12 tip is 9 × Cuk for both forms; Cuk = 50 gives 450.
    ''' </summary>
    Function getSpitzendruckPluggedAPI_Clay(ByVal j As Double) As Double

        getSpitzendruckPluggedAPI_Clay = New Double
        getSpitzendruckPluggedAPI_Clay = 9.0 * CukVector.getElement(j)

        If Double.IsNaN(getSpitzendruckPluggedAPI_Clay) Then
            getSpitzendruckPluggedAPI_Clay = 0
        End If

    End Function

    Function getSpitzendruckUnplugedAPI_Clay(ByVal j As Double) As Double

        getSpitzendruckUnplugedAPI_Clay = New Double
        getSpitzendruckUnplugedAPI_Clay = 9.0 * CukVector.getElement(j)

        If Double.IsNaN(getSpitzendruckUnplugedAPI_Clay) Then
            getSpitzendruckUnplugedAPI_Clay = 0
        End If

    End Function

    '1. MantelReibung/ Spitzendruck Jardine, 2005

    Function getMantelReibungDruckAeussereICPJARDINE_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Code 7 outer compression: (taul0 + dtauf0) × tan. Here taul0 = 0.029 Qcz (σv/100)^0.13
        ' max(h/Rstar, 8)^−0.38 with h = TiefeZ(i) − TiefeZ(j), and dtauf0 = 2 hg0
        ' (Rauigkeit/1000) / (D/2). The bound 8 gives all elements close to the tip the same
        ' factor: with Rstar = 0.312, any h below 2.5 yields 8^−0.38 = 0.454.
        getMantelReibungDruckAeussereICPJARDINE_Sand = New Double

        Dim H0, D1, D2, taul0, hg0, Qcz_0, dtauf0, dtaurad0, Rauigkeit As Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        Rauigkeit = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Rauigkeit

        ' Constants of the hg0 denominator H0 + D1 Qcz_0 − D2 Qcz_0².
        H0 = 0.0203
        D1 = 0.00125
        D2 = 0.000001216

        taul0 = 0.029 * QczVector.getElement(j) * (SigmavVector.getElement(j) / 100) ^ 0.13 _
                * (Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / RstarVector.getElement(j), 8)) ^ -0.38

        ' Qcz_0 = Qcz / sqrt(100 σv); for example Qcz = 10000 and σv = 100 give 100.
        Qcz_0 = QczVector.getElement(j) * (100 * SigmavVector.getElement(j)) ^ (-0.5)

        ' With Qcz_0 = 100 the denominator is 0.0203 + 0.125 − 0.01216 = 0.13314, so hg0 = Qcz /
        ' 0.13314.
        hg0 = QczVector.getElement(j) / (H0 + D1 * Qcz_0 - D2 * Qcz_0 ^ 2)
        ' Rauigkeit is divided by 1000 and the product by the radius D/2, which amounts to 4 hg0
        ' Rauigkeit / (1000 D).
        dtauf0 = (2 * hg0 * (Rauigkeit / 1000)) / (Tragfaehigkeitspfahlkennwerte(4).getElement(j) / 2)
        dtaurad0 = taul0 + dtauf0

        getMantelReibungDruckAeussereICPJARDINE_Sand = dtaurad0 * IntFricAngleVector.getElement(j)

        If Double.IsNaN(getMantelReibungDruckAeussereICPJARDINE_Sand) Then
            getMantelReibungDruckAeussereICPJARDINE_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Code 8 outer compression: 0.023 Qcz (σv/100)^0.1 Ar^0.2 max(h/D, vICP)^−0.4 tan, with h =
    ''' TiefeZ(i) − TiefeZ(j). At the tip element h = 0, so vICP sets the value: vICP = 1.249 gives
    ''' a factor of 1.249^−0.4 = 0.915.
    ''' </summary>
    Function getMantelReibungDruckAeussereICP05_Sand(ByVal i As Double, ByVal j As Double) As Double

        getMantelReibungDruckAeussereICP05_Sand = New Double

        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte


        getMantelReibungDruckAeussereICP05_Sand = 0.023 * QczVector.getElement(j) * ((SigmavVector.getElement(j) / 100) ^ 0.1) * (ArVector.getElement(j) ^ 0.2) _
                * ((Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vICPVector.getElement(j))) ^ (-0.4)) _
                * (IntFricAngleVector.getElement(j))

        If Double.IsNaN(getMantelReibungDruckAeussereICP05_Sand) Then
            getMantelReibungDruckAeussereICP05_Sand = 0
        End If

    End Function


    ''' <summary>
    ''' Code 7 tension: the compression formula with 0.0232 instead of 0.029 in taul0, plus a factor
    ''' 0.9 on the result.
    ''' </summary>
    Function getMantelReibungZugAeussereICPJARDINE_Sand(ByVal i As Double, ByVal j As Double) As Double

        getMantelReibungZugAeussereICPJARDINE_Sand = New Double

        Dim H0, D1, D2, taul0, hg0, Qcz_0, dtauf0, dtaurad0, Rauigkeit As Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        Rauigkeit = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Rauigkeit

        H0 = 0.0203
        D1 = 0.00125
        D2 = 0.000001216

        taul0 = 0.0232 * QczVector.getElement(j) * (SigmavVector.getElement(j) / 100) ^ 0.13 _
                * (Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / RstarVector.getElement(j), 8)) ^ -0.38

        Qcz_0 = QczVector.getElement(j) * (100 * SigmavVector.getElement(j)) ^ (-0.5)

        hg0 = QczVector.getElement(j) / (H0 + D1 * Qcz_0 - D2 * Qcz_0 ^ 2)
        dtauf0 = (2 * hg0 * (Rauigkeit / 1000)) / (Tragfaehigkeitspfahlkennwerte(4).getElement(j) / 2)
        dtaurad0 = taul0 + dtauf0

        getMantelReibungZugAeussereICPJARDINE_Sand = 0.9 * dtaurad0 * IntFricAngleVector.getElement(j)

        If Double.IsNaN(getMantelReibungZugAeussereICPJARDINE_Sand) Then
            getMantelReibungZugAeussereICPJARDINE_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Code 8 tension: the compression formula with 0.016 instead of 0.023.
    ''' </summary>
    Function getMantelReibungZugAeussereICP05_Sand(ByVal i As Double, ByVal j As Double) As Double

        getMantelReibungZugAeussereICP05_Sand = New Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        getMantelReibungZugAeussereICP05_Sand = 0.016 * QczVector.getElement(j) * ((SigmavVector.getElement(j) / 100) ^ 0.1) * (ArVector.getElement(j) ^ 0.2) _
                * ((Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vICPVector.getElement(j))) ^ (-0.4)) _
                * (IntFricAngleVector.getElement(j))

        If Double.IsNaN(getMantelReibungZugAeussereICP05_Sand) Then
            getMantelReibungZugAeussereICP05_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Plugged tip for codes 7 and 8: Qcz (0.5 − 0.25 log10(D/DiamCPT)), never below 0.15 Qcz.
    ''' Example: D = 2 and DiamCPT = 0.036 give log10(55.6) = 1.745 and hence 0.064 Qcz, so the 0.15
    ''' Qcz floor wins.
    ''' </summary>
    Function getSpitzendruckPluggedICP05_Sand(ByVal i As Double) As Double

        getSpitzendruckPluggedICP05_Sand = New Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        getSpitzendruckPluggedICP05_Sand = Math.Max(QczVector.getElement(i) * (0.5 - (0.25 * (Math.Log10(Tragfaehigkeitspfahlkennwerte(4).getElement(i) / Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.DiamCPT)))),
                                                   0.15 * QczVector.getElement(i))

        If Double.IsNaN(getSpitzendruckPluggedICP05_Sand) Then
            getSpitzendruckPluggedICP05_Sand = 0
        End If

    End Function

    '2. Spitzendruck and Mantelreibung Jardine, 2005

    Function getSpitzendruckUnpluggedICP05_Sand(ByVal i As Double) As Double

        ' The unplugged tip for codes 7 and 8 equals Qcz.
        getSpitzendruckUnpluggedICP05_Sand = New Double
        getSpitzendruckUnpluggedICP05_Sand = QczVector.getElement(i)

        If Double.IsNaN(getSpitzendruckUnpluggedICP05_Sand) Then
            getSpitzendruckUnpluggedICP05_Sand = 0
        End If

    End Function

    '4. ICP-05 Clay
    Function getMantelReibungAeussereICP_Clay(ByVal i As Double, ByVal j As Double) As Double

        ' Code 13 friction, used for both compression and tension: 0.8 (2.2 + 0.016 c15 − 0.87
        ' c16) c15^0.42 max(h/Rstar, 8)^−0.2 σv tan, where c15 and c16 are soil columns 15 and 16.
        getMantelReibungAeussereICP_Clay = New Double
        Dim Tragfaehigkeitsbodenkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        getMantelReibungAeussereICP_Clay = 0.8 * (2.2 + 0.016 * Tragfaehigkeitsbodenkennwerte(15).getElement(j) - 0.87 * Tragfaehigkeitsbodenkennwerte(16).getElement(j)) _
                           * (Tragfaehigkeitsbodenkennwerte(15).getElement(j)) ^ 0.42 * Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / RstarVector.getElement(j), 8) ^ (-0.2) _
                           * SigmavVector.getElement(j) * IntFricAngleVector.getElement(j)               ' not nessesary if patialy in/out

        If Double.IsNaN(getMantelReibungAeussereICP_Clay) Then
            getMantelReibungAeussereICP_Clay = 0
        End If

    End Function

    Function getSpitzendruckPluggedICP_Clay(ByVal i As Double) As Double

        ' ICPBedingung 0 gives 0.4 Qcz and 1 gives 0.65 Qcz; any other value leaves 0.
        getSpitzendruckPluggedICP_Clay = New Double

        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ICPBedingung = 0 Then
            getSpitzendruckPluggedICP_Clay = 0.4 * QczVector.getElement(i)
        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ICPBedingung = 1 Then
            getSpitzendruckPluggedICP_Clay = 0.65 * QczVector.getElement(i)
        End If

        If Double.IsNaN(getSpitzendruckPluggedICP_Clay) Then
            getSpitzendruckPluggedICP_Clay = 0
        End If

    End Function

    Function getSpitzendruckUnpluggedICP_Clay(ByVal i As Double) As Double

        ' ICPBedingung 0 gives Qcz and 1 gives 1.6 Qcz; any other value leaves 0.
        getSpitzendruckUnpluggedICP_Clay = New Double

        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ICPBedingung = 0 Then
            getSpitzendruckUnpluggedICP_Clay = QczVector.getElement(i)
        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ICPBedingung = 1 Then
            getSpitzendruckUnpluggedICP_Clay = 1.6 * QczVector.getElement(i)
        End If

        If Double.IsNaN(getSpitzendruckUnpluggedICP_Clay) Then
            getSpitzendruckUnpluggedICP_Clay = 0
        End If

    End Function

    '5. UWA-05

    Function getMantelReibungDruckAeussereUWA05_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Code 9 outer compression: 0.03 Qcz Ar^0.3 max(h/D, vUWA)^−0.5 tan, with no σv term.
        ' Because of the bound 2, elements within 2D of the tip share the factor 2^−0.5 = 0.707.
        getMantelReibungDruckAeussereUWA05_Sand = New Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        getMantelReibungDruckAeussereUWA05_Sand = 0.03 * QczVector.getElement(j) * (ArVector.getElement(j) ^ 0.3) _
                    * ((Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vUWAVector.getElement(j))) ^ (-0.5)) _
                    * (IntFricAngleVector.getElement(j))

        If Double.IsNaN(getMantelReibungDruckAeussereUWA05_Sand) Then
            getMantelReibungDruckAeussereUWA05_Sand = 0
        End If

    End Function

    Function getMantelReibungZugAeussereUWA05_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Code 9 tension uses 0.022 instead of 0.03 and is otherwise identical.
        getMantelReibungZugAeussereUWA05_Sand = New Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        getMantelReibungZugAeussereUWA05_Sand = 0.022 * QczVector.getElement(j) * (ArVector.getElement(j) ^ 0.3) _
                    * ((Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vUWAVector.getElement(j))) ^ (-0.5)) _
                    * (IntFricAngleVector.getElement(j))

        If Double.IsNaN(getMantelReibungZugAeussereUWA05_Sand) Then
            getMantelReibungZugAeussereUWA05_Sand = 0
        End If

    End Function

    Function getSpitzendruckPluggedUWA05_Sand(ByVal i As Double) As Double

        ' Code 9 plugged tip is Qcz (0.15 + 0.45 Ar); Ar = 0.0975 gives 0.194 Qcz.
        getSpitzendruckPluggedUWA05_Sand = New Double
        getSpitzendruckPluggedUWA05_Sand = QczVector.getElement(i) * (0.15 + (0.45 * ArVector.getElement(i)))

        If Double.IsNaN(getSpitzendruckPluggedUWA05_Sand) Then
            getSpitzendruckPluggedUWA05_Sand = 0
        End If

    End Function

    Function getSpitzendruckUnpluggedUWA05_Sand(ByVal i As Double) As Double

        ' Code 9 unplugged tip is 0, so its unplugged compression capacity comes from shaft
        ' friction alone. getDruckPluggedorUnplugged labels code 9 Plugged in any case.
        getSpitzendruckUnpluggedUWA05_Sand = New Double
        getSpitzendruckUnpluggedUWA05_Sand = 0.0

        If Double.IsNaN(getSpitzendruckUnpluggedUWA05_Sand) Then
            getSpitzendruckUnpluggedUWA05_Sand = 0
        End If

    End Function

    '6. FUGRO-05 Modified Shemerdonov Resistance Ratio Methode

    Function getMantelReibungDruckAeussereFugro05_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Code 10 outer compression: 0.043 Qcz (σv/100)^0.05 Ar^0.45 max(h/D, vFUGRO)^−0.9
        ' min(h/(D vFUGRO), 1). For j > 0, h runs from TiefeZ(i) to the midpoint of TiefeZ(j−1)
        ' and TiefeZ(j). Example: 10 − (4 + 6)/2 = 5, so with D = 2, h/D = 2.5.
        getMantelReibungDruckAeussereFugro05_Sand = New Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        ' Element 0 has no predecessor, so its h uses TiefeZ(0) alone instead of reading element j
        ' − 1.
        If j = 0 Then  'Überprüfung, sonst kommt zum Division bei Null

            Dim part1 As Double
            part1 = 0.043 * QczVector.getElement(j) * ((SigmavVector.getElement(j) / 100) ^ 0.05) * ArVector.getElement(j) ^ 0.45 * _
                (Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vFUGROVector.getElement(j))) ^ (-0.9) * _
                (Math.Min((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j) * (1 / vFUGROVector.getElement(j)), 1))             'Original

            ' When i is 0 as well, h is 0, the min factor is 0, and the friction is 0.
            getMantelReibungDruckAeussereFugro05_Sand = part1

        Else
            getMantelReibungDruckAeussereFugro05_Sand = 0.043 * QczVector.getElement(j) * ((SigmavVector.getElement(j) / 100) ^ 0.05) * ArVector.getElement(j) ^ 0.45 * _
             (Math.Max((TiefeZVector.getElement(i) - (TiefeZVector.getElement(j) + TiefeZVector.getElement(j - 1)) / 2) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vFUGROVector.getElement(j))) ^ (-0.9) * _
             (Math.Min((TiefeZVector.getElement(i) - (TiefeZVector.getElement(j) + TiefeZVector.getElement(j - 1)) / 2) / Tragfaehigkeitspfahlkennwerte(4).getElement(j) * (1 / vFUGROVector.getElement(j)), 1))             'Original

        End If

        If Double.IsNaN(getMantelReibungDruckAeussereFugro05_Sand) Then
            getMantelReibungDruckAeussereFugro05_Sand = 0
        End If

    End Function

    ''' <summary>
    ''' Code 10 tension: 0.025 Qcz (σv/100)^0.15 Ar^0.42 max(h/D, vFUGRO)^−0.85. It uses the same
    ''' midpoint rule for h but has no min factor.
    ''' </summary>
    Function getMantelReibungZugAeussereFugro05_Sand(ByVal i As Double, ByVal j As Double) As Double

        getMantelReibungZugAeussereFugro05_Sand = New Double
        Dim Tragfaehigkeitspfahlkennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte

        If j = 0 Then  'Überprüfung, sonst kommt zum Division bei Null
            getMantelReibungZugAeussereFugro05_Sand = 0.025 * QczVector.getElement(j) * ((SigmavVector.getElement(j) / 100) ^ 0.15) * ArVector.getElement(j) ^ 0.42 * _
                 (Math.Max((TiefeZVector.getElement(i) - TiefeZVector.getElement(j)) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vFUGROVector.getElement(j))) ^ (-0.85)
        Else
            getMantelReibungZugAeussereFugro05_Sand = 0.025 * QczVector.getElement(j) * ((SigmavVector.getElement(j) / 100) ^ 0.15) * ArVector.getElement(j) ^ 0.42 * _
             (Math.Max((TiefeZVector.getElement(i) - (TiefeZVector.getElement(j) + TiefeZVector.getElement(j - 1)) / 2) / Tragfaehigkeitspfahlkennwerte(4).getElement(j), vFUGROVector.getElement(j))) ^ (-0.85)
        End If

        If Double.IsNaN(getMantelReibungZugAeussereFugro05_Sand) Then
            getMantelReibungZugAeussereFugro05_Sand = 0
        End If

    End Function

    Function getSpitzendruckPluggedFugro05_Sand(ByVal i As Double) As Double

        getSpitzendruckPluggedFugro05_Sand = New Double
        ' Code 10 plugged tip: 850 sqrt(Qcz/100) Ar^0.25. Qcz = 10000 and Ar = 0.0975 give 850 ×
        ' 10 × 0.559 ≈ 4750.
        getSpitzendruckPluggedFugro05_Sand = 850 * (QczVector.getElement(i) / 100) ^ 0.5 * ArVector.getElement(i) ^ 0.25

        If Double.IsNaN(getSpitzendruckPluggedFugro05_Sand) Then
            getSpitzendruckPluggedFugro05_Sand = 0
        End If

    End Function

    Function getSpitzendruckUnpluggedFugro05_Sand(ByVal i As Double) As Double

        getSpitzendruckUnpluggedFugro05_Sand = New Double
        ' Code 10 unplugged tip is 0.
        getSpitzendruckUnpluggedFugro05_Sand = 0.0

        If Double.IsNaN(getSpitzendruckUnpluggedFugro05_Sand) Then
            getSpitzendruckUnpluggedFugro05_Sand = 0
        End If

    End Function

    '7. NGI -05 
    Function getMantelReibungDruckAeussereNGI05_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Code 11 outer compression: 1.3 (z_j/z_i) 100 (σv/100)^0.25 2.1 (DrICP − 0.1)^1.7, never
        ' below 0.1 σv. Example: z_j = 5, z_i = 10, σv = 100 and DrICP = 0.6 give 136.5 × 0.5^1.7
        ' = 136.5 × 0.308 = 42.0, above the floor of 10. DrICP at its lower bound 0.1 gives 0, so
        ' the floor applies.
        getMantelReibungDruckAeussereNGI05_Sand = New Double
        getMantelReibungDruckAeussereNGI05_Sand = 1.3 * (TiefeZVector.getElement(j) / TiefeZVector.getElement(i)) * 100 * ((SigmavVector.getElement(j) / 100) ^ 0.25) * 2.1 *
                                                                              (DrICPVector.getElement(j) - 0.1) ^ 1.7

        ' When both positions are 0, 0/0 is NaN. Math.Max keeps the NaN, and the test below turns
        ' it into 0.
        getMantelReibungDruckAeussereNGI05_Sand = Math.Max(getMantelReibungDruckAeussereNGI05_Sand, 0.1 * SigmavVector.getElement(j))

        If Double.IsNaN(getMantelReibungDruckAeussereNGI05_Sand) Then
            getMantelReibungDruckAeussereNGI05_Sand = 0
        End If

    End Function

    Function getMantelReibungDruckInnereNGI05_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Inner compression uses the factor 3.9, three times the outer 1.3. Code 11 is the only
        ' one among codes 7 to 11 and 13 whose inner compression shaft sum survives the zeroing in
        ' getMantelreibungSpitzendruck.
        getMantelReibungDruckInnereNGI05_Sand = New Double
        getMantelReibungDruckInnereNGI05_Sand = 3.9 * (TiefeZVector.getElement(j) / TiefeZVector.getElement(i)) * 100 * ((SigmavVector.getElement(j) / 100) ^ 0.25) * 2.1 *
                                                                              (DrICPVector.getElement(j) - 0.1) ^ 1.7

        getMantelReibungDruckInnereNGI05_Sand = Math.Max(getMantelReibungDruckInnereNGI05_Sand, 0.1 * SigmavVector.getElement(j))

        If Double.IsNaN(getMantelReibungDruckInnereNGI05_Sand) Then
            getMantelReibungDruckInnereNGI05_Sand = 0
        End If

    End Function

    Function getMantelReibungZugAeussereNGI05_Sand(ByVal i As Double, ByVal j As Double) As Double

        ' Outer tension is the same expression with a factor of 1.
        getMantelReibungZugAeussereNGI05_Sand = New Double
        getMantelReibungZugAeussereNGI05_Sand = (TiefeZVector.getElement(j) / TiefeZVector.getElement(i)) * 100 * ((SigmavVector.getElement(j) / 100) ^ 0.25) * 2.1 *
                                                                              (DrICPVector.getElement(j) - 0.1) ^ 1.7

        getMantelReibungZugAeussereNGI05_Sand = Math.Max(getMantelReibungZugAeussereNGI05_Sand, 0.1 * SigmavVector.getElement(j))

        If Double.IsNaN(getMantelReibungZugAeussereNGI05_Sand) Then
            getMantelReibungZugAeussereNGI05_Sand = 0
        End If

    End Function

    Function getSpitzendruckPluggedNGI05_Sand(ByVal i As Double) As Double

        getSpitzendruckPluggedNGI05_Sand = New Double
        ' Code 11 plugged tip: 0.7 Qcz / (1 + 3 DrICP²). DrICP = 0.6 gives 0.7 / 2.08 = 0.337 Qcz.
        getSpitzendruckPluggedNGI05_Sand = 0.7 * QczVector.getElement(i) / (1 + 3 * DrICPVector.getElement(i) ^ 2)

        If Double.IsNaN(getSpitzendruckPluggedNGI05_Sand) Then
            getSpitzendruckPluggedNGI05_Sand = 0
        End If

    End Function

    Function getSpitzendruckUnpluggedNGI05_Sand(ByVal i As Double) As Double

        getSpitzendruckUnpluggedNGI05_Sand = New Double
        ' Code 11 unplugged tip equals Qcz.
        getSpitzendruckUnpluggedNGI05_Sand = QczVector.getElement(i)

        If Double.IsNaN(getSpitzendruckUnpluggedNGI05_Sand) Then
            getSpitzendruckUnpluggedNGI05_Sand = 0
        End If

    End Function


    ''' <summary>
    ''' Maps a method code to its report label. The code 9 label ends with a tab character, and any
    ''' code outside 0 to 13 yields "Fehler".
    ''' </summary>
    Function getMethode(ByVal Nummer As Integer) As String

        If Nummer = 0 Then
            Return "Sand (Qc) (API 2007)"
        ElseIf Nummer = 1 Then
            Return "Sand (β) (API 2007)"
        ElseIf Nummer = 2 Then
            Return "Sand (β = VERY LOOSE) (API 2000)"
        ElseIf Nummer = 3 Then
            Return "Sand (β = LOOSE) (API 2007)"
        ElseIf Nummer = 4 Then
            Return "Sand (β = MEDIUM DENSE) (API 2007)"
        ElseIf Nummer = 5 Then
            Return "Sand (β = DENSE) (API 2007)"
        ElseIf Nummer = 6 Then
            Return "Sand (β = VERY DENSE) (API 2007)"
        ElseIf Nummer = 7 Then
            Return "Sand (JARDINE 2005)"
        ElseIf Nummer = 8 Then
            Return "Sand (SIMPLIFIED ICP-05) (API 2007)"
        ElseIf Nummer = 9 Then
            Return "Sand (OFFSHORE UWA-05) (API 2007)" & vbTab
        ElseIf Nummer = 10 Then
            Return "Sand (FUGRO-05) (API 2007)"
        ElseIf Nummer = 11 Then
            Return "Sand (NGI-05) (API 2007)"
        ElseIf Nummer = 12 Then
            Return "CLAY (API 2007) "
        ElseIf Nummer = 13 Then
            Return "CLAY (JARDINE 2005)"
        Else
            Return "Fehler"
        End If

    End Function

    'API
    Function getDruckPluggedorUnpluggedAPI(ByVal Plugged As Double, ByVal Unplugged As Double) As String

        ' The lower compression capacity is reported as governing, and a tie counts as Plugged.
        ' For example 3000 against 3500 gives Plugged, and 4000 against 3500 gives Unplugged.
        If Plugged <= Unplugged Then
            getDruckPluggedorUnpluggedAPI = "Plugged"
        Else
            getDruckPluggedorUnpluggedAPI = "Unplugged"
        End If

    End Function

    'ICP-05

    Function getDruckPluggedorUnpluggedICP05_Sand(ByVal Di As Double, ByVal Dr As Double, ByVal qcz As Double) As String

        ' Plugged only if Di < 2 (DrICP − 0.3) and Di/DiamCPT < 0.083 qcz/100. A DrICP of 0.3 or
        ' less makes the first bound zero or negative, so any positive Di is Unplugged. DrICP =
        ' 0.8 admits a Di below 1.0. Both tests are always evaluated, since And does not
        ' short-circuit.
        If Di < 2 * (Dr - 0.3) And (Di / (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.DiamCPT) < 0.083 * qcz / 100) Then
            getDruckPluggedorUnpluggedICP05_Sand = "Plugged"
        Else
            getDruckPluggedorUnpluggedICP05_Sand = "Unplugged"
        End If

    End Function

    Function getDruckPluggedorUnpluggedICP05_Clay(ByVal Di As Double, ByVal qcz As Double) As String
        ' Plugged if Di/DiamCPT + 0.45 qcz/100 < 36. For example Di = 1.9 and DiamCPT = 0.036
        ' already give 52.8 on their own, so the result is Unplugged.
        If Di / (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.DiamCPT) + 0.45 * (qcz / 100) < 36 Then
            getDruckPluggedorUnpluggedICP05_Clay = "Plugged"
        Else
            getDruckPluggedorUnpluggedICP05_Clay = "Unplugged"
        End If


    End Function


    Function getDruckPluggedorUnpluggedNGI05_Sand(ByVal Plugged As Double, ByVal Unplugged As Double) As String

        ' Same rule as the API compression comparison, with a tie counting as Plugged.
        If Plugged <= Unplugged Then
            getDruckPluggedorUnpluggedNGI05_Sand = "Plugged"
        Else
            getDruckPluggedorUnpluggedNGI05_Sand = "Unplugged"
        End If

    End Function

    Function getZugPluggedorUnpluggedAPI(ByVal Plugged As Double, ByVal Unplugged As Double, ByVal Bodengewicht As Double) As String
        'Nach DIN_Fachbericht_DGGT_veröffentlicht

        If Plugged <= Unplugged Then
            ' A tie counts as Plugged. The plugged tension capacity passed in already includes
            ' soil weight whenever getMantelreibungSpitzendruck added it.
            getZugPluggedorUnpluggedAPI = "Plugged"
        Else
            getZugPluggedorUnpluggedAPI = "Unplugged"
        End If


    End Function


End Class
