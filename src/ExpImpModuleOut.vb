Imports System.Globalization
Imports System.Text

''' <summary>
''' Export and import of the input data as plain text. Only lines that start with "*" carry data;
''' every other line is a comment and is skipped when reading. A data line is "*", a key word and
''' the values, separated by tabs or spaces, for example "*	Kopfverschiebung	1". A key word that
''' appears once sets a single value; Pfahlsektion, PfahlMaterial, Bodenschicht, AxialStatischLast
''' and LateralStatischLast appear once per table row, in row order. Lines with an unknown key
''' word, such as the "* name" trailer that ProjektExportierenOpen appends, are skipped.
''' </summary>
Module ExpImpModuleOut

    ' Zahlen werden kulturunabhängig geschrieben und gelesen (Punkt als Dezimaltrennzeichen), so a
    ' file written under German settings reads the same under English ones. NaN marks an empty
    ' cell, and "Infinity" a fixed pile head (kopfeinspannung "inf").
    Private ReadOnly Kultur As CultureInfo = CultureInfo.InvariantCulture

    ' Spaltentrenner einer Zeile. Several in a row count as one.
    Private ReadOnly Trennzeichen() As Char = {ControlChars.Tab, " "c}

#Region "Zeile zerlegen"

    ''' <summary>
    ''' Splits a line into its columns, as strings. Column 0 is the leading "*", so the values of a
    ''' line "*	0	2.5	5" are the columns 1 to 3. Empty columns are dropped, which keeps a
    ''' trailing tab from adding one.
    ''' </summary>
    Public Function getValuesFromLine(ByVal line As String) As ArrayList
        Return New ArrayList(line.Split(Trennzeichen, StringSplitOptions.RemoveEmptyEntries))
    End Function

#End Region

#Region "Exportieren"

    ''' <summary>
    ''' Writes the input held in the objects as text. The values derived from others (section
    ''' top depth, weight, areas and inertia, the shear modulus, the layer top depth and thickness,
    ''' and the lateral coefficients C1, C2, C3 and K0) are not written; lese_aus_file computes
    ''' them again. The text is ASCII only, so the code page used to save it does not matter.
    ''' </summary>
    Public Function ExportierenEingabedaten(ByVal Berechnungsverfahren As Berechnungsverfahren, _
                                           ByVal Pfahlsektion As Pfahlsektion, _
                                           ByVal PfahlMaterial As PfahlMaterial, _
                                           ByVal Bodenschicht As Bodenschicht, _
                                           ByVal AxialeTragfaehigkeit As AxialeTragfaehigkeit, _
                                           ByVal Verformung As Verformung, _
                                           ByVal FaelleBelastung As FaelleBelastung, _
                                           ByVal AxialStatischLast As AxialStatischLast, _
                                           ByVal LateralStatischLast As LateralStatischLast) As String

        Dim Ausgabe As New StringBuilder

        Ausgabe.Append("SytaTia - Eingabedaten" & vbNewLine)
        Ausgabe.Append("Nur Zeilen mit * werden gelesen: *, Schluesselwort, Werte (Tab oder Leerzeichen als Trenner)." & vbNewLine)
        Ausgabe.Append("Zahlen mit Punkt als Dezimaltrennzeichen, NaN fuer eine leere Zelle." & vbNewLine)

        ' Berechnungsverfahren
        Ausgabe.Append(vbNewLine & "Berechnungsverfahren" & vbNewLine)
        With Berechnungsverfahren
            ZeileSchreiben(Ausgabe, "axialeTragfaehigkeit", .axialeTragfaehigkeit)
            ZeileSchreiben(Ausgabe, "axialeVerformung", .axialeVerformung)
            ZeileSchreiben(Ausgabe, "axialeLast", .axialeLast)
            ZeileSchreiben(Ausgabe, "TZKurven", .TZKurven)
            ZeileSchreiben(Ausgabe, "QZKurven", .QZKurven)
            ZeileSchreiben(Ausgabe, "spitzendruckAbminderung", .spitzendruckAbminderung)
            ZeileSchreiben(Ausgabe, "Tragfaehigkeitsabminderung", .Tragfaehigkeitsabminderung)
            ZeileSchreiben(Ausgabe, "axialNachweisGEO2", .axialNachweisGEO2)
            ZeileSchreiben(Ausgabe, "lateraleVerformungVerdrehung", .lateraleVerformungVerdrehung)
            ZeileSchreiben(Ausgabe, "lateraleLastMoment", .lateraleLastMoment)
            ZeileSchreiben(Ausgabe, "PYKurven", .PYKurven)
            ZeileSchreiben(Ausgabe, "Pfahlkopfverdrehung", .Pfahlkopfverdrehung)
            ZeileSchreiben(Ausgabe, "lateralNachweisGEO2", .lateralNachweisGEO2)
            ZeileSchreiben(Ausgabe, "lateralGrenzlast", .lateralGrenzlast)
            ZeileSchreiben(Ausgabe, "lateralSteifigkeitsmatrixSingle", .lateralSteifigkeitsmatrixSingle)
            ZeileSchreiben(Ausgabe, "lateralSteifigkeitsmatrixFeld", .lateralSteifigkeitsmatrixFeld)
            ZeileSchreiben(Ausgabe, "PYKurvenOption", .PYKurvenOption)
            ZeileSchreiben(Ausgabe, "Kolkeffekt", .Kolkeffekt)
            ZeileSchreiben(Ausgabe, "anzahlIteration", .anzahlIteration)
            ZeileSchreiben(Ausgabe, "anzahlInkremente", .anzahlInkremente)
            ZeileSchreiben(Ausgabe, "tolerance", .tolerance)
            ZeileSchreiben(Ausgabe, "MaxKopfverschiebung", .MaxKopfverschiebung)
            ZeileSchreiben(Ausgabe, "Kopfverschiebung", .Kopfverschiebung)
        End With

        ' Pfahlsektion: eine Zeile je Abschnitt
        Ausgabe.Append(vbNewLine & "Pfahlsektion: Materialnummer, Tiefe U.K. [m], Durchmesser D [m], Wanddicke t [m]" & vbNewLine)
        With Pfahlsektion
            For i As Integer = 0 To .anzahlPfahlabschnitte
                ZeileSchreiben(Ausgabe, "Pfahlsektion", .pfahlMN(i), .pfahlUT(i), .pfahlD(i), .pfahlt(i))
            Next
        End With

        ' PfahlMaterial: eine Zeile je Material, Materialnummer = Zeile (ab 1)
        Ausgabe.Append(vbNewLine & "PfahlMaterial: E [kN/m2], Wichte [kN/m3], Poissonzahl [-]" & vbNewLine)
        With PfahlMaterial
            For i As Integer = 0 To .anzahlPfahlMaterial
                ZeileSchreiben(Ausgabe, "PfahlMaterial", .pfahlE(i), .pfahlW(i), .pfahlV(i))
            Next
        End With

        ' Bodenschicht: Kolk und eine Zeile je Schicht mit den axialen und lateralen Kennwerten
        Ausgabe.Append(vbNewLine & "Bodenschicht: Kolk" & vbNewLine)
        With Bodenschicht
            ZeileSchreiben(Ausgabe, "bodenGlobalKolk", .bodenGlobalKolk)
            ZeileSchreiben(Ausgabe, "bodenLokalKolk", .bodenLokalKolk)
            ZeileSchreiben(Ausgabe, "bodenGrenztiefe", .bodenGrenztiefe)
            ZeileSchreiben(Ausgabe, "bodenKolkniveau", .bodenKolkniveau)
        End With

        Ausgabe.Append(vbNewLine & "Bodenschicht: bodenUT bodenGamma bodenPhi bodenCukOben bodenCukUnten" & vbNewLine)
        Ausgabe.Append("  axial: bodenAxialeMethode bodenqcOben bodenqcUnten bodenDelta bodenBeta bodenfriction_lim bodenNq bodenQb_lim bodenOCR bodenSen bodenTenCom bodenInOut" & vbNewLine)
        Ausgabe.Append("  lateral: bodenLateralMethode bodenApiK bodenEsref bodenLambEsref bodenG0ref bodenLambG0ref bodenPoisson bodenPref bodenEpsilon50 bodenJ" & vbNewLine)
        ' The count of bodenUT sets the number of rows, which relies on the axial and lateral lists
        ' being as long, as every row operation keeps them.
        For i As Integer = 0 To Bodenschicht.bodenUT.Count - 1
            ZeileSchreiben(Ausgabe, "Bodenschicht", _
                           Bodenschicht.bodenUT(i), Bodenschicht.bodenGamma(i), Bodenschicht.bodenPhi(i), Bodenschicht.bodenCukOben(i), Bodenschicht.bodenCukUnten(i), _
                           AxialeTragfaehigkeit.bodenAxialeMethode(i), AxialeTragfaehigkeit.bodenqcOben(i), AxialeTragfaehigkeit.bodenqcUnten(i), AxialeTragfaehigkeit.bodenDelta(i), _
                           AxialeTragfaehigkeit.bodenBeta(i), AxialeTragfaehigkeit.bodenfriction_lim(i), AxialeTragfaehigkeit.bodenNq(i), AxialeTragfaehigkeit.bodenQb_lim(i), _
                           AxialeTragfaehigkeit.bodenOCR(i), AxialeTragfaehigkeit.bodenSen(i), AxialeTragfaehigkeit.bodenTenCom(i), AxialeTragfaehigkeit.bodenInOut(i), _
                           Verformung.bodenLateralMethode(i), Verformung.bodenApiK(i), Verformung.bodenEsref(i), Verformung.bodenLambEsref(i), _
                           Verformung.bodenG0ref(i), Verformung.bodenLambG0ref(i), Verformung.bodenPoisson(i), Verformung.bodenPref(i), _
                           Verformung.bodenEpsilon50(i), Verformung.bodenJ(i))
        Next

        ' Axiale Tragfähigkeit: Einstellungen
        Ausgabe.Append(vbNewLine & "AxialeTragfaehigkeit" & vbNewLine)
        With AxialeTragfaehigkeit
            ZeileSchreiben(Ausgabe, "DiamCPT", .DiamCPT)
            ZeileSchreiben(Ausgabe, "ICPBedingung", .ICPBedingung)
            ZeileSchreiben(Ausgabe, "Rauigkeit", .Rauigkeit)
            ZeileSchreiben(Ausgabe, "TenComGrenzMantel", .TenComGrenzMantel)
            ZeileSchreiben(Ausgabe, "InOutGrenzMantel", .InOutGrenzMantel)
            ZeileSchreiben(Ausgabe, "axialesTragverhalten", .axialesTragverhalten)
            ZeileSchreiben(Ausgabe, "tRest", .tRest)
            ZeileSchreiben(Ausgabe, "innereMantelreibung", .innereMantelreibung)
            ZeileSchreiben(Ausgabe, "Pfahlgewicht", .Pfahlgewicht)
            ZeileSchreiben(Ausgabe, "Bodengewicht", .Bodengewicht)
            ZeileSchreiben(Ausgabe, "bodenCBSpitabmO", .bodenCBSpitabmO)
            ZeileSchreiben(Ausgabe, "bodenTBSpitabmO", .bodenTBSpitabmO)
            ZeileSchreiben(Ausgabe, "bodenCBSpitabmU", .bodenCBSpitabmU)
            ZeileSchreiben(Ausgabe, "bodenTBSpitabmU", .bodenTBSpitabmU)
            ZeileSchreiben(Ausgabe, "axialGEO2Druckpfahlwiderstand", .axialGEO2Druckpfahlwiderstand)
            ZeileSchreiben(Ausgabe, "axialGEO2Zugpfahlwiderstand", .axialGEO2Zugpfahlwiderstand)
            ZeileSchreiben(Ausgabe, "axialGEO2StaendEinwirkung", .axialGEO2StaendEinwirkung)
            ZeileSchreiben(Ausgabe, "axialGEO2GuenstaendEinwirkung", .axialGEO2GuenstaendEinwirkung)
            ZeileSchreiben(Ausgabe, "axialGEO2unguenVeraendEinwirkung", .axialGEO2unguenVeraendEinwirkung)
            ZeileSchreiben(Ausgabe, "BodengewichtEinwirkung", .BodengewichtEinwirkung)
        End With

        ' Laterale Verformung: Einstellungen. ΔHNum and ΔMNum are written as DeltaHNum and
        ' DeltaMNum to keep the text ASCII.
        Ausgabe.Append(vbNewLine & "Verformung" & vbNewLine)
        With Verformung
            ZeileSchreiben(Ausgabe, "Balkenmodelle", .Balkenmodelle)
            ZeileSchreiben(Ausgabe, "belastungsart", .belastungsart)
            ZeileSchreiben(Ausgabe, "GeschichteteBoden", .GeschichteteBoden)
            ZeileSchreiben(Ausgabe, "lateralGEO2Erdwiderstand", .lateralGEO2Erdwiderstand)
            ZeileSchreiben(Ausgabe, "lateralGEO2StaendEinwirkung", .lateralGEO2StaendEinwirkung)
            ZeileSchreiben(Ausgabe, "lateralGEO2unguenVeraendEinwirkung", .lateralGEO2unguenVeraendEinwirkung)
            ZeileSchreiben(Ausgabe, "Anfangskraft", .Anfangskraft)
            ZeileSchreiben(Ausgabe, "Inkrement", .Inkrement)
            ZeileSchreiben(Ausgabe, "Hebelarm", .Hebelarm)
            ZeileSchreiben(Ausgabe, "HStart", .HStart)
            ZeileSchreiben(Ausgabe, "HEnde", .HEnde)
            ZeileSchreiben(Ausgabe, "DeltaHNum", .ΔHNum)
            ZeileSchreiben(Ausgabe, "MStart", .MStart)
            ZeileSchreiben(Ausgabe, "MEnde", .MEnde)
            ZeileSchreiben(Ausgabe, "DeltaMNum", .ΔMNum)
        End With

        ' Statische Lasten: eine Zeile je Lastfall
        Ausgabe.Append(vbNewLine & "AxialStatischLast: V [kN]" & vbNewLine)
        For i As Integer = 0 To AxialStatischLast.Vload.Count - 1
            ZeileSchreiben(Ausgabe, "AxialStatischLast", AxialStatischLast.Vload(i))
        Next

        Ausgabe.Append(vbNewLine & "LateralStatischLast: H [kN], M [kNm]" & vbNewLine)
        For i As Integer = 0 To LateralStatischLast.Hload.Count - 1
            ZeileSchreiben(Ausgabe, "LateralStatischLast", LateralStatischLast.Hload(i), LateralStatischLast.Mload(i))
        Next
        ZeileSchreiben(Ausgabe, "kopfeinspannung", LateralStatischLast.kopfeinspannung)

        Ausgabe.Append(vbNewLine)

        Return Ausgabe.ToString
    End Function

    ''' <summary>
    ''' Appends one data line: "*", the key word and the values, each after a tab. Boolean, Integer
    ''' and String values use their invariant text.
    ''' </summary>
    Private Sub ZeileSchreiben(ByVal Ausgabe As StringBuilder, ByVal Schluessel As String, ByVal ParamArray Werte() As Object)
        Ausgabe.Append("*").Append(vbTab).Append(Schluessel)
        For Each Wert As Object In Werte
            Ausgabe.Append(vbTab)
            If TypeOf Wert Is Double Then
                Ausgabe.Append(ZahlText(DirectCast(Wert, Double)))
            Else
                Ausgabe.Append(Convert.ToString(Wert, Kultur))
            End If
        Next
        Ausgabe.Append(vbNewLine)
    End Sub

    ''' <summary>
    ''' Writes a number so that reading it back gives the same Double. The short round-trip format
    ''' "R" misses that for a few values (for example 8.8117363484631008E-06 gives
    ''' 8.8117363484631E-06); those are written with all 17 digits instead.
    ''' </summary>
    Private Function ZahlText(ByVal Wert As Double) As String
        Dim Text As String = Wert.ToString("R", Kultur)
        If Not LeseDouble(Text).Equals(Wert) Then
            Text = Wert.ToString("G17", Kultur)
        End If
        Return Text
    End Function

#End Region

#Region "Importieren"

    ''' <summary>
    ''' Reads a file written by ExportierenEingabedaten into the objects passed in. The tables
    ''' (sections, materials, layers and loads) are emptied first and hold exactly the rows of the
    ''' file afterwards; a single value that the file does not name keeps its current value.
    ''' Any error, such as a missing file or a value that is no number, is not caught here and
    ''' reaches the caller.
    ''' </summary>
    ''' <remarks>
    ''' The Ergaenzung methods that recompute the derived columns read the material table and the
    ''' friction angles through PROJEKTNEW, so the objects passed in must be the ones PROJEKTNEW
    ''' holds, as they are for every caller. EingabeForm is not used: the form is refreshed by the
    ''' caller afterwards.
    ''' </remarks>
    Public Sub lese_aus_file(ByVal EingabeForm As ProjektMaske, _
                             ByVal file As String, _
                             ByVal Berechnungsverfahren As Berechnungsverfahren, _
                             ByVal Pfahlsektion As Pfahlsektion, _
                             ByVal PfahlMaterial As PfahlMaterial, _
                             ByVal Bodenschicht As Bodenschicht, _
                             ByVal AxialeTragfaehigkeit As AxialeTragfaehigkeit, _
                             ByVal Verformung As Verformung, _
                             ByVal FaelleBelastung As FaelleBelastung, _
                             ByVal AxialStatischLast As AxialStatischLast, _
                             ByVal LateralStatischLast As LateralStatischLast)

        ' lesen die Zeilen von File. The encoding matches the one ProjektExportierenOpen writes
        ' with.
        Dim zeilenListe() As String = IO.File.ReadAllLines(file, Encoding.Default)
        Dim Werte As ArrayList

        ' loeschen die Tabellen. The lists are emptied directly, because the loeschen methods of
        ' the classes also clear the grids of the form.
        With Pfahlsektion
            .pfahlMN.Clear()
            .pfahlOT.Clear()
            .pfahlUT.Clear()
            .pfahlD.Clear()
            .pfahlt.Clear()
            .pfahlSG.Clear()
            .pfahlRF.Clear()
            .pfahlKF.Clear()
            .pfahlI.Clear()
        End With
        With PfahlMaterial
            .pfahlE.Clear()
            .pfahlV.Clear()
            .pfahlW.Clear()
            .pfahlG.Clear()
        End With
        Bodenschicht.loeschenBoden()
        With AxialeTragfaehigkeit
            .bodenAxialeMethode.Clear()
            .bodenqcOben.Clear()
            .bodenqcUnten.Clear()
            .bodenDelta.Clear()
            .bodenBeta.Clear()
            .bodenfriction_lim.Clear()
            .bodenNq.Clear()
            .bodenQb_lim.Clear()
            .bodenOCR.Clear()
            .bodenSen.Clear()
            .bodenTenCom.Clear()
            .bodenInOut.Clear()
        End With
        With Verformung
            .bodenLateralMethode.Clear()
            .bodenApiK.Clear()
            .bodenEsref.Clear()
            .bodenLambEsref.Clear()
            .bodenG0ref.Clear()
            .bodenLambG0ref.Clear()
            .bodenPoisson.Clear()
            .bodenPref.Clear()
            .bodenEpsilon50.Clear()
            .bodenJ.Clear()
            .bodenC1.Clear()
            .bodenC2.Clear()
            .bodenC3.Clear()
            .bodenK0.Clear()
        End With
        AxialStatischLast.Vload.Clear()
        LateralStatischLast.Hload.Clear()
        LateralStatischLast.Mload.Clear()

        ' Only lines starting with "*" are read. Column 1 is the key word, the values follow.
        For Each zeilenString As String In zeilenListe
            If String.IsNullOrEmpty(zeilenString) OrElse zeilenString.Substring(0, 1) <> "*" Then
                Continue For
            End If
            Werte = getValuesFromLine(zeilenString)

            Select Case CStr(Werte(1))

                ' Berechnungsverfahren
                Case "axialeTragfaehigkeit" : Berechnungsverfahren.axialeTragfaehigkeit = LeseBoolean(Werte(2))
                Case "axialeVerformung" : Berechnungsverfahren.axialeVerformung = LeseBoolean(Werte(2))
                Case "axialeLast" : Berechnungsverfahren.axialeLast = LeseBoolean(Werte(2))
                Case "TZKurven" : Berechnungsverfahren.TZKurven = LeseBoolean(Werte(2))
                Case "QZKurven" : Berechnungsverfahren.QZKurven = LeseBoolean(Werte(2))
                Case "spitzendruckAbminderung" : Berechnungsverfahren.spitzendruckAbminderung = LeseBoolean(Werte(2))
                Case "Tragfaehigkeitsabminderung" : Berechnungsverfahren.Tragfaehigkeitsabminderung = LeseBoolean(Werte(2))
                Case "axialNachweisGEO2" : Berechnungsverfahren.axialNachweisGEO2 = LeseBoolean(Werte(2))
                Case "lateraleVerformungVerdrehung" : Berechnungsverfahren.lateraleVerformungVerdrehung = LeseBoolean(Werte(2))
                Case "lateraleLastMoment" : Berechnungsverfahren.lateraleLastMoment = LeseBoolean(Werte(2))
                Case "PYKurven" : Berechnungsverfahren.PYKurven = LeseBoolean(Werte(2))
                Case "Pfahlkopfverdrehung" : Berechnungsverfahren.Pfahlkopfverdrehung = LeseBoolean(Werte(2))
                Case "lateralNachweisGEO2" : Berechnungsverfahren.lateralNachweisGEO2 = LeseBoolean(Werte(2))
                Case "lateralGrenzlast" : Berechnungsverfahren.lateralGrenzlast = LeseBoolean(Werte(2))
                Case "lateralSteifigkeitsmatrixSingle" : Berechnungsverfahren.lateralSteifigkeitsmatrixSingle = LeseBoolean(Werte(2))
                Case "lateralSteifigkeitsmatrixFeld" : Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = LeseBoolean(Werte(2))
                Case "PYKurvenOption" : Berechnungsverfahren.PYKurvenOption = LeseInteger(Werte(2))
                Case "Kolkeffekt" : Berechnungsverfahren.Kolkeffekt = LeseBoolean(Werte(2))
                Case "anzahlIteration" : Berechnungsverfahren.anzahlIteration = LeseInteger(Werte(2))
                Case "anzahlInkremente" : Berechnungsverfahren.anzahlInkremente = LeseInteger(Werte(2))
                Case "tolerance" : Berechnungsverfahren.tolerance = LeseDouble(Werte(2))
                Case "MaxKopfverschiebung" : Berechnungsverfahren.MaxKopfverschiebung = LeseBoolean(Werte(2))
                Case "Kopfverschiebung" : Berechnungsverfahren.Kopfverschiebung = LeseDouble(Werte(2))

                ' Pfahlsektion: the derived columns start as NaN, like in addPfahlSektionZeile
                Case "Pfahlsektion"
                    With Pfahlsektion
                        .pfahlMN.Add(LeseDouble(Werte(2)))
                        .pfahlUT.Add(LeseDouble(Werte(3)))
                        .pfahlD.Add(LeseDouble(Werte(4)))
                        .pfahlt.Add(LeseDouble(Werte(5)))
                        .pfahlOT.Add(Double.NaN)
                        .pfahlSG.Add(Double.NaN)
                        .pfahlRF.Add(Double.NaN)
                        .pfahlKF.Add(Double.NaN)
                        .pfahlI.Add(Double.NaN)
                    End With

                ' PfahlMaterial
                Case "PfahlMaterial"
                    With PfahlMaterial
                        .pfahlE.Add(LeseDouble(Werte(2)))
                        .pfahlW.Add(LeseDouble(Werte(3)))
                        .pfahlV.Add(LeseDouble(Werte(4)))
                        .pfahlG.Add(Double.NaN)
                    End With

                ' Bodenschicht: Kolk
                Case "bodenGlobalKolk" : Bodenschicht.bodenGlobalKolk = LeseDouble(Werte(2))
                Case "bodenLokalKolk" : Bodenschicht.bodenLokalKolk = LeseDouble(Werte(2))
                Case "bodenGrenztiefe" : Bodenschicht.bodenGrenztiefe = LeseDouble(Werte(2))
                Case "bodenKolkniveau" : Bodenschicht.bodenKolkniveau = LeseBoolean(Werte(2))

                ' Bodenschicht: one line fills one row of every layer list, so all of them keep
                ' the same length.
                Case "Bodenschicht"
                    With Bodenschicht
                        .bodenUT.Add(LeseDouble(Werte(2)))
                        .bodenGamma.Add(LeseDouble(Werte(3)))
                        .bodenPhi.Add(LeseDouble(Werte(4)))
                        .bodenCukOben.Add(LeseDouble(Werte(5)))
                        .bodenCukUnten.Add(LeseDouble(Werte(6)))
                        .bodenOT.Add(Double.NaN)
                        .bodenS.Add(Double.NaN)
                    End With
                    With AxialeTragfaehigkeit
                        .bodenAxialeMethode.Add(LeseDouble(Werte(7)))
                        .bodenqcOben.Add(LeseDouble(Werte(8)))
                        .bodenqcUnten.Add(LeseDouble(Werte(9)))
                        .bodenDelta.Add(LeseDouble(Werte(10)))
                        .bodenBeta.Add(LeseDouble(Werte(11)))
                        .bodenfriction_lim.Add(LeseDouble(Werte(12)))
                        .bodenNq.Add(LeseDouble(Werte(13)))
                        .bodenQb_lim.Add(LeseDouble(Werte(14)))
                        .bodenOCR.Add(LeseDouble(Werte(15)))
                        .bodenSen.Add(LeseDouble(Werte(16)))
                        .bodenTenCom.Add(LeseDouble(Werte(17)))
                        .bodenInOut.Add(LeseDouble(Werte(18)))
                    End With
                    With Verformung
                        .bodenLateralMethode.Add(LeseDouble(Werte(19)))
                        .bodenApiK.Add(LeseDouble(Werte(20)))
                        .bodenEsref.Add(LeseDouble(Werte(21)))
                        .bodenLambEsref.Add(LeseDouble(Werte(22)))
                        .bodenG0ref.Add(LeseDouble(Werte(23)))
                        .bodenLambG0ref.Add(LeseDouble(Werte(24)))
                        .bodenPoisson.Add(LeseDouble(Werte(25)))
                        .bodenPref.Add(LeseDouble(Werte(26)))
                        .bodenEpsilon50.Add(LeseDouble(Werte(27)))
                        .bodenJ.Add(LeseDouble(Werte(28)))
                        .bodenC1.Add(Double.NaN)
                        .bodenC2.Add(Double.NaN)
                        .bodenC3.Add(Double.NaN)
                        .bodenK0.Add(Double.NaN)
                    End With

                ' Axiale Tragfähigkeit
                Case "DiamCPT" : AxialeTragfaehigkeit.DiamCPT = LeseDouble(Werte(2))
                Case "ICPBedingung" : AxialeTragfaehigkeit.ICPBedingung = LeseInteger(Werte(2))
                Case "Rauigkeit" : AxialeTragfaehigkeit.Rauigkeit = LeseDouble(Werte(2))
                Case "TenComGrenzMantel" : AxialeTragfaehigkeit.TenComGrenzMantel = LeseBoolean(Werte(2))
                Case "InOutGrenzMantel" : AxialeTragfaehigkeit.InOutGrenzMantel = LeseBoolean(Werte(2))
                Case "axialesTragverhalten" : AxialeTragfaehigkeit.axialesTragverhalten = CStr(Werte(2))
                Case "tRest" : AxialeTragfaehigkeit.tRest = LeseDouble(Werte(2))
                Case "innereMantelreibung" : AxialeTragfaehigkeit.innereMantelreibung = LeseBoolean(Werte(2))
                Case "Pfahlgewicht" : AxialeTragfaehigkeit.Pfahlgewicht = LeseBoolean(Werte(2))
                Case "Bodengewicht" : AxialeTragfaehigkeit.Bodengewicht = LeseBoolean(Werte(2))
                Case "bodenCBSpitabmO" : AxialeTragfaehigkeit.bodenCBSpitabmO = LeseBoolean(Werte(2))
                Case "bodenTBSpitabmO" : AxialeTragfaehigkeit.bodenTBSpitabmO = LeseDouble(Werte(2))
                Case "bodenCBSpitabmU" : AxialeTragfaehigkeit.bodenCBSpitabmU = LeseBoolean(Werte(2))
                Case "bodenTBSpitabmU" : AxialeTragfaehigkeit.bodenTBSpitabmU = LeseDouble(Werte(2))
                Case "axialGEO2Druckpfahlwiderstand" : AxialeTragfaehigkeit.axialGEO2Druckpfahlwiderstand = LeseDouble(Werte(2))
                Case "axialGEO2Zugpfahlwiderstand" : AxialeTragfaehigkeit.axialGEO2Zugpfahlwiderstand = LeseDouble(Werte(2))
                Case "axialGEO2StaendEinwirkung" : AxialeTragfaehigkeit.axialGEO2StaendEinwirkung = LeseDouble(Werte(2))
                Case "axialGEO2GuenstaendEinwirkung" : AxialeTragfaehigkeit.axialGEO2GuenstaendEinwirkung = LeseDouble(Werte(2))
                Case "axialGEO2unguenVeraendEinwirkung" : AxialeTragfaehigkeit.axialGEO2unguenVeraendEinwirkung = LeseDouble(Werte(2))
                Case "BodengewichtEinwirkung" : AxialeTragfaehigkeit.BodengewichtEinwirkung = LeseBoolean(Werte(2))

                ' Laterale Verformung
                Case "Balkenmodelle" : Verformung.Balkenmodelle = LeseInteger(Werte(2))
                Case "belastungsart" : Verformung.belastungsart = CStr(Werte(2))
                Case "GeschichteteBoden" : Verformung.GeschichteteBoden = LeseInteger(Werte(2))
                Case "lateralGEO2Erdwiderstand" : Verformung.lateralGEO2Erdwiderstand = LeseDouble(Werte(2))
                Case "lateralGEO2StaendEinwirkung" : Verformung.lateralGEO2StaendEinwirkung = LeseDouble(Werte(2))
                Case "lateralGEO2unguenVeraendEinwirkung" : Verformung.lateralGEO2unguenVeraendEinwirkung = LeseDouble(Werte(2))
                Case "Anfangskraft" : Verformung.Anfangskraft = LeseDouble(Werte(2))
                Case "Inkrement" : Verformung.Inkrement = LeseDouble(Werte(2))
                Case "Hebelarm" : Verformung.Hebelarm = LeseDouble(Werte(2))
                Case "HStart" : Verformung.HStart = LeseDouble(Werte(2))
                Case "HEnde" : Verformung.HEnde = LeseDouble(Werte(2))
                Case "DeltaHNum" : Verformung.ΔHNum = LeseDouble(Werte(2))
                Case "MStart" : Verformung.MStart = LeseDouble(Werte(2))
                Case "MEnde" : Verformung.MEnde = LeseDouble(Werte(2))
                Case "DeltaMNum" : Verformung.ΔMNum = LeseDouble(Werte(2))

                ' Statische Lasten
                Case "AxialStatischLast"
                    AxialStatischLast.Vload.Add(LeseDouble(Werte(2)))
                Case "LateralStatischLast"
                    LateralStatischLast.Hload.Add(LeseDouble(Werte(2)))
                    LateralStatischLast.Mload.Add(LeseDouble(Werte(3)))
                Case "kopfeinspannung" : LateralStatischLast.kopfeinspannung = LeseDouble(Werte(2))

            End Select
        Next

        ' anzahl is the last index, not a count, so an empty table gives -1.
        Pfahlsektion.anzahlPfahlabschnitte = Pfahlsektion.pfahlMN.Count - 1
        PfahlMaterial.anzahlPfahlMaterial = PfahlMaterial.pfahlE.Count - 1

        ' Ergänzung der abgeleiteten Werte. The materials come before the sections, because the
        ' section weight reads the material weight.
        PfahlMaterial.ErgaenzungPfahlMaterialCell()
        Pfahlsektion.ErgaenzungPfahlSektionCell()
        Bodenschicht.ErgaenzungBodenCell()

        ' ErgaenzungBodenLateralCell also overwrites the initial stiffness bodenApiK of the codes 1
        ' to 9 with its default from φ', while the codes 0, 2, 3, 4, 7 and 11 take it as an input.
        ' The values read from the file are therefore put back afterwards, so only C1, C2, C3 and
        ' K0 are recomputed.
        Dim bodenApiK As New List(Of Double)(Verformung.bodenApiK)
        Verformung.ErgaenzungBodenLateralCell()
        Verformung.bodenApiK.Clear()
        Verformung.bodenApiK.AddRange(bodenApiK)

    End Sub

    ' Kulturunabhängiges Lesen eines Wertes
    Private Function LeseDouble(ByVal Wert As Object) As Double
        Return Double.Parse(CStr(Wert), NumberStyles.Float, Kultur)
    End Function

    Private Function LeseInteger(ByVal Wert As Object) As Integer
        Return Integer.Parse(CStr(Wert), NumberStyles.Integer, Kultur)
    End Function

    Private Function LeseBoolean(ByVal Wert As Object) As Boolean
        Return Boolean.Parse(CStr(Wert))
    End Function

#End Region

End Module
