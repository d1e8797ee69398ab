' Pushes the stored lateral-deformation inputs of the Verformung object into the ProjektMaske
' form: soil-method rows into DataGridView4, the partial safety factors, the model and load-type
' combo boxes, the load-step values and the stiffness-matrix load ranges. Each numeric value is
' handed with its text box to aktualisierenFormat2, and a False result makes AnalyseBeschreibung
' show a critical message on the form. The language flag Sprache picks German (True) or English
' text for those messages. aktualisierenBodenLateralCell1 initialises the grid and adds rows
' before the per-row pass. aktualisierenBodenLateralCell2 repeats only that pass.
Imports System.Math

Partial Class Verformung

    'Laterale Verformung Seite 2 Bodenwiederstand'''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    'Laterale Verformung Seite 1 Geometrie Balkenmodell'''''''''''''''''''''''''''''''''''''''''''''''''''

    'Laterale Verformung Seite 4 Geometrie statische Belastung'''''''''''''''''''''''''''''''''''''''''''

    'Laterale Verformung Seite 5 Steifigkeitsmatrix''''''''''''''''''''''''''''''''''''''''''''''''''''''



#Region "Fülle die Daten für Formular"
    'Die Step Aktuelisieren Boden Cell Daten'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub aktualisierenBodenLateralCell1(ByVal EingabeForm As ProjektMaske)
        ' Initialisation runs first, so the row count and the per-row updates below come only
        ' after it.
        Call LateralBodenInitialisierungKomponente1(EingabeForm)
        ' Count - 1 >= 0 just means at least one method. The rows collection's Add(count) rejects
        ' counts below 1, so an empty list adds nothing and the loop below is skipped. With 3
        ' methods, three rows are appended in one call and the loop visits indexes 0, 1 and 2.
        If bodenLateralMethode.Count - 1 >= 0 Then
            EingabeForm.DataGridView4.Rows.Add(bodenLateralMethode.Count)

        End If

        For i As Integer = 0 To bodenLateralMethode.Count - 1
            aktualisierenBodenLateralCellZeile(EingabeForm, i)
        Next
    End Sub

    '23.07.2015
    Public Sub aktualisierenBodenLateralCell2(ByVal EingabeForm As ProjektMaske)
        ' This is the same per-index pass as in aktualisierenBodenLateralCell1, but it does no
        ' initialisation and adds no grid rows itself. It only works through indexes 0 to Count -
        ' 1 of the current method list.
        For i As Integer = 0 To bodenLateralMethode.Count - 1
            aktualisierenBodenLateralCellZeile(EingabeForm, i)
        Next
    End Sub

    Public Sub aktualisierenBodenLateralCell3(ByVal EingabeForm As ProjektMaske) '### neu 23.07.2015 ### ### 17.02.2016 ###
        ' The flag is read once per call. True selects the German message text and False the
        ' English one.
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' A False result from aktualisierenFormat2 is treated as a load failure. The three factor
        ' checks are independent, so each failing one shows its own critical message and the
        ' remaining factors are still processed.
        If aktualisierenFormat2(lateralGEO2Erdwiderstand, EingabeForm.TextBoxLT11) = False Then
            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat2(lateralGEO2StaendEinwirkung, EingabeForm.TextBoxLT12) = False Then
            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat2(lateralGEO2unguenVeraendEinwirkung, EingabeForm.TextBoxLT13) = False Then
            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    'Die ComboBox Aktuelisieren Boden Cell Daten''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub aktualisierenBodenLateralCell4(ByVal EingabeForm As ProjektMaske)
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Only 0 and 1 map to a selection. Any other value leaves ComboBoxLB11 at whatever index
        ' it already had.
        If Balkenmodelle = 0 Then
            EingabeForm.ComboBoxLB11.SelectedIndex = 0
        ElseIf Balkenmodelle = 1 Then
            EingabeForm.ComboBoxLB11.SelectedIndex = 1
        End If
        ' Only the exact strings "stat" and "cyc" select entries 0 and 1. Any other text,
        ' including an empty string, leaves ComboBoxLB12 unchanged.
        If belastungsart = "stat" Then
            EingabeForm.ComboBoxLB12.SelectedIndex = 0
        ElseIf belastungsart = "cyc" Then
            EingabeForm.ComboBoxLB12.SelectedIndex = 1
        End If
        ' The pattern is the same as for Balkenmodelle. Values other than 0 or 1 leave
        ' ComboBoxLB13 untouched rather than resetting it.
        If GeschichteteBoden = 0 Then
            EingabeForm.ComboBoxLB13.SelectedIndex = 0
        ElseIf GeschichteteBoden = 1 Then
            EingabeForm.ComboBoxLB13.SelectedIndex = 1
        End If

        ' The three load-step values (initial force, increment, lever arm) go to TextBoxLG21 to
        ' LG23 in that order. Each is checked on its own, so a failure names only the value
        ' concerned.
        If aktualisierenFormat2(Anfangskraft, EingabeForm.TextBoxLG21) = False Then
            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Die Anfangskraft wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The initial load was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat2(Inkrement, EingabeForm.TextBoxLG22) = False Then
            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Das Inkrement wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The increment was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat2(Hebelarm, EingabeForm.TextBoxLG23) = False Then
            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Der Hebelarm wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The load eccentricity was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    'Die Touch Cell Daten''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    '15.11.2015 Kontrollfehlermeldungen für die Spracheingaben'
    'TextBoxLSF41 bis LSF46. Hier beziehen sich die TextBox-Einheiten Kraft [kN] und Moment [kNm] (s. Ändern der Benutzeroberfläche) 

    'Die Touch Cell Daten'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub aktualisierenBodenLateralCell5(ByVal EingabeForm As ProjektMaske)
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
#Region "Fall 1: Linear variable Steifigkeit"


        ' The six stiffness-matrix inputs go to TextBoxLSF41 to LSF46 in this order: start of
        ' lateral load, start of moment, end of lateral load, end of moment, then the two
        ' divisions. Every check reports separately, so a single call can raise up to six critical
        ' messages.
        If aktualisierenFormat2(HStart, EingabeForm.TextBoxLSF41) = False Then

            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Der Anfang der lateralen Last (Steifigkeitsmatrix) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The start of lateral load (Stiffness Matrix) was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
        If aktualisierenFormat2(MStart, EingabeForm.TextBoxLSF42) = False Then

            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Der Anfang des Moments (Steifigkeitsmatrix) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "TThe start of moment (Stiffness Matrix) was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
        If aktualisierenFormat2(HEnde, EingabeForm.TextBoxLSF43) = False Then

            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Das Ende der lateralen Last (Steifigkeitsmatrix) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The end of lateral load (Stiffness Matrix) was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
        If aktualisierenFormat2(MEnde, EingabeForm.TextBoxLSF44) = False Then

            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Das Ende des Moments (Steifigkeitsmatrix) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The end of moment (Stiffness Matrix) was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If

        ' The division counts are formatted through the same routine as the start and end values.
        ' A failure here is reported like the others and does not stop the moment division from
        ' being processed.
        If aktualisierenFormat2(ΔHNum, EingabeForm.TextBoxLSF45) = False Then

            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Die Unterteilung der lateralen Last (Steifigkeitsmatrix) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The division of lateral load (Stiffness Matrix) was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
        If aktualisierenFormat2(ΔMNum, EingabeForm.TextBoxLSF46) = False Then

            If sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Die Unterteilung des Moments (Steifigkeitsmatrix) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "The division of moment (Stiffness Matrix) was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
#End Region
    End Sub

#End Region


End Class
