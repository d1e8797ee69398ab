' Checks the lateral soil-resistance input before a calculation runs, and stops at the first
' invalid value. The flags in INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren decide which
' groups of checks apply. When a check fails, a critical message goes to the form through
' Output.AnalyseBeschreibung and the function returns False, so the user sees only one problem at
' a time. The order is fixed: first the soil rows, then the DIN 1054 partial factors, then the
' load-step values, then the field stiffness-matrix ranges. True comes back only when every active
' group passes.
Imports System.Math
Partial Public Class Verformung
#Region "Eingabedaten"

#End Region


#Region "Berechnung/Ausgabe"
    ''' <summary>
    ''' Überprüfung der Eingabe für den Bodenwiderstand
    ''' </summary>
    Function ueberpruefenBodenLateralBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        ' The language flag picks the message text for every check below: True gives the German
        ' text and False gives the English one.
        Dim Sprache As Boolean = INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
#Region "Bodenparameter"
        ' Both flags start as True and are passed to each row check in the loop. This method never
        ' reads them again after the loop.
        Dim lateralParameterFehler As Boolean = True                                'Fehler Bodeneigenschaften
        Dim LateralParameter As Boolean = True                                      'Parameter Arbeitslinie
        ' Soil rows are only checked when at least one of the eight lateral calculation types is
        ' switched on. If none is selected, the whole row loop is skipped.
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld Then
            ' Rows are checked in index order and the first bad row stops validation. If
            ' bodenLateralMethode is empty, the loop does not run and the row stage passes.
            For k = 0 To bodenLateralMethode.Count - 1 Step 1
                ' The row check is expected to report its own message. This method only passes on
                ' its False result, without printing a second message.
                If Not ueberpruefenBodenLateralZeileBerechnung(EingabeForm, k, lateralParameterFehler, LateralParameter, True) Then
                    Return False
                End If
            Next
        End If

        ' The GEO2 proof needs three partial safety factors, and each one must be entered and
        ' strictly positive. For example, 0 or -1.2 is rejected and 1.4 is accepted.
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then
            ' NaN is treated as a value that was never entered, since the message asks the user to
            ' enter it. This check has to run before the range test, because any comparison with
            ' NaN is False: NaN <= 0.0 would not trigger, and the missing value would get through.
            If Double.IsNaN(lateralGEO2Erdwiderstand) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor (ULS-DIN 1054)!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The factor must be strictly positive, so zero is rejected here as well as negative
            ' values.
            If lateralGEO2Erdwiderstand <= 0.0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) " &
                                                                 "muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) " &
                                                                 "must be greater als 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Same two-step pattern for the second factor: first test for a missing value, then
            ' for a value that is not positive. The messages are the same as for the first factor,
            ' so the text does not say which of the three factors is wrong.
            If Double.IsNaN(lateralGEO2StaendEinwirkung) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor (ULS-DIN 1054)!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If lateralGEO2StaendEinwirkung <= 0.0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) " &
                                                                 "muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) " &
                                                                 "must be greater als 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The third factor uses the same pattern. Only after all three pass does validation
            ' move on to the load-step inputs.
            If Double.IsNaN(lateralGEO2unguenVeraendEinwirkung) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Teilsicherheitsbeiwert (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the partial safety factor (ULS-DIN 1054)!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If lateralGEO2unguenVeraendEinwirkung <= 0.0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) " &
                                                                 "muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) " &
                                                                 "must be greater als 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If
        End If
#End Region


        ' The limit-load and single stiffness-matrix calculations use the same three values, a
        ' starting load, an increment and a lever arm. All three are checked whenever either of
        ' these calculations is selected.
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle Then
            ' A missing starting load is reported before its sign is checked, for the same NaN
            ' comparison reason as above.
            If Double.IsNaN(Anfangskraft) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangskraft ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the initial load!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' A starting load of 0 is allowed, so only negative values fail. For example, 0 passes
            ' and -5 fails.
            If Anfangskraft < 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Anfangskraft muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The initial load must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The increment gets the same missing-value check first.
            If Double.IsNaN(Inkrement) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie das Inkrement ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the increment!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Unlike the starting load, the increment must be strictly greater than zero. An
            ' increment of 0 fails even though a starting load of 0 is accepted.
            If Inkrement <= 0.0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Das inkrement muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The increment must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The lever arm is reported as "load eccentricity" in the English messages.
            If Double.IsNaN(Hebelarm) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Hebelarm ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the load eccentricity!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' A lever arm of 0 is accepted, so a load with no eccentricity is valid. Only negative
            ' values fail.
            If Hebelarm < 0.0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Hebelarm muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The load eccentricity must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If IsNumeric(Hebelarm) = False Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Hebelarm muss zahlenmäßig sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The load eccentricity must be numeric!", MsgBoxStyle.Critical)
                End If
                Return False
            End If
        End If

        ' The field stiffness matrix needs a start and an end value for both the lateral load and
        ' the moment, plus a subdivision count for each. Every value is checked for a missing
        ' entry first and then for its allowed range.
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld Then
            ' Start and end values of both the load and the moment may be zero but not negative.
            ' For example, HStart = 0 passes and HStart = -1 fails.
            If Double.IsNaN(HStart) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Anfang der lateralen Last ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the start of lateral load!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The same non-negative rule applies to HStart, MStart, HEnde and MEnde. Each one is
            ' checked separately.
            If HStart < 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Anfang der lateralen Last muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The start of lateral load must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If Double.IsNaN(MStart) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Anfang des Moments ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the start of moment!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If MStart < 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Anfang des Moments muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The start of Moment must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The end values follow the same pattern as the start values: first a missing-value
            ' check, then a test that the value is not negative.
            If Double.IsNaN(HEnde) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie das Ende der lateralen Last ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the end of lateral load!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If HEnde < 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Das Ende der lateralen Last muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The end of lateral load must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If Double.IsNaN(MEnde) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie das Ende des Moments ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the end of moment!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If MEnde < 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Das Ende des Moments muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The end of moment must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The subdivision of the lateral load has to be entered before its sign is checked.
            If Double.IsNaN(ΔHNum) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Unterteilung der lateralen Last ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the division of lateral load!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The subdivision must be strictly positive, so ΔHNum = 0 fails while HStart = 0
            ' passes.
            If ΔHNum <= 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Unterteilung der lateralen Last muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The division of lateral load must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If


            ' The moment subdivision follows the same rules as the load subdivision. It is the
            ' last check in this method.
            If Double.IsNaN(ΔMNum) = True Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Unterteilung des Moments ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the division of moment!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If ΔMNum <= 0 Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Unterteilung des Moments muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The division of moment must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If
        End If

        ' This line is reached only when every check group that applies has passed. Groups whose
        ' flags are off add no conditions, so a project with none of these calculations selected
        ' returns True right away.
        Return True
    End Function
#End Region

End Class
