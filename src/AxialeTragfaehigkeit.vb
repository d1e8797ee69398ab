' Holds per-layer soil parameters and global settings for axial pile capacity, and checks the
' matching text boxes of the input form. Each soil property is a List(Of Double) indexed by layer
' row, and the parameterless constructor seeds exactly one row in each list.
' ueberpruefenBodenAxial1 walks the rows through ueberpruefenBodenAxialZeile.
' ueberpruefenBodenAxial2 and ueberpruefenBodenAxial3 check fixed text boxes for the general axial
' settings and the partial safety factors. Each text-box check keeps and rewrites the text when
' Input.ueberpruefenFormat1 accepts it, and otherwise reports a message in the chosen language and
' clears the box.
<Serializable>
Partial Class AxialeTragfaehigkeit
    ''' <summary>
    ''' Parallel per-layer lists. The same row index refers to the same soil layer in every list.
    ''' Because the declaration uses As New, each name listed before As New List(Of Double) gets its
    ''' own empty list rather than sharing one instance.
    ''' </summary>
    Public bodenAxialeMethode, bodenqcOben, bodenqcUnten, bodenDelta, bodenBeta, bodenfriction_lim, bodenNq, bodenQb_lim, bodenOCR, bodenSen As New List(Of Double), bodenTenCom, bodenInOut As New List(Of Double)
    Public DiamCPT As Double = 0.036
    Public ICPBedingung As Integer = 0
    Public Rauigkeit As Double = 0.02
    Public TenComGrenzMantel As Boolean = True
    Public InOutGrenzMantel As Boolean = True
    ''' <summary>
    ''' Stored as free text, so any comparison made elsewhere depends on the exact spelling of
    ''' "Plugged".
    ''' </summary>
    Public axialesTragverhalten As String = "Plugged"
    Public tRest As Double = 0.7
    Public innereMantelreibung As Boolean = False
    Public Pfahlgewicht As Boolean = False
    Public Bodengewicht As Boolean = False
    Public bodenCBSpitabmO As Boolean = False
    Public bodenTBSpitabmO As Double = 0
    Public bodenCBSpitabmU As Boolean = False
    Public bodenTBSpitabmU As Double = 0
    ''' <summary>
    ''' Default GEO2 partial factors: two resistance factors for compression and tension piles, then
    ''' three action factors. The constructor with parameters overwrites all five.
    ''' </summary>
    Public axialGEO2Druckpfahlwiderstand As Double = 1.4
    Public axialGEO2Zugpfahlwiderstand As Double = 1.5
    Public axialGEO2StaendEinwirkung As Double = 1.35
    Public axialGEO2GuenstaendEinwirkung As Double = 1
    Public axialGEO2unguenVeraendEinwirkung As Double = 1.5
    Public BodengewichtEinwirkung As Boolean = False

    ''' <summary>
    ''' Gives a new object one layer row so that the row loop in ueberpruefenBodenAxial1 runs once.
    ''' The numeric soil values start as NaN, which marks them as not yet entered.
    ''' </summary>
    Public Sub New()
        bodenAxialeMethode.Add(Double.NaN)
        bodenBeta.Add(Double.NaN)
        bodenfriction_lim.Add(Double.NaN)
        bodenNq.Add(Double.NaN)
        bodenQb_lim.Add(Double.NaN)
        bodenqcOben.Add(Double.NaN)
        bodenqcUnten.Add(Double.NaN)
        bodenDelta.Add(Double.NaN)
        bodenOCR.Add(Double.NaN)
        bodenSen.Add(Double.NaN)
        ' The two flag lists start at 1, not NaN, so the first row has a defined value for them
        ' before any input.
        bodenTenCom.Add(1)
        bodenInOut.Add(1)
    End Sub

    ''' <summary>
    ''' Fills every field from the caller's values. KErddruckbeiwertNew is accepted by this
    ''' signature, but none of the shown fields takes its value.
    ''' </summary>
    Public Sub New(bodenAxialeMethodeNew As List(Of Double), bodenqcObenNew As List(Of Double), bodenqcUntenNew As List(Of Double), bodenDeltaNew As List(Of Double), bodenBetaNew As List(Of Double), bodenfriction_limNew As List(Of Double), bodenNqNew As List(Of Double), bodenQb_limNew As List(Of Double), bodenOCRNew As List(Of Double), bodenSenNew As List(Of Double), bodenTenComNew As List(Of Double), bodenInOutNew As List(Of Double), KErddruckbeiwertNew As Double, DiamCPTNew As Double, ICPBedingungNew As Integer, RauigkeitNew As Double, TenComGrenzMantelNew As Boolean, InoutGrenzMantelNew As Boolean, axialesTragverhaltenNew As String, tRestNew As Double, innereMantelreibungNew As Boolean, PfahlgewichtNew As Boolean, BodengewichtNew As Boolean, bodenCBSpitabmONew As Boolean, bodenTBSpitabmONew As Double, bodenCBSpitabmUNew As Boolean, bodenTBSpitabmUNew As Double, axialGEO2DruckpfahlwiderstandNew As Double, axialGEO2ZugpfahlwiderstandNew As Double, axialGEO2staendEinwirkungNew As Double, axialGEO2guenstaendEinwirkungNew As Double, axialGEO2unguenVeraendEinwirkungNew As Double, BodengewichtEinwirkungNew As Boolean)
        ' The list parameters are assigned by reference, not copied. Later changes made through
        ' the caller's lists therefore show up in this object, and the other way round.
        bodenAxialeMethode = bodenAxialeMethodeNew
        bodenqcOben = bodenqcObenNew
        bodenqcUnten = bodenqcUntenNew
        bodenDelta = bodenDeltaNew
        bodenBeta = bodenBetaNew
        bodenfriction_lim = bodenfriction_limNew
        bodenNq = bodenNqNew
        bodenQb_lim = bodenQb_limNew
        bodenOCR = bodenOCRNew
        bodenSen = bodenSenNew
        bodenTenCom = bodenTenComNew
        bodenInOut = bodenInOutNew
        DiamCPT = DiamCPTNew
        ICPBedingung = ICPBedingungNew
        Rauigkeit = RauigkeitNew
        TenComGrenzMantel = TenComGrenzMantelNew
        InOutGrenzMantel = InoutGrenzMantelNew
        tRest = tRestNew
        axialesTragverhalten = axialesTragverhaltenNew
        innereMantelreibung = innereMantelreibungNew
        Pfahlgewicht = PfahlgewichtNew
        Bodengewicht = BodengewichtNew
        bodenCBSpitabmO = bodenCBSpitabmONew
        bodenTBSpitabmO = bodenTBSpitabmONew
        bodenCBSpitabmU = bodenCBSpitabmUNew
        bodenTBSpitabmU = bodenTBSpitabmUNew
        axialGEO2Druckpfahlwiderstand = axialGEO2DruckpfahlwiderstandNew
        axialGEO2Zugpfahlwiderstand = axialGEO2ZugpfahlwiderstandNew
        axialGEO2StaendEinwirkung = axialGEO2staendEinwirkungNew
        axialGEO2GuenstaendEinwirkung = axialGEO2guenstaendEinwirkungNew
        axialGEO2unguenVeraendEinwirkung = axialGEO2unguenVeraendEinwirkungNew
        BodengewichtEinwirkung = BodengewichtEinwirkungNew
    End Sub

#Region "Eingabe"
    ''' <summary>
    ''' Checks every soil layer row in turn. The row count comes from bodenAxialeMethode alone, so
    ''' each index up to that count is passed on whatever the lengths of the other lists.
    ''' </summary>
    Public Sub ueberpruefenBodenAxial1(EingabeForm As ProjektMaske)
        For i = 0 To (bodenAxialeMethode.Count - 1)
            ueberpruefenBodenAxialZeile(EingabeForm, i)
        Next
    End Sub

    Public Sub ueberpruefenBodenAxial2(EingabeForm As ProjektMaske)
        ' Read once and reused for every message below. True selects the German text and False the
        ' English text.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Each of the five checks stands alone, so one bad field does not stop the rest. Several
        ' messages can be raised in one call. A field that passes is replaced by the output of
        ' Input.ueberpruefenFormat2 instead of keeping the user's raw text.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAB13.Text) Then
            EingabeForm.TextBoxAB13.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAB13.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Restwert (Ton)!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the residual value (clay)!", vbCritical)
            End If

            ' Clearing the box leaves it empty instead of invalid, so the user must re-enter the
            ' value.
            EingabeForm.TextBoxAB13.Text = ""
        End If
        ' According to its message, TextBoxAB11 holds the CPT diameter. DiamCPT defaults to 0.036.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAB11.Text) Then
            EingabeForm.TextBoxAB11.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAB11.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den CPT-Durchmesser!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the diameter CPT!", vbCritical)
            End If

            EingabeForm.TextBoxAB11.Text = ""
        End If
        ' According to its message, TextBoxAB12 holds the pile roughness. Rauigkeit defaults to
        ' 0.02.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAB12.Text) Then
            EingabeForm.TextBoxAB12.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAB12.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Pfahl-Rauigkeit!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the roughness of pile!", vbCritical)
            End If

            EingabeForm.TextBoxAB12.Text = ""
        End If
        ' TextBoxAB21 and TextBoxAB22 raise the same message text, so the user cannot tell from
        ' the message alone which of the two boxes was rejected.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAB21.Text) Then
            EingabeForm.TextBoxAB21.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAB21.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Spitzendruckabminderung!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction of end bearing capacity!", vbCritical)
            End If

            EingabeForm.TextBoxAB21.Text = ""
        End If
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAB22.Text) Then
            EingabeForm.TextBoxAB22.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAB22.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Spitzendruckabminderung!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction of end bearing capacity!", vbCritical)
            End If

            EingabeForm.TextBoxAB22.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks the five partial safety factor boxes with the same accept-or-clear pattern as
    ''' ueberpruefenBodenAxial2.
    ''' </summary>
    Public Sub ueberpruefenBodenAxial3(EingabeForm As ProjektMaske)
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' The boxes are checked in the order AT11, AT13, AT12, AT14, AT15. Since each check is
        ' independent, this order only affects the order in which messages are raised.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAT11.Text) Then
            EingabeForm.TextBoxAT11.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAT11.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the partial safety factor!", vbCritical)
            End If

            EingabeForm.TextBoxAT11.Text = ""
        End If
        ' All five checks in this method raise one identical message. When one fails, the cleared
        ' box is the only sign of which factor was rejected.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAT13.Text) Then
            EingabeForm.TextBoxAT13.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAT13.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the partial safety factor!", vbCritical)
            End If

            EingabeForm.TextBoxAT13.Text = ""
        End If
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAT12.Text) Then
            EingabeForm.TextBoxAT12.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAT12.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the partial safety factor!", vbCritical)
            End If

            EingabeForm.TextBoxAT12.Text = ""
        End If
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAT14.Text) Then
            EingabeForm.TextBoxAT14.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAT14.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the partial safety factor!", vbCritical)
            End If

            EingabeForm.TextBoxAT14.Text = ""
        End If
        ' TextBoxAT15 is the last factor checked. After this method returns, every AT box either
        ' holds reformatted text or is empty.
        If Input.ueberpruefenFormat1(EingabeForm.TextBoxAT15.Text) Then
            EingabeForm.TextBoxAT15.Text = Input.ueberpruefenFormat2(EingabeForm.TextBoxAT15.Text)
        Else
            If Sprache Then
                Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Teilsicherheitsbeiwert!", vbCritical)
            Else
                Call Output.AnalyseBeschreibung(EingabeForm, "Check the partial safety factor!", vbCritical)
            End If

            EingabeForm.TextBoxAT15.Text = ""
        End If
    End Sub
#End Region

End Class
