''' <summary>
''' Turns the project's axial pile capacities and load cases into design values, with one value per
''' element of the soil characteristic vectors. AusfuehrungAxialGrenzzustand runs everything in a
''' fixed order. It first fills the pile-weight and soil-weight fields, because getBeanspruchungen
''' reads those fields instead of recomputing them. It then builds one action vector per static load
''' case and finally divides the four characteristic capacity vectors by their resistance factors.
''' All inputs are read from the shared Input.PROJEKTNEW object, and results are kept only in the
''' public fields.
''' </summary>
<Serializable()> _
Public Class AxialGrenzzustandBerechnung

    ''' <summary>
    ''' The four Design vectors are filled by GrenzzustandAxialeTragfaehigkeit and keep the length
    ''' of their matching characteristic vector.
    ''' </summary>
    Public DesignAxialeTragDruckPlugged As Vector
    Public DesignAxialeTragDruckUnplugged As Vector
    Public DesignAxialeTragZugPlugged As Vector
    Public DesignAxialeTragZugUnplugged As Vector


    '' Beanspruchungen:
    Public vectorPfahlgewicht As Vector
    ''' <summary>
    ''' Beanspruchungen holds one vector per VGload entry, in the same order as VGload.
    ''' </summary>
    Public vectorBodengewicht As Vector
    Public Beanspruchungen As List(Of Vector)

    Public Sub AusfuehrungAxialGrenzzustand()
        ' The weights must be assigned before getBeanspruchungen runs, since it reads
        ' vectorPfahlgewicht and vectorBodengewicht directly; calling it first would use Nothing
        ' or stale vectors.
        vectorPfahlgewicht = getVectorPfahlgewicht()
        vectorBodengewicht = getVectorBodengewicht()
        Beanspruchungen = getBeanspruchungen()

        'GrenzzustandAxialeTragfaehigkeit
        GrenzzustandAxialeTragfaehigkeit()
    End Sub


    Public Function getVectorPfahlgewicht() As Vector
        'pfahl längen, pfahlgewicht leerer vector
        Dim tragfaehigkeitsKennwerteBoden = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim tragfaehigkeitsKennwertePfahl = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        ' The length is taken from soil row 0, so the pile rows used below must be at least that
        ' long.
        Dim PfahlgewichtVector As New Vector(tragfaehigkeitsKennwerteBoden(0).length)

        'Pfahlgewicht
        Dim axt As AxialeTragfaehigkeit = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit

        If axt.Pfahlgewicht Then
            ' When pile weight is switched off, the freshly constructed vector is returned
            ' untouched.
            PfahlgewichtVector.replaceVector(tragfaehigkeitsKennwerteBoden(0))
            PfahlgewichtVector.multiplicationVector(tragfaehigkeitsKennwertePfahl(11))
            PfahlgewichtVector.multiplicationVector(tragfaehigkeitsKennwertePfahl(7))
            PfahlgewichtVector.accumulationVector()
        End If

        Return PfahlgewichtVector

    End Function

    Public Function getVectorBodengewicht() As Vector
        Dim tragfaehigkeitsKennwerteBoden = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim tragfaehigkeitsKennwertePfahl = Input.PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
        Dim BodengewichtVector As New Vector(tragfaehigkeitsKennwerteBoden(0).length)

        'Bodengewicht
        Dim axt As AxialeTragfaehigkeit = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit

        If axt.Bodengewicht Then
            ' This is built from the difference of pile rows 8 and 7, scaled by soil rows 0 and 4
            ' and passed through accumulationVector, and only when Bodengewicht is enabled.
            BodengewichtVector.replaceVector(tragfaehigkeitsKennwertePfahl(8))
            BodengewichtVector.subtractVector(tragfaehigkeitsKennwertePfahl(7))
            BodengewichtVector.multiplicationVector(tragfaehigkeitsKennwerteBoden(0))
            BodengewichtVector.multiplicationVector(tragfaehigkeitsKennwerteBoden(4))
            BodengewichtVector.accumulationVector()
        End If

        Return BodengewichtVector

    End Function

    Public Function getBeanspruchungen() As List(Of Vector)
        Dim beanspruchungenFaelle As New List(Of Vector)
        Dim beanspruchungGuenstig As New List(Of Vector)

        Dim tragfaehigkeitsKennwerteBoden = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte

        Dim tp As AxialTragfaehigkeitsBerechnung = Input.PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung

        ' GEWICHT_VECTOR is the weight that counts for plugged elements and may include soil
        ' weight. BEWICHT_VECTOR_TEMP holds pile weight only and is used for unplugged elements.
        ' Both are scaled by the favourable factor.
        Dim GEWICHT_VECTOR As Vector = New Vector(tragfaehigkeitsKennwerteBoden(0).length)
        Dim BEWICHT_VECTOR_TEMP As Vector = New Vector(tragfaehigkeitsKennwerteBoden(0).length)


        'leeren vector erstellen
        For faelleAditiv = 0 To Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload.Count - 1
            beanspruchungenFaelle.Add(New Vector(tragfaehigkeitsKennwerteBoden(0).length))
            beanspruchungGuenstig.Add(New Vector(tragfaehigkeitsKennwerteBoden(0).length))
        Next

        'Kraft infolge Gewicht bestimmen, VQLOAD
        GEWICHT_VECTOR.replaceVector(vectorPfahlgewicht)

        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.BodengewichtEinwirkung Then
            GEWICHT_VECTOR.addVector(vectorBodengewicht)
        End If

        GEWICHT_VECTOR.multiplicationConstante(Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2GuenstaendEinwirkung)

        BEWICHT_VECTOR_TEMP.replaceVector(vectorPfahlgewicht)
        BEWICHT_VECTOR_TEMP.multiplicationConstante(Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2GuenstaendEinwirkung)


        'Schnittgrößen zusammenfassen, summe bestimmen, VGLOAD, VQLOAD
        For faelle = 0 To Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload.Count - 1
            ' A negative VGload is treated as tension. Its magnitude is combined with the variable
            ' load and reduced by the favourable weight. For example, with VG=-100, γG=1, VQ=20,
            ' γQ=1.5 and weight 30, the result is 100+30-30=100.
            If Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload(faelle) < 0 Then
                beanspruchungenFaelle(faelle).addConstante(Math.Abs(Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload(faelle)))
                beanspruchungenFaelle(faelle).multiplicationConstante(Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2StaendEinwirkung)

                beanspruchungGuenstig(faelle).addConstante(Math.Abs(Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VQload(faelle)))
                beanspruchungGuenstig(faelle).multiplicationConstante(Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung)


                ' Elements whose ZugPfahlPlugorUnplug entry is neither "Plugged" nor "Unplugged"
                ' keep only the scaled VGload, without the variable load or the weight deduction.
                For zeichenElement = 0 To tragfaehigkeitsKennwerteBoden(0).length - 1
                    If tp.ZugPfahlPlugorUnplug(zeichenElement) = "Plugged" Then 'Plugged
                        beanspruchungenFaelle(faelle).setElement(beanspruchungenFaelle(faelle).getElement(zeichenElement) + beanspruchungGuenstig(faelle).getElement(zeichenElement) - GEWICHT_VECTOR.getElement(zeichenElement), zeichenElement)
                    ElseIf tp.ZugPfahlPlugorUnplug(zeichenElement) = "Unplugged" Then 'Unplugged
                        beanspruchungenFaelle(faelle).setElement(beanspruchungenFaelle(faelle).getElement(zeichenElement) + beanspruchungGuenstig(faelle).getElement(zeichenElement) - BEWICHT_VECTOR_TEMP.getElement(zeichenElement), zeichenElement)
                    End If
                Next

            Else 'VGload >= 0
                ' In compression, pile weight adds to the load before the permanent factor is
                ' applied. For example, with VG=100, weight 50, γG=1.35, VQ=20 and γQ=1.5, the
                ' result is 150*1.35+30=232.5.
                beanspruchungenFaelle(faelle).addConstante(Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload(faelle))
                beanspruchungenFaelle(faelle).addVector(vectorPfahlgewicht)

                beanspruchungenFaelle(faelle).multiplicationConstante(Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2StaendEinwirkung)

                beanspruchungGuenstig(faelle).addConstante(Math.Abs(Input.PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VQload(faelle)))
                beanspruchungGuenstig(faelle).multiplicationConstante(Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung)

                beanspruchungenFaelle(faelle).addVector(beanspruchungGuenstig(faelle))
            End If
        Next

        ' beanspruchungGuenstig is only an intermediate and is discarded here.
        Return beanspruchungenFaelle
    End Function

    Public Sub GrenzzustandAxialeTragfaehigkeit()
        Dim ta As AxialTragfaehigkeitsBerechnung = Input.PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung

        ' New vectors are allocated so that scaling does not alter the characteristic vectors held
        ' in AxialTragfaehigkeitsBerechnung.
        DesignAxialeTragDruckPlugged = New Vector(ta.AxialeTragDruckPlugged.length)
        DesignAxialeTragDruckUnplugged = New Vector(ta.AxialeTragDruckUnplugged.length)
        DesignAxialeTragZugPlugged = New Vector(ta.AxialeTragZugPlugged.length)
        DesignAxialeTragZugUnplugged = New Vector(ta.AxialeTragZugUnplugged.length)

        DesignAxialeTragDruckPlugged.replaceVector(ta.AxialeTragDruckPlugged)
        ' The design resistance is the characteristic value divided by the factor, so 1000 with a
        ' factor of 1.4 gives about 714.3. VB's / operator returns Double, so a zero factor
        ' produces Infinity rather than raising an exception.
        DesignAxialeTragDruckPlugged.multiplicationConstante(1 / Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2Druckpfahlwiderstand)

        DesignAxialeTragDruckUnplugged.replaceVector(ta.AxialeTragDruckUnplugged)
        DesignAxialeTragDruckUnplugged.multiplicationConstante(1 / Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2Druckpfahlwiderstand)

        DesignAxialeTragZugPlugged.replaceVector(ta.AxialeTragZugPlugged)
        ' Tension capacities use the separate Zugpfahlwiderstand factor, while both plugged and
        ' unplugged variants share it.
        DesignAxialeTragZugPlugged.multiplicationConstante(1 / Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2Zugpfahlwiderstand)

        DesignAxialeTragZugUnplugged.replaceVector(ta.AxialeTragZugUnplugged)
        DesignAxialeTragZugUnplugged.multiplicationConstante(1 / Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialGEO2Zugpfahlwiderstand)

    End Sub


End Class
