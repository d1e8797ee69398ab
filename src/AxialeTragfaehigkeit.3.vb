' Checks the axial bearing capacity inputs before a calculation runs and stops at the first
' invalid value. Which checks run depends on the flags in
' PROJEKTNEW.Eingabedaten.Berechnungsverfahren. The soil table is checked first, row by row, and
' then the scalar parameters in a fixed order. A missing value is recognised by Double.IsNaN, and
' only after that is its range tested. Each failure writes one critical message to the form
' through Output.AnalyseBeschreibung, in German or English, and returns False, so the user sees
' only the first problem found.
Imports System.Math
Imports System.Data.SqlClient
Imports ZedGraph
Partial Public Class AxialeTragfaehigkeit

    ''' <summary>
    ''' Returns True only when every check enabled by the current flags passes. With no relevant
    ''' flag set it returns True without inspecting anything, and it changes no state besides
    ''' writing a message.
    ''' </summary>
    Public Function ueberpruefenBodenAxialBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        ' The language flag is read once and used for every message below: True selects the German
        ' text, False selects the English text.
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' The soil table matters for both the plain bearing capacity and the GEO-2 check, so
        ' either flag triggers the row checks. Or evaluates both operands, which is harmless here
        ' because both are plain flags.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then
            ' An empty bodenAxialeMethode skips the loop entirely, so the rows pass by default.
            ' The first row that fails ends the whole check, and later rows are not examined.
            For iZeile = 0 To bodenAxialeMethode.Count - 1
                If Not ueberpruefenBodenAxialZeileBerechnung(EingabeForm, iZeile) Then
                    Return False
                End If
            Next
        End If

        ' These three parameters (residual clay value, CPT diameter, pile roughness) are required
        ' only for the bearing capacity calculation, not for GEO-2 alone.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit Then
            ' The NaN test must come before the range test. Every comparison with NaN yields
            ' False, so a missing value would otherwise slip through the bound check on the next
            ' line.
            If Double.IsNaN(tRest) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Restwert (Ton) ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the residual value (clay)!", vbCritical)
                End If
                Return False
            End If

            ' The bounds are inclusive. For example, 0.69 and 1.01 are rejected, while 0.7 and 1.0
            ' are both accepted.
            If tRest < 0.7 Or tRest > 1.0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Restwert (Ton) muss größer oder gleich als 0.7 und kleiner oder gleich als 1.0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The residual value (clay) must be greater or equal than 0.7 and smaller or equal than 1.0!", vbCritical)
                End If
                Return False
            End If

            ' The CPT diameter goes through the same two-step pattern: first a presence test, then
            ' a strictly positive bound.
            If Double.IsNaN(DiamCPT) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den CPT-Durchmesser ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the diameter CPT!", vbCritical)
                End If
                Return False
            End If

            ' Zero is rejected as well as negative values, because the test is <= 0.
            If DiamCPT <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der CPT-Durchmesser muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The diameter CPT must be greater than 0!", vbCritical)
                End If
                Return False
            End If

            ' Pile roughness uses the same presence-then-positive pattern, and zero is again
            ' rejected.
            If Double.IsNaN(Rauigkeit) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Pfahl-Rauigkeit ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the roughness of pile!", vbCritical)
                End If
                Return False
            End If

            If Rauigkeit <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Pfahl-Rauigkeit muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The roughness of pile must be greater than 0!", vbCritical)
                End If
                Return False
            End If
        End If

        ' The two end bearing reduction values (upper and lower) are checked only when the
        ' reduction option is enabled. Both use the same pair of messages, and the upper value is
        ' tested before the lower one.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.spitzendruckAbminderung Then
            If Double.IsNaN(bodenTBSpitabmO) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Spitzendruckabminderung ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction of end bearing capacity!", vbCritical)
                End If
                Return False
            End If

            ' A NaN value would make <= 0 False, which is why the IsNaN test just above must stay
            ' first.
            If bodenTBSpitabmO <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Spitzendruckabminderung muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The reduction of end bearing capacity must be greater than 0!", vbCritical)
                End If
                Return False
            End If

            ' The second reduction value is checked independently. A valid first value does not
            ' excuse a missing or non-positive second one.
            If Double.IsNaN(bodenTBSpitabmU) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Spitzendruckabminderung ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction of end bearing capacity!", vbCritical)
                End If
                Return False
            End If

            If bodenTBSpitabmU <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Spitzendruckabminderung muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The reduction of end bearing capacity must be greater than 0!", vbCritical)
                End If
                Return False
            End If
        End If

        ' Five partial safety factors are validated for the GEO-2 check, in this order:
        ' compression pile resistance, permanent action, tension pile resistance, favourable
        ' permanent action, and unfavourable variable action. Each must be present and strictly
        ' greater than zero, and all five share the same generic message text.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then
            If Double.IsNaN(axialGEO2Druckpfahlwiderstand) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor!", vbCritical)
                End If
                Return False
            End If

            ' A factor of exactly 0 is rejected. So is any negative factor.
            If axialGEO2Druckpfahlwiderstand <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor must be greater than 0!", vbCritical)
                End If
                Return False
            End If


            ' From here the same presence-then-positive pair repeats for each remaining factor,
            ' and each failure returns immediately.
            If Double.IsNaN(axialGEO2StaendEinwirkung) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor!", vbCritical)
                End If
                Return False
            End If

            If axialGEO2StaendEinwirkung <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor must be greater than 0!", vbCritical)
                End If
                Return False
            End If

            If Double.IsNaN(axialGEO2Zugpfahlwiderstand) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor!", vbCritical)
                End If
                Return False
            End If

            If axialGEO2Zugpfahlwiderstand <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor must be greater than 0!", vbCritical)
                End If
                Return False
            End If


            ' The favourable permanent action factor is held to the same rule: any value above
            ' zero is accepted, with no upper limit enforced here.
            If Double.IsNaN(axialGEO2GuenstaendEinwirkung) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor!", vbCritical)
                End If
                Return False
            End If

            If axialGEO2GuenstaendEinwirkung <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor must be greater than 0!", vbCritical)
                End If
                Return False
            End If

            ' The last factor checked is the unfavourable variable action factor. Passing this
            ' check is the final condition for success.
            If Double.IsNaN(axialGEO2unguenVeraendEinwirkung) Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert ein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor!", vbCritical)
                End If
                Return False
            End If

            If axialGEO2unguenVeraendEinwirkung <= 0 Then
                If sprache Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert muss größer als 0 sein!", vbCritical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor must be greater than 0!", vbCritical)
                End If
                Return False
            End If

        End If

        ' This line is reached only when no enabled check has returned False.
        Return True

    End Function

End Class
