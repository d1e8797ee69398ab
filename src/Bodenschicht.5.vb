' Saves soil-layer input from a ProjektMaske form. speichernBoden1 stores the layers row by row,
' and speichernBoden2 stores three scour values from whichever input tab is showing. Failed saves
' are reported in German or English.
Partial Public Class Bodenschicht

    ''' <summary>
    ''' Passes each index from 0 to bodenOT.Count - 1 to speichernBodenZeile, so rows are stored in
    ''' order; if bodenOT is empty, nothing is saved.
    ''' </summary>
    Public Sub speichernBoden1(ByVal EingabeForm As ProjektMaske)

        For i = 0 To bodenOT.Count - 1
            speichernBodenZeile(EingabeForm, i)
        Next

    End Sub
    ''' <summary>
    ''' Only acts when TabPageINPUT2 or TabPageINPUT3 is the selected tab; with any other tab it
    ''' saves nothing and shows no message.
    ''' </summary>
    Public Sub speichernBoden2(ByVal EingabeForm As ProjektMaske)

        ' True selects the German message texts, False the English ones.
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' On this tab, TextBoxAB41, AB42 and AB43 feed bodenGlobalKolk, bodenGrenztiefe and
        ' bodenLokalKolk in that order.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then

            ' A False result raises a critical OK-only message, but the next field is still
            ' attempted, so one bad entry never blocks the others.
            If Not Input.speichernFormat2(bodenGlobalKolk, EingabeForm.TextBoxAB41) Then
                If sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk wurde nicht richtig gespeichert!", vbOKOnly + vbCritical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The global scour was not correctly saved!", vbOKOnly + vbCritical)
                End If
            End If

            If Not Input.speichernFormat2(bodenGrenztiefe, EingabeForm.TextBoxAB42) Then
                If sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die Grenztiefe des Kolks wurde nicht richtig gespeichert!", vbOKOnly + vbCritical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit depth of scour was not correctly saved!", vbOKOnly + vbCritical)
                End If
            End If

            If Not Input.speichernFormat2(bodenLokalKolk, EingabeForm.TextBoxAB43) Then
                If sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die Grenztiefe des Kolks wurde nicht richtig gespeichert!", vbOKOnly + vbCritical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit depth of scour was not correctly saved!", vbOKOnly + vbCritical)
                End If
            End If

        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            ' On this tab the boxes are not numbered in field order: LK31 feeds bodenGlobalKolk,
            ' LK33 feeds bodenGrenztiefe and LK32 feeds bodenLokalKolk.
            If Not Input.speichernFormat2(bodenGlobalKolk, EingabeForm.TextBoxLK31) Then
                If sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk wurde nicht richtig gespeichert!", vbOKOnly + vbCritical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The global scour was not correctly saved!", vbOKOnly + vbCritical)
                End If
            End If
            If Not Input.speichernFormat2(bodenGrenztiefe, EingabeForm.TextBoxLK33) Then
                If sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk wurde nicht richtig gespeichert!", vbOKOnly + vbCritical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The global scour was not correctly saved!", vbOKOnly + vbCritical)
                End If
            End If
            If Not Input.speichernFormat2(bodenLokalKolk, EingabeForm.TextBoxLK32) Then
                If sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk wurde nicht richtig gespeichert!", vbOKOnly + vbCritical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The global scour was not correctly saved!", vbOKOnly + vbCritical)
                End If
            End If
        End If

    End Sub

End Class
