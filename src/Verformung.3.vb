' Checks, for one soil layer, that the inputs needed by the chosen lateral soil-response method
' are present and in range before a lateral deformation calculation uses them. The language flag
' and the p-y curve option are read from PROJEKTNEW.Eingabedaten.Berechnungsverfahren. When the
' option is 1, the method code stored for the layer selects a branch, and each branch tests its
' parameters in a fixed order: first for NaN, meaning not entered, then for range. The first
' failing test hands a German or English message to AnalyseBeschreibung with MsgBoxStyle.Critical
' and ends the call with False. Methods 1, 8 and 9 can also pass a load-type warning with
' MsgBoxStyle.Exclamation, and they clear the matching ByRef flag so that the caller's variable
' remembers the warning was given.
Imports SytaTia.Input
Imports SytaTia.Output
Imports ZedGraph
Imports System.math
Partial Public Class Verformung
    ''' <summary>
    ''' Returns True when the layer's lateral inputs are usable or when the p-y curve option is off,
    ''' and False at the first problem found, so each call yields at most one Critical message.
    ''' SchichtNummer indexes the per-layer arrays such as bodenLateralMethode, bodenApiK and
    ''' bodenEsref. The three ByRef flags are both input and output. A warning is emitted only while
    ''' its flag is True, and the flag is then set to False. A caller that passes the same variables
    ''' for every layer therefore sees each warning at most once. Warnings never make the result
    ''' False.
    ''' </summary>
    Public Function ueberpruefenBodenLateralZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer, ByRef ZyklischLastDIN As Boolean,
                                ByRef ZyklischLastThieken As Boolean, ByRef StatischLastKirsch As Boolean) As Boolean
        ' Sprache picks the text of every message below: True gives the German wording, False the
        ' English one. Every report in the method is duplicated in both languages, so any new
        ' check needs both branches.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' The option is turned into a Boolean by comparing with 1. Any other stored value, for
        ' example 0 or 2, makes PYKurvenOption False, so the whole block is skipped and the method
        ' returns True without looking at the layer.
        Dim PYKurvenOption As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1

        ' All layer checks sit inside this block. With the option off, no message is produced and
        ' no ByRef flag is changed.
        If PYKurvenOption = True Then
            ' NaN marks a layer with no method selected. This test must come first: NaN compares
            ' unequal to every code, so without it a NaN method would match none of the ElseIf
            ' branches and fall through to Return True.
            If Double.IsNaN(bodenLateralMethode(SchichtNummer)) = True Then
                ' Same language switch as in every check below; only the message text differs, and
                ' the result is identical.
                If Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Wählen Sie eine Berechnungsmethode von lateraler Verformung aus!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Select a method of lateral displacement!", MsgBoxStyle.Critical)
                End If
                ' Returning here stops the remaining checks. A layer with several problems reports
                ' only the first one, and the user sees the next one on a later call.
                Return False
            ElseIf bodenLateralMethode(SchichtNummer) = 0 Then
                ' The NaN test precedes the range test because NaN <= 0.0 evaluates to False. A
                ' missing value would otherwise slip past the range check and be accepted.
                If Double.IsNaN(bodenApiK(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangssteifigkeit ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the initial stiffness!", MsgBoxStyle.Critical)
                    End If
                    ' A missing stiffness ends validation at once; the later range test is not
                    ' reached.
                    Return False
                ElseIf bodenApiK(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 1 Then
                ' The warning is shown only while the caller's DIN flag is still True and
                ' belastungsart equals "cyc". Any other value of belastungsart, including "stat",
                ' skips it.
                If ZyklischLastDIN = True AndAlso belastungsart = "cyc" Then
                    If Sprache = True Then
                        ' The message is passed with MsgBoxStyle.Exclamation rather than Critical,
                        ' and no Return follows. The warning is informational, and validation
                        ' continues with the parameter checks below.
                        AnalyseBeschreibung(EingabeForm, "Methode nach DIN 1054 2010-12 nur für statische Belastung gültig!", MsgBoxStyle.Exclamation)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Method according to DIN 1054 2010-12 only valid for static loading conditions!", MsgBoxStyle.Exclamation)
                    End If
                    ' Clearing the ByRef flag writes back to the caller's variable. If the caller
                    ' loops over layers with that same variable, a second layer with method 1
                    ' under cyclic load gets no repeated DIN warning.
                    ZyklischLastDIN = False
                End If
                ' Method 1 requires, in this order: bodenEsref > 0, bodenLambEsref >= 0 and
                ' bodenPref > 0. Each value is first tested for NaN, and only the first failure is
                ' reported.
                If Double.IsNaN(bodenEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    ' Missing reference stiffness modulus; the later exponent and stress checks
                    ' are not evaluated.
                    Return False
                ElseIf bodenEsref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambEsref(SchichtNummer) < 0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus must be greater or equal than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenPref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert der Vergleichsspannung ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of mean principal stress!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenPref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of mean principal stress must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 2 Then
                If Double.IsNaN(bodenApiK(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangssteifigkeit ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the initial stiffness!", MsgBoxStyle.Critical)
                    End If
                    ' Missing stiffness for method 2 fails the layer with the same message text as
                    ' method 0.
                    Return False
                ElseIf bodenApiK(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 3 Then
                ' Method 3 has the same single stiffness requirement as methods 0 and 2.
                If Double.IsNaN(bodenApiK(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangssteifigkeit ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the initial stiffness!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenApiK(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 4 Then
                ' Method 4 checks the stiffness first and then reuses the bodenLambEsref array as
                ' the Wiemann exponent aw. The same array slot therefore serves as the modulus
                ' exponent for methods 1, 6, 8 and 9 and as aw for method 4.
                If Double.IsNaN(bodenApiK(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangssteifigkeit ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the initial stiffness!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenApiK(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent der Methode Wiemann aw ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of Wiemann method aw!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambEsref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent der Methode Wiemann aw muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of Wiemann method aw must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 5 Then
                'nichts tun
            ElseIf bodenLateralMethode(SchichtNummer) = 6 Then
                ' Method 6 repeats the three checks of method 1 in the same order (Esref > 0,
                ' LambEsref >= 0, Pref > 0), but without any load-type warning or flag change.
                If Double.IsNaN(bodenEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenEsref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambEsref(SchichtNummer) < 0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus must be greater or equal than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenPref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert der Vergleichsspannung ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of mean principal stress!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenPref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of mean principal stress must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 7 Then
                ' Method 7 needs only the initial stiffness, with the same rules as methods 0, 2
                ' and 3.
                If Double.IsNaN(bodenApiK(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangssteifigkeit ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the initial stiffness!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenApiK(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 8 Then
                ' The load-type test is the reverse of methods 1 and 9: the warning appears when
                ' belastungsart equals "stat" and the caller's Kirsch flag is True. Cyclic loading
                ' produces no warning.
                If StatischLastKirsch = True AndAlso belastungsart = "stat" Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Methode nach Kirsch et al. 2014 nur für zyklische Belastung gültig!", MsgBoxStyle.Exclamation)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Method according to Kirsch et al. 2014 only valid for cyclic loading conditions!", MsgBoxStyle.Exclamation)
                    End If
                    ' Setting the ByRef flag to False suppresses this warning on later calls that
                    ' pass the same caller variable. Like the other warnings, it does not stop the
                    ' parameter checks that follow.
                    StatischLastKirsch = False
                End If
                ' Method 8 checks six parameters in this order: Esref > 0, LambEsref >= 0, G0ref >
                ' 0, LambG0ref >= 0, Poisson > 0 and Pref > 0. Each one must pass its NaN test and
                ' then its range test.
                If Double.IsNaN(bodenEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenEsref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambEsref(SchichtNummer) < 0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus must be greater or equal than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenG0ref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert des dynamischen Schubmoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of dynamic shear modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenG0ref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambG0ref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent des dynamischen Schubmoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of dynamic shear modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambG0ref(SchichtNummer) < 0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus must be greater or equal than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenPoisson(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Poissonzahl ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the poisson's ratio!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenPoisson(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Poissonzahl muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The poisson's ratio must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenPref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert der Vergleichsspannung ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of mean principal stress!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenPref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of mean principal stress must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 9 Then
                ' Method 9 warns under cyclic load ("cyc") like method 1, using its own Thieken
                ' flag. A warning for one method does not clear the flag of another.
                If ZyklischLastThieken = True AndAlso belastungsart = "cyc" Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Methode nach Thieken et al. 2015 nur für statische Belastung gültig!", MsgBoxStyle.Exclamation)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Method according to Thieken et al. 2015 only valid for static loading conditions!", MsgBoxStyle.Exclamation)
                    End If
                    ' Clears only the Thieken flag; the DIN and Kirsch flags keep their current
                    ' values.
                    ZyklischLastThieken = False
                End If
                ' After the warning, method 9 runs the same six checks in the same order as method
                ' 8, with identical messages and limits.
                If Double.IsNaN(bodenEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenEsref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambEsref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent des Steifemoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambEsref(SchichtNummer) < 0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus must be greater or equal than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenG0ref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert des dynamischen Schubmoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of dynamic shear modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenG0ref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenLambG0ref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Exponent des dynamischen Schubmoduls ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the exponent of dynamic shear modulus!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenLambG0ref(SchichtNummer) < 0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus must be greater or equal than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenPoisson(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Poissonzahl ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the poisson's ratio!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenPoisson(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Poissonzahl muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The poisson's ratio must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenPref(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den Referenzwert der Vergleichsspannung ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the reference value of mean principal stress!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenPref(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of mean principal stress must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 10 Then
                ' Method 10 uses different parameters from all other branches: the strain at 50%
                ' of failure stress, bodenEpsilon50, and the empirical coefficient bodenJ. Both
                ' must be entered and strictly positive.
                If Double.IsNaN(bodenEpsilon50(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Dehnung bei 50% der Bruchspannung (ԑ50) ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the stain of 50% of failure stress (ԑ50)!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenEpsilon50(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenJ(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie den empirischen J-Wert ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the empirical coefficient J!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenJ(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The empirical coefficient j must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            ElseIf bodenLateralMethode(SchichtNummer) = 11 Then
                ' Method 11 combines the stiffness check of method 0 with the strain check of
                ' method 10. bodenApiK is tested first, then bodenEpsilon50, and both must be
                ' greater than 0.
                If Double.IsNaN(bodenApiK(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Anfangssteifigkeit ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the initial stiffness!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenApiK(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf Double.IsNaN(bodenEpsilon50(SchichtNummer)) = True Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Geben Sie die Dehnung bei 50% der Bruchspannung (ԑ50) ein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "Enter the stain of 50% of failure stress (ԑ50)!", MsgBoxStyle.Critical)
                    End If
                    Return False
                ElseIf bodenEpsilon50(SchichtNummer) <= 0.0 Then
                    If Sprache = True Then
                        AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) muss größer als 0 sein!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) must be greater than 0!", MsgBoxStyle.Critical)
                    End If
                    Return False
                End If
            End If
        End If
        ' Reached when the p-y option is off, when the method code is 5, when every check of the
        ' selected branch passed, or when the code matches none of the values 0 to 11, such as 12.
        ' In each of these cases the layer is accepted, and only the warning flags may have been
        ' changed.
        Return True
    End Function
End Class
