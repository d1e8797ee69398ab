' Checks that the soil input is complete and consistent before a calculation runs, and reports the
' first problem found to the input form. Each soil row is checked in turn. If the scour effect is
' switched on, the global scour, local scour and limit depth are then checked. For the p-y curve
' option 1, these values are also compared against the element size and against each other. Each
' failure writes a critical message, in German or English, through Output.AnalyseBeschreibung and
' returns False at once, so only one message appears per run.
Partial Public Class Bodenschicht


    '**bodenGrenztiefe --> Globaler und lokaler Kolk
    '**bodenKolkniveau --> Lokaler Kolk
    Public Function ueberpruefenBodenBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        ' True selects the German message texts; every branch below picks its text from this flag.
        Dim GER As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' The row check writes its own message, so this loop only stops at the first bad row and
        ' passes the False on.
        For i = 0 To Me.bodenOT.Count - 1
            If Not (Me.ueberpruefenBodenZeileBerechnung(EingabeForm, i)) Then
                Return False
            End If
        Next

        If (PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then

            ' One element length: the last pile bottom level divided by the number of increments.
            ' For example, 20 / 40 gives 0.5.
            Dim Kolkinkrement As Double = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT(PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente

            ' NaN stands for a value not entered. It is tested before the sign check, because NaN
            ' < 0 is False and would slip through.
            If Double.IsNaN(Me.bodenGlobalKolk) Then
                If (GER) Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den globalen Kolk ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the global scour!", MsgBoxStyle.Critical)
                End If

                Return False
            End If

            If Me.bodenGlobalKolk < 0 Then
                If (GER) Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der globale Kolk muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The global scour must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If

                Return False
            End If


            If Double.IsNaN(Me.bodenLokalKolk) Then

                If (GER) Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den lokalen Kolk ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the local scour!", MsgBoxStyle.Critical)
                End If

                Return False
            End If

            If Me.bodenLokalKolk < 0 Then
                If (GER) Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der lokale Kolk muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The local scour must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If

                Return False
            End If

            If Double.IsNaN(Me.bodenGrenztiefe) Then
                If (GER) Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Grenztiefe des Kolks ein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Enter the limit depth of scour!", MsgBoxStyle.Critical)
                End If

                Return False
            End If

            If Me.bodenGrenztiefe < 0 Then
                If (GER) Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die Grenztiefe des Kolks muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit depth of scour must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If

                Return False
            End If

            ' The checks against element length and local scour apply only to p-y option 1; other
            ' options accept any entered, non-negative scour values.
            If (Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1) Then
                ' A global scour of zero is allowed, but any other value must reach at least one
                ' element. With an element length of 0.5, a scour of 0.3 fails, while 0 or 0.5
                ' passes.
                If (Me.bodenGlobalKolk < Kolkinkrement And Me.bodenGlobalKolk <> 0) Then
                    If (GER) Then
                        Call Output.AnalyseBeschreibung(EingabeForm, "Die Anzahl der Elemente muss größer sein, um die globale Kolkbildung zu berücksichtigen!", MsgBoxStyle.Critical)
                    Else
                        Call Output.AnalyseBeschreibung(EingabeForm, "The number of elements must be greater, in order to take the global scour into consideration!", MsgBoxStyle.Critical)
                    End If

                    Return False
                End If

                ' When bodenKolkniveau is False, the limit depth may equal the local scour but not
                ' lie below it.
                If (Me.bodenKolkniveau = False) Then
                    If (Me.bodenGrenztiefe < Me.bodenLokalKolk) Then
                        If (GER) Then
                            Call Output.AnalyseBeschreibung(EingabeForm, "Die Grenztiefe des Kolks muss größer als lokale Kolkbildung sein!", MsgBoxStyle.Critical)
                        Else
                            Call Output.AnalyseBeschreibung(EingabeForm, "The limit depth of scour must be greater than the local scour!", MsgBoxStyle.Critical)
                        End If


                        Return False
                    End If
                End If
            End If

        End If

        ' Reached only when every row and every enabled scour check has passed.
        Return True

    End Function


End Class
