' Copies the lateral soil input from the ProjektMaske form into this object's fields, in four
' groups (Schicht 1 to 4). The first group loops over bodenLateralMethode and passes each index to
' speichernBodenLateralZeile. The other three groups pass a field and a text box to
' Input.speichernFormat2. Whenever that call returns False, a critical message goes to
' Output.AnalyseBeschreibung, in German when the project's Sprache flag is True and in English
' otherwise. A failed field does not stop the following ones, so one call can report several
' errors.
Partial Public Class Verformung

#Region "Properties"

    'lateralBoden

#End Region

#Region "speichern"

    ''' <summary>
    ''' Eingabedaten 1.Schicht
    ''' </summary>
    ''' <param name="EingabeForm"></param>
    ''' <remarks></remarks>
    Sub speichernBodenLateral1(ByVal EingabeForm As ProjektMaske)

        'Schleife
        For i = 0 To Me.bodenLateralMethode.Count - 1

            ' Runs once for each index from 0 to Count - 1, so an empty bodenLateralMethode saves
            ' nothing and reports nothing here; saving each row and reporting its errors is left
            ' to speichernBodenLateralZeile.
            Call speichernBodenLateralZeile(EingabeForm, i)

        Next

    End Sub

    ''' <summary>
    ''' Eingabedaten 2.Schicht
    ''' </summary>
    ''' <param name="EingabeForm"></param>
    ''' <remarks></remarks>
    Sub speichernBodenLateral2(ByVal EingabeForm As ProjektMaske)

        ' The language flag is read once and reused for all three checks: True selects the German
        ' text and False the English one. sprache and Sprache below name the same local variable,
        ' because Visual Basic names ignore case.
        Dim sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        'gPermanent Erdwiderstand
        If Input.speichernFormat2(Me.lateralGEO2Erdwiderstand, EingabeForm.TextBoxLT11) = False Then
            ' Exactly one of the two message lines runs for a failed field, since the flag is a
            ' Boolean; the same pair pattern repeats for every field below.
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'gVariable ständige Einwirkung
        If Input.speichernFormat2(Me.lateralGEO2StaendEinwirkung, EingabeForm.TextBoxLT12) = False Then
            ' All three fields of this group share this message text, so any change to the wording
            ' has to be made in each of the three pairs.
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'gVariable veränderliche Einwirkung
        If Input.speichernFormat2(Me.lateralGEO2unguenVeraendEinwirkung, EingabeForm.TextBoxLT13) = False Then
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The partial safety factor (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Eingabedaten 3.Schicht
    ''' </summary>
    ''' <param name="EingabeForm"></param>
    ''' <remarks></remarks>
    Sub speichernBodenLateral3(ByVal EingabeForm As ProjektMaske)

        ' Each method reads the language flag itself rather than receiving it, so the groups do
        ' not depend on one another and can be called separately.
        Dim sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        'Anfangskraft
        If Input.speichernFormat2(Me.Anfangskraft, EingabeForm.TextBoxLG21) = False Then
            ' Anfangskraft comes from TextBoxLG21, Inkrement from LG22 and Hebelarm from LG23; a
            ' failure in one of them still lets the next field be attempted.
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Die Anfangskraft wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The initial load was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Inkrement
        If Input.speichernFormat2(Me.Inkrement, EingabeForm.TextBoxLG22) = False Then
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Das Inkrement wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The increment was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Hebelarm
        If Input.speichernFormat2(Me.Hebelarm, EingabeForm.TextBoxLG23) = False Then
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Der Hebelarm wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The load eccentricity was not correctly saved!", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Eingabedaten 4.Schicht
    ''' </summary>
    ''' <param name="EingabeForm"></param>
    ''' <remarks></remarks>
    Sub speichernBodenLateral4(ByVal EingabeForm As ProjektMaske)

        ' The six stiffness-matrix fields are start, end and division values for the lateral load
        ' (H) and the moment (M), read from TextBoxLSF41 through LSF46.
        Dim sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        'Anfang der lateralen Last (Steifigkeitsmatrix)
        If Input.speichernFormat2(Me.HStart, EingabeForm.TextBoxLSF41) = False Then
            ' If the start value fails, the end and division fields are still attempted, and each
            ' failure produces its own message.
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Der Anfang der lateralen Last (Steifigkeitsmatrix) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The start of lateral load (Stiffness Matrix) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Anfang des Moments (Steifigkeitsmatrix)
        If Input.speichernFormat2(Me.MStart, EingabeForm.TextBoxLSF42) = False Then
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Der Anfang des Moments (Steifigkeitsmatrix) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The start of moment (Stiffness Matrix) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Ende der lateralen Last (Steifigkeitsmatrix)
        If Input.speichernFormat2(Me.HEnde, EingabeForm.TextBoxLSF43) = False Then
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Das Ende der lateralen Last (Steifigkeitsmatrix) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The end of lateral load (Stiffness Matrix) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Ende des Moments (Steifigkeitsmatrix)
        If Input.speichernFormat2(Me.MEnde, EingabeForm.TextBoxLSF44) = False Then
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Das Ende des Moments (Steifigkeitsmatrix) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The end of moment (Stiffness Matrix) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Unterteilung der lateralen Last (Steifigkeitsmatrix)
        If Input.speichernFormat2(Me.ΔHNum, EingabeForm.TextBoxLSF45) = False Then
            ' ΔHNum and ΔMNum are stored through the same speichernFormat2 call as the start and
            ' end values, with the same failure handling.
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Die Unterteilung der lateralen Last (Steifigkeitsmatrix) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The division of lateral load (Stiffness Matrix) was not correctly saved!", MsgBoxStyle.Critical)
        End If

        'Unterteilung des Moments (Steifigkeitsmatrix)
        If Input.speichernFormat2(Me.ΔMNum, EingabeForm.TextBoxLSF46) = False Then
            ' This is the last field of the group. The method then returns without a result, so a
            ' caller learns of failures only through the calls to AnalyseBeschreibung.
            If sprache Then Call Output.AnalyseBeschreibung(EingabeForm, "Die Unterteilung des Moments (Steifigkeitsmatrix) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            If Sprache = False Then Call Output.AnalyseBeschreibung(EingabeForm, "The division of moment (Stiffness Matrix) was not correctly saved!", MsgBoxStyle.Critical)
        End If

    End Sub

#End Region

End Class
