''' <summary>
''' Bundles one axial and one lateral deformation object and sends each form operation to them,
''' depending on the axialeLast and lateraleLastMoment flags in the project's calculation settings.
''' The flags are read fresh on every call, so switching them between calls changes which part the
''' next call reaches. Checking, validating, saving and grid refresh reach only the part or parts
''' whose flag is set, always axial before lateral. Row add, insert and delete reach both parts
''' whenever either flag is set, which keeps their row lists the same length. When both flags are
''' off, every method does nothing and validation reports success.
''' </summary>
<Serializable()> Public Class FaelleVerformung

    ''' <summary>
    ''' Receives every axial call; the parameterless constructor creates it empty and the second
    ''' constructor takes it as given.
    ''' </summary>
    Public AxialStatischVerformung As AxialStatischVerformung
    Public LateralStatischVerformung As LateralStatischVerformung
    ''' <summary>
    ''' Creating both parts here means every dispatch below has an object to call, even if only one
    ''' load type is ever switched on.
    ''' </summary>
    Sub New()
        AxialStatischVerformung = New AxialStatischVerformung()
        LateralStatischVerformung = New LateralStatischVerformung()
    End Sub

    ''' <summary>
    ''' The arguments are stored without a check, so a Nothing passed here only fails once a
    ''' dispatch reaches that part.
    ''' </summary>
    Sub New(ByVal AxialStatischVerformungNew As AxialStatischVerformung, ByVal LateralStatischVerformungNew As LateralStatischVerformung)
        AxialStatischVerformung = AxialStatischVerformungNew
        LateralStatischVerformung = LateralStatischVerformungNew
    End Sub

    ''' <summary>
    ''' Cell-level check of the grid input for the selected load types; the part whose flag is off
    ''' is left untouched.
    ''' </summary>
    Sub ueberpruefenVerformung(ByVal EingabeForm As ProjektMaske)
        Dim axialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim PYKurven = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven

        ' The three branches cover axial only, lateral only and both; with both flags False no
        ' branch matches and nothing is checked.
        If axialeLast = True And lateraleLastMoment = False Then
            AxialStatischVerformung.ueberpruefenAxialVerformung(EingabeForm)
        ElseIf axialeLast = False And lateraleLastMoment = True Then
            LateralStatischVerformung.ueberpruefenLateralVerformung(EingabeForm)
        ElseIf axialeLast = True And lateraleLastMoment = True Then
            AxialStatischVerformung.ueberpruefenAxialVerformung(EingabeForm)
            LateralStatischVerformung.ueberpruefenLateralVerformung(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Decides whether the stored input is complete enough to calculate, combining the results of
    ''' the selected parts.
    ''' </summary>
    Function ueberpruefenVerformungBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        Dim axialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim axialeVerformung = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim lateraleVerformungVerdrehung = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim PYKurven = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven

        If axialeLast = True And lateraleLastMoment = False Then
            Return AxialStatischVerformung.ueberpruefenAxialVerformungBerechnung(EingabeForm)
        ElseIf axialeLast = False And lateraleLastMoment = True Then
            Return LateralStatischVerformung.ueberpruefenLateralVerformungBerechnung(EingabeForm)
        ElseIf axialeLast = True And lateraleLastMoment = True Then
            ' AndAlso stops at a failing axial check, so with both flags on the lateral check and
            ' its messages are skipped. For example, an axial result of False returns False
            ' without calling the lateral part.
            If AxialStatischVerformung.ueberpruefenAxialVerformungBerechnung(EingabeForm) = True AndAlso LateralStatischVerformung.ueberpruefenLateralVerformungBerechnung(EingabeForm) = True Then
                Return True
            Else
                Return False
            End If
        Else
            ' Neither load type selected means there is nothing to validate, which counts as
            ' passed rather than as an error.
            Return True
        End If

    End Function

    ''' <summary>
    ''' Copies grid values into the selected parts, using the same flag cases as the check above, so
    ''' a part switched off keeps its old values.
    ''' </summary>
    Sub speichernVerformung(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim PYKurven = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven


        If axialeLast = True And lateraleLastMoment = False Then

            AxialStatischVerformung.speichernAxialVerformung(EingabeForm)

        ElseIf axialeLast = False And lateraleLastMoment = True Then

            LateralStatischVerformung.speichernLateralVerformung(EingabeForm)

        ElseIf axialeLast = True And lateraleLastMoment = True Then

            AxialStatischVerformung.speichernAxialVerformung(EingabeForm)

            LateralStatischVerformung.speichernLateralVerformung(EingabeForm)
        End If

    End Sub
    ''' <summary>
    ''' First-time grid fill for the selected parts, axial before lateral when both are on.
    ''' </summary>
    Sub aktualisierenVerformungCell1(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim PYKurven = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven


        If axialeLast = True And lateraleLastMoment = False Then

            AxialStatischVerformung.aktualisierenAxialVerformungCell1(EingabeForm)

        ElseIf axialeLast = False And lateraleLastMoment = True Then

            LateralStatischVerformung.aktualisierenLateralVerformungCell1(EingabeForm)

        ElseIf axialeLast = True And lateraleLastMoment = True Then

            AxialStatischVerformung.aktualisierenAxialVerformungCell1(EingabeForm)

            LateralStatischVerformung.aktualisierenLateralVerformungCell1(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Refresh of the grid rows that already exist, using the same flag cases as the first-time
    ''' fill.
    ''' </summary>
    Sub aktualisierenVerformungCell2(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim PYKurven = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven


        If axialeLast = True And lateraleLastMoment = False Then

            AxialStatischVerformung.aktualisierenAxialVerformungCell2(EingabeForm)

        ElseIf axialeLast = False And lateraleLastMoment = True Then

            LateralStatischVerformung.aktualisierenLateralVerformungCell2(EingabeForm)

        ElseIf axialeLast = True And lateraleLastMoment = True Then

            AxialStatischVerformung.aktualisierenAxialVerformungCell2(EingabeForm)

            LateralStatischVerformung.aktualisierenLateralVerformungCell2(EingabeForm)
        End If
    End Sub


    ''' <summary>
    ''' Unlike check and save, a row is added to both parts as soon as either flag is set. For
    ''' example, with only axial on, the lateral list still grows, so later row indexes mean the
    ''' same row in both parts.
    ''' </summary>
    Sub addVerformungZeile(ByVal EingabeForm As ProjektMaske)

        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment

        If axialeLast = True Or lateraleLastMoment = True Then
            AxialStatischVerformung.addAxialVerformungZeile(EingabeForm)
            LateralStatischVerformung.addLateralVerformungZeile(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Count is the row position to insert at, passed unchanged to both parts so their rows stay
    ''' aligned.
    ''' </summary>
    Sub insertVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment

        If axialeLast = True Or lateraleLastMoment = True Then
            AxialStatischVerformung.insertAxialVerformungZeile(EingabeForm, Count)
            LateralStatischVerformung.insertLateralVerformungZeile(EingabeForm, Count)
        End If

    End Sub

    ''' <summary>
    ''' Removes the last row from both parts together, so neither part ends up one row longer than
    ''' the other.
    ''' </summary>
    Sub loeschenVerformungLetzteZeil(ByVal EingabeForm As ProjektMaske)

        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment

        If axialeLast = True Or lateraleLastMoment = True Then
            AxialStatischVerformung.loeschenAxialVerformungLetzteZeil(EingabeForm)
            LateralStatischVerformung.loeschenLateralVerformungLetzteZeil(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Count is the index of the row to remove, the same index in both parts.
    ''' </summary>
    Sub loeschenVerformungZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        If axialeLast = True Or lateraleLastMoment = True Then
            AxialStatischVerformung.loeschenAxialVerformungZeil(EingabeForm, Count)
            LateralStatischVerformung.loeschenLateralVerformungZeil(EingabeForm, Count)
        End If
    End Sub

    ''' <summary>
    ''' Empties both parts together whenever either load type is active.
    ''' </summary>
    Sub loeschenVerformung(ByVal EingabeForm As ProjektMaske)

        Dim axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        Dim lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        If axialeLast = True Or lateraleLastMoment = True Then
            AxialStatischVerformung.loeschenAxialVerformung(EingabeForm)
            LateralStatischVerformung.loeschenLateralVerformung(EingabeForm)
        End If
    End Sub

End Class
