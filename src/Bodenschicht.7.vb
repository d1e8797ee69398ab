' Copies this soil layer's data into the ProjektMaske input form. aktualisierenBodenCell1
' refreshes the layer rows one index at a time through aktualisierenBodenCellZeile.
' aktualisierenBodenCell2 writes the scour settings into the controls of whichever input tab is
' selected. Those settings are the scour level as a radio-button choice and the global scour,
' limit depth and local scour values. Each value that Input.aktualisierenFormat2 fails to write is
' reported as a critical message, in German or English.
Partial Public Class Bodenschicht

    ''' <summary>
    ''' Runs once per index of bodenOT, from 0 to Count - 1; an empty bodenOT gives the range 0 To
    ''' -1, so nothing is updated.
    ''' </summary>
    Public Sub aktualisierenBodenCell1(ByVal EingabeForm As ProjektMaske)
        For j As Integer = 0 To (Me.bodenOT.Count - 1)
            '2022-07-28 ^ eigentlich könnte die Zahlenüberprüfung vor dem Slices erfolgen, da es sich um eine Liste handelt wäre das vllt schöner
            Call Me.aktualisierenBodenCellZeile(EingabeForm, j)
        Next
    End Sub

    Public Sub aktualisierenBodenCell2(ByVal EingabeForm As ProjektMaske)

        ' True selects the German message texts below, False the English ones.
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Only TabPageINPUT2 and TabPageINPUT3 are handled; with any other tab selected the method
        ' changes nothing.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then

            ' bodenKolkniveau True maps to the second radio button, False to the first.
            If bodenKolkniveau = True Then
                EingabeForm.RadioButtonAK2.Checked = True
            Else
                EingabeForm.RadioButtonAK1.Checked = True
            End If

            ' Each field is checked on its own, so a failed value reports its message and the
            ' remaining fields are still written.
            If Not Input.aktualisierenFormat2(bodenGlobalKolk, EingabeForm.TextBoxAB41) Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The global scour was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

            If Not Input.aktualisierenFormat2(bodenGrenztiefe, EingabeForm.TextBoxAB42) Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Grenztiefe des Kolks wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit depth of scour was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

            If Not Input.aktualisierenFormat2(bodenLokalKolk, EingabeForm.TextBoxAB43) Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der lokale Kolk wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The local scour was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then


            ' Same mapping as on TabPageINPUT2, applied to the LK radio buttons.
            If bodenKolkniveau = True Then
                EingabeForm.RadioButtonLK2.Checked = True
            Else
                EingabeForm.RadioButtonLK1.Checked = True
            End If

            If Not Input.aktualisierenFormat2(bodenGlobalKolk, EingabeForm.TextBoxLK31) Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The global scour was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

            ' On this tab the limit depth goes to TextBoxLK33 and the local scour to TextBoxLK32.
            If Not Input.aktualisierenFormat2(bodenGrenztiefe, EingabeForm.TextBoxLK33) Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Grenztiefe des Kolks wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit depth of scour was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

            If Not Input.aktualisierenFormat2(bodenLokalKolk, EingabeForm.TextBoxLK32) Then
                If Sprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der lokale Kolk wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The local scour was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

        End If

    End Sub

End Class
