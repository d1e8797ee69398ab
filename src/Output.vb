' Routes the project form's result tabs to the modules that fill them, and decides which input and
' result tab pages the form shows. MaskeOutputLaden reads the top-level TabControlProjekt
' selection and hands off to a per-page dispatcher. That dispatcher reads the page's own nested
' tab control and calls a leaf routine, which mostly runs a module's ...Sauber call before its
' ...Darstellung call. The single Try in MaskeOutputLaden catches failures from the whole chain
' and reports them through AnalyseBeschreibung. TabPageInShow and TabPageOutShow build the visible
' tab set from the flags in PROJEKTNEW.Eingabedaten.Berechnungsverfahren, and the two Loeschen
' routines take pages away. AnalyseBeschreibung and AnalyseBeschreibungAusfuehrung append to the
' run log, both in that data object and in TextBoxALP6, after moving onto the form's thread.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.Form
Imports ZedGraph
Module Output

    ''' <summary>
    ''' One Random for the whole program, reached through the module. .NET's Random is not
    ''' thread-safe, so code on the calculation thread and code on the form's thread must not draw
    ''' from it at the same moment without a lock.
    ''' </summary>
    Public RandomNumber As New Random

    ''' <summary>
    ''' Entry point for redrawing whatever result page is on screen. Each branch calls a dispatcher
    ''' that repeats the same test one level down on the page's nested tab control, so exactly one
    ''' leaf routine runs per call, or none. Every leaf and dispatcher below runs inside this Try,
    ''' so an exception anywhere in the chain ends here rather than reaching the form's event
    ''' handler.
    ''' </summary>
    Public Sub MaskeOutputLaden(ByVal EingabeForm As ProjektMaske)

        Try

            ' Tabs are matched by object identity with Is, not by name or index. Input pages and
            ' any page not listed fall through every branch, so selecting them redraws nothing and
            ' raises nothing.
            If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1 Then
                MaskeOutputLadenTabPageAXIOUTPUT1(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT2 Then
                MaskeOutputLadenTabPageAXIOUTPUT2(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT3 Then
                MaskeOutputLadenTabPageAXIOUTPUT3(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT4 Then
                MaskeOutputLadenTabPageAXIOUTPUT4(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT5 Then
                MaskeOutputLadenTabPageAXIOUTPUT5(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT1 Then
                MaskeOutputLadenTabPageLATOUTPUT1(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT2 Then
                MaskeOutputLadenTabPageLATOUTPUT2(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT3 Then
                MaskeOutputLadenTabPageLATOUTPUT3(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT4 Then
                MaskeOutputLadenTabPageLATOUTPUT4(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT5 Then
                MaskeOutputLadenTabPageLATOUTPUT5(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT6 Then
                MaskeOutputLadenTabPageLATOUTPUT6(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT7 Then
                MaskeOutputLadenTabPageLATOUTPUT7(EingabeForm)
            ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageOUTPUT1 Then
                MaskeOutputLadenTabPageOUTPUT1(EingabeForm)
            End If

        Catch ex As Exception

            ' Sprache picks the message language: True gives the German text, anything else the
            ' English one. The message box and the log entry both come from AnalyseBeschreibung,
            ' so this path also blocks until the user closes the box.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                Call AnalyseBeschreibung(EingabeForm, "Ein Fehler ist bei Grafikdarstellung aufgetreten!", MsgBoxStyle.Critical)
            Else
                Call AnalyseBeschreibung(EingabeForm, "An error has occurred in graphics display!", MsgBoxStyle.Critical)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Five sub-tabs, all leading to the same pair of calls, so the nested selection only decides
    ''' whether anything is drawn at all. None of the dispatchers has its own Try, so calling one
    ''' directly instead of through MaskeOutputLaden lets its exceptions reach the caller.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT1(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlAxialeTragfaehigkeit.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1_1 Then
            MaskeOutputLadenTabPageAXIOUTPUT1_1(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragfaehigkeit.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1_2 Then
            MaskeOutputLadenTabPageAXIOUTPUT1_2(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragfaehigkeit.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1_3 Then
            MaskeOutputLadenTabPageAXIOUTPUT1_3(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragfaehigkeit.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1_4 Then
            MaskeOutputLadenTabPageAXIOUTPUT1_4(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragfaehigkeit.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1_5 Then
            MaskeOutputLadenTabPageAXIOUTPUT1_5(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' The ...Sauber call always comes first and the ...Darstellung call second, the order every
    ''' leaf in this module keeps where both exist. Unlike most modules here, this pair takes no
    ''' NummerGrafik argument.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT1_1(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitOut.projektAxialTragfaehigkeitSauber(EingabeForm)
        Call AxialTragfaehigkeitOut.AxialeTragfaehigkeitErgebnisDarstellung(EingabeForm)


    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT1_2(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitOut.projektAxialTragfaehigkeitSauber(EingabeForm)
        Call AxialTragfaehigkeitOut.AxialeTragfaehigkeitErgebnisDarstellung(EingabeForm)

    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT1_3(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitOut.projektAxialTragfaehigkeitSauber(EingabeForm)
        Call AxialTragfaehigkeitOut.AxialeTragfaehigkeitErgebnisDarstellung(EingabeForm)

    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT1_4(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitOut.projektAxialTragfaehigkeitSauber(EingabeForm)
        Call AxialTragfaehigkeitOut.AxialeTragfaehigkeitErgebnisDarstellung(EingabeForm)
    End Sub


    Public Sub MaskeOutputLadenTabPageAXIOUTPUT1_5(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitOut.projektAxialTragfaehigkeitSauber(EingabeForm)
        Call AxialTragfaehigkeitOut.AxialeTragfaehigkeitErgebnisDarstellung(EingabeForm)
    End Sub

    ''' <summary>
    ''' Four sub-tabs. The first draws through TragAbmindErgebnisDarstellung. The other three share
    ''' TragAbmindErgebnisTabelleDarstellung with the module's current NummerGrafikAxialTragAbmind.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT2(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlAxialeTragAbminderung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT2_1 Then
            MaskeOutputLadenTabPageAXIOUTPUT2_1(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragAbminderung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT2_2 Then
            MaskeOutputLadenTabPageAXIOUTPUT2_2(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragAbminderung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT2_3 Then
            MaskeOutputLadenTabPageAXIOUTPUT2_3(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeTragAbminderung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT2_4 Then
            MaskeOutputLadenTabPageAXIOUTPUT2_4(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Only this sub-tab of the group uses TragAbmindErgebnisDarstellung, and it passes no index.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT2_1(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitAbminderungOut.projektAxialTragfaehigkeitAbminderungSauber(EingabeForm)
        Call AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisDarstellung(EingabeForm)


    End Sub

    ''' <summary>
    ''' Sub-tabs 2_2, 2_3 and 2_4 make identical calls. The index passed is read from the module at
    ''' call time, so whatever value AxialTragfaehigkeitAbminderungOut holds then decides what is
    ''' drawn.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT2_2(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitAbminderungOut.projektAxialTragfaehigkeitAbminderungSauber(EingabeForm)
        Call AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisTabelleDarstellung(EingabeForm, AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind)


    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT2_3(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitAbminderungOut.projektAxialTragfaehigkeitAbminderungSauber(EingabeForm)
        Call AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisTabelleDarstellung(EingabeForm, AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind)

    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT2_4(ByVal EingabeForm As ProjektMaske)
        Call AxialTragfaehigkeitAbminderungOut.projektAxialTragfaehigkeitAbminderungSauber(EingabeForm)
        Call AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisTabelleDarstellung(EingabeForm, AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind)

    End Sub

    ''' <summary>
    ''' This group has a single nested page, so any other selection in TabControlAxiGrenzzustand
    ''' draws nothing.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT3(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlAxiGrenzzustand.SelectedTab Is EingabeForm.TabPageAXIOUTPUT3_1 Then
            MaskeOutputLadenTabPageAXIOUTPUT3_1(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Passes AxialGrenzzustandOut's own NummerGrafikAxialGrenzzustand back into it, after its
    ''' ...Sauber call.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT3_1(ByVal EingabeForm As ProjektMaske)
        Call AxialGrenzzustandOut.projektAxialGrenzzustandSauber(EingabeForm)
        Call AxialGrenzzustandOut.AxialeGrenzzustandErgebnisDarstellung(EingabeForm, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)


    End Sub


    ''' <summary>
    ''' Four sub-tabs, each making the same reset-then-draw pair with NummerGrafikAxialVerformung.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT4(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlAxialeVerformung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT4_1 Then
            MaskeOutputLadenTabPageAXIOUTPUT4_1(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeVerformung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT4_2 Then
            MaskeOutputLadenTabPageAXIOUTPUT4_2(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeVerformung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT4_3 Then
            MaskeOutputLadenTabPageAXIOUTPUT4_3(EingabeForm)
        ElseIf EingabeForm.TabControlAxialeVerformung.SelectedTab Is EingabeForm.TabPageAXIOUTPUT4_4 Then
            MaskeOutputLadenTabPageAXIOUTPUT4_4(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' The index passed is the value NummerGrafikAxialVerformung holds when this line runs.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT4_1(ByVal EingabeForm As ProjektMaske)
        Call AxialVerformungOut.projektAxialVerformungSauber(EingabeForm)
        Call AxialVerformungOut.AxialeVerformungErgebnisDarstellung(EingabeForm, AxialVerformungOut.NummerGrafikAxialVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT4_2(ByVal EingabeForm As ProjektMaske)
        Call AxialVerformungOut.projektAxialVerformungSauber(EingabeForm)
        Call AxialVerformungOut.AxialeVerformungErgebnisDarstellung(EingabeForm, AxialVerformungOut.NummerGrafikAxialVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT4_3(ByVal EingabeForm As ProjektMaske)
        Call AxialVerformungOut.projektAxialVerformungSauber(EingabeForm)
        Call AxialVerformungOut.AxialeVerformungErgebnisDarstellung(EingabeForm, AxialVerformungOut.NummerGrafikAxialVerformung)
    End Sub

    Public Sub MaskeOutputLadenTabPageAXIOUTPUT4_4(ByVal EingabeForm As ProjektMaske)
        Call AxialVerformungOut.projektAxialVerformungSauber(EingabeForm)
        Call AxialVerformungOut.AxialeVerformungErgebnisDarstellung(EingabeForm, AxialVerformungOut.NummerGrafikAxialVerformung)
    End Sub

    ''' <summary>
    ''' Unlike most groups, the two sub-tabs here use different routines: 5_1 the TZ pair and 5_2
    ''' the QZ pair of Axialtz_Qz_KurvenOut. After drawing, the page itself is selected.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT5(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlTZQZKurven.SelectedTab Is EingabeForm.TabPageAXIOUTPUT5_1 Then
            MaskeOutputLadenTabPageAXIOUTPUT5_1(EingabeForm)
            ' The page is selected only after its content has been drawn, so it takes focus with
            ' the new content already in place.
            EingabeForm.TabPageAXIOUTPUT5_1.Select()
        ElseIf EingabeForm.TabControlTZQZKurven.SelectedTab Is EingabeForm.TabPageAXIOUTPUT5_2 Then
            MaskeOutputLadenTabPageAXIOUTPUT5_2(EingabeForm)
            EingabeForm.TabPageAXIOUTPUT5_2.Select()

        End If
    End Sub

    ''' <summary>
    ''' Uses the TZ-specific reset and draw with NummerGrafikTZKurven. The QZ page has its own
    ''' reset, so drawing one kind does not run the other's reset.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT5_1(ByVal EingabeForm As ProjektMaske)

        Call Axialtz_Qz_KurvenOut.projektTZKurvenSauber(EingabeForm)
        Call Axialtz_Qz_KurvenOut.TZKurvenErgebnisDarstellung(EingabeForm, Axialtz_Qz_KurvenOut.NummerGrafikTZKurven)

    End Sub

    ''' <summary>
    ''' QZ counterpart of the routine above, with NummerGrafikQZKurven.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageAXIOUTPUT5_2(ByVal EingabeForm As ProjektMaske)

        Call Axialtz_Qz_KurvenOut.projektQZKurvenSauber(EingabeForm)
        Call Axialtz_Qz_KurvenOut.QZKurvenErgebnisDarstellung(EingabeForm, Axialtz_Qz_KurvenOut.NummerGrafikQZKurven)

    End Sub



    ''' <summary>
    ''' Ten sub-tabs. The first nine make the same three calls; only 1_10 goes to a different
    ''' module.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT1(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_1 Then
            MaskeOutputLadenTabPageLATOUTPUT1_1(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_2 Then
            MaskeOutputLadenTabPageLATOUTPUT1_2(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_3 Then
            MaskeOutputLadenTabPageLATOUTPUT1_3(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_4 Then
            MaskeOutputLadenTabPageLATOUTPUT1_4(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_5 Then
            MaskeOutputLadenTabPageLATOUTPUT1_5(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_6 Then
            MaskeOutputLadenTabPageLATOUTPUT1_6(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_7 Then
            MaskeOutputLadenTabPageLATOUTPUT1_7(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_8 Then
            MaskeOutputLadenTabPageLATOUTPUT1_8(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_9 Then
            MaskeOutputLadenTabPageLATOUTPUT1_9(EingabeForm)
        ElseIf EingabeForm.TabControlLateraleVerformung.SelectedTab Is EingabeForm.TabPageLATOUTPUT1_10 Then
            MaskeOutputLadenTabPageLATOUTPUT1_10(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Three calls share one index. LateralLastOut receives LateralVerformungOut's
    ''' NummerGrafikLateralVerformung, not a number of its own, so both drawings follow the index
    ''' held in LateralVerformungOut. Only LateralVerformungOut's ...Sauber call runs before them.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_1(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        ' If LateralVerformungOut's index changes, the drawing here changes with it, because
        ' LateralLastOut gets no index of its own.
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_2(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_3(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_4(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_5(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_6(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_7(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_8(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_9(ByVal EingabeForm As ProjektMaske)
        Call LateralVerformungOut.projektLateralVerformungSauber(EingabeForm)
        Call LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
        Call LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
    End Sub

    ''' <summary>
    ''' Resets and draws through LateralAusgabeTabelleOut, yet still passes LateralVerformungOut's
    ''' index, so this page follows the same number as sub-tabs 1_1 to 1_9.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT1_10(ByVal EingabeForm As ProjektMaske)
        Call LateralAusgabeTabelleOut.projektAusgabeTabelleThiekenSauber(EingabeForm)
        Call LateralAusgabeTabelleOut.AusgabeTabelleThiekenDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
    End Sub

    ''' <summary>
    ''' Single nested page; any other selection in TabControlPYKurven draws nothing.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT2(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlPYKurven.SelectedTab Is EingabeForm.TabPageLATOUTPUT2_1 Then
            MaskeOutputLadenTabPageLATOUTPUT2_1(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Draws with NummerGrafikPYKurven after the module's reset call, then selects the page.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT2_1(ByVal EingabeForm As ProjektMaske)

        Call LateralPY_KurvenOut.projektPYKurvenSauber(EingabeForm)
        Call LateralPY_KurvenOut.PYKurvenErgebnisDarstellung(EingabeForm, LateralPY_KurvenOut.NummerGrafikPYKurven)
        ' As with the TZ/QZ group, the select follows the drawing. Here it sits inside the leaf
        ' rather than the dispatcher.
        EingabeForm.TabPageLATOUTPUT2_1.Select()

    End Sub


    ''' <summary>
    ''' Single nested page in TabControlLatGrenzzustand.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT3(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlLatGrenzzustand.SelectedTab Is EingabeForm.TabPageLATOUTPUT3_1 Then
            MaskeOutputLadenTabPageLATOUTPUT3_1(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Reset, then draw with LateralGrenzzustandOut's NummerGrafikLateralGrenzzustand.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT3_1(ByVal EingabeForm As ProjektMaske)
        Call LateralGrenzzustandOut.projektLateralGrenzzustandSauber(EingabeForm)
        Call LateralGrenzzustandOut.LateralGrenzzustandErgebnisDarstellung(EingabeForm, LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand)

    End Sub


    ''' <summary>
    ''' Two sub-tabs with identical calls.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT4(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlErfEinbindelaenge.SelectedTab Is EingabeForm.TabPageLATOUTPUT4_1 Then
            MaskeOutputLadenTabPageLATOUTPUT4_1(EingabeForm)
        ElseIf EingabeForm.TabControlErfEinbindelaenge.SelectedTab Is EingabeForm.TabPageLATOUTPUT4_2 Then
            MaskeOutputLadenTabPageLATOUTPUT4_2(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Reset, then draw with NummerGrafikPfahlkopfverdrehung. Sub-tab 4_2 repeats exactly this.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT4_1(ByVal EingabeForm As ProjektMaske)
        Call LateralPfahlkopfverdrehungOut.projektPfahlkopfverdrehungSauber(EingabeForm)
        Call LateralPfahlkopfverdrehungOut.PfahlkopfverdrehungErgebnisDarstellung(EingabeForm, LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung)


    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT4_2(ByVal EingabeForm As ProjektMaske)
        Call LateralPfahlkopfverdrehungOut.projektPfahlkopfverdrehungSauber(EingabeForm)
        Call LateralPfahlkopfverdrehungOut.PfahlkopfverdrehungErgebnisDarstellung(EingabeForm, LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung)
    End Sub

    ''' <summary>
    ''' Two sub-tabs with identical calls to LateralGrenzLastOut, which takes no index.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT5(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlLateralGrenzlast.SelectedTab Is EingabeForm.TabPageLATOUTPUT5_1 Then
            MaskeOutputLadenTabPageLATOUTPUT5_1(EingabeForm)
        ElseIf EingabeForm.TabControlLateralGrenzlast.SelectedTab Is EingabeForm.TabPageLATOUTPUT5_2 Then
            MaskeOutputLadenTabPageLATOUTPUT5_2(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Reset, then draw; 5_2 repeats exactly this pair.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT5_1(ByVal EingabeForm As ProjektMaske)
        Call LateralGrenzLastOut.projektLateralGrenzlastSauber(EingabeForm)
        Call LateralGrenzLastOut.LateralGrenzlastErgebnisDarstellung(EingabeForm)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT5_2(ByVal EingabeForm As ProjektMaske)
        Call LateralGrenzLastOut.projektLateralGrenzlastSauber(EingabeForm)
        Call LateralGrenzLastOut.LateralGrenzlastErgebnisDarstellung(EingabeForm)


    End Sub

    ''' <summary>
    ''' Seven sub-tabs, all making the same reset-and-draw pair of
    ''' LateralSteifigkeitsmatrixSingleOut, with no index.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT6(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_1 Then
            MaskeOutputLadenTabPageLATOUTPUT6_1(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_2 Then
            MaskeOutputLadenTabPageLATOUTPUT6_2(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_3 Then
            MaskeOutputLadenTabPageLATOUTPUT6_3(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_4 Then
            MaskeOutputLadenTabPageLATOUTPUT6_4(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_5 Then
            MaskeOutputLadenTabPageLATOUTPUT6_5(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_6 Then
            MaskeOutputLadenTabPageLATOUTPUT6_6(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixSingle.SelectedTab Is EingabeForm.TabPageLATOUTPUT6_7 Then
            MaskeOutputLadenTabPageLATOUTPUT6_7(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Every 6_x leaf makes this same pair, so adding a sub-tab means adding one more branch and
    ''' one more copy of these two lines.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_1(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_2(ByVal EingabeForm As ProjektMaske)

        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_3(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_4(ByVal EingabeForm As ProjektMaske)

        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_5(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_6(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT6_7(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixSingleOut.projektLateralSteifigkeitsmatrixSingleSauber(EingabeForm)
        Call LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
    End Sub

    ''' <summary>
    ''' Four sub-tabs, each with its own routine in LateralSteifigkeitsmatrixFeldOut: K22, K23, K32
    ''' and K33 in that order of pages.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT7(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlSteifigkeitsmatrixFeld.SelectedTab Is EingabeForm.TabPageLATOUTPUT7_1 Then
            MaskeOutputLadenTabPageLATOUTPUT7_1(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixFeld.SelectedTab Is EingabeForm.TabPageLATOUTPUT7_2 Then
            MaskeOutputLadenTabPageLATOUTPUT7_2(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixFeld.SelectedTab Is EingabeForm.TabPageLATOUTPUT7_3 Then
            MaskeOutputLadenTabPageLATOUTPUT7_3(EingabeForm)
        ElseIf EingabeForm.TabControlSteifigkeitsmatrixFeld.SelectedTab Is EingabeForm.TabPageLATOUTPUT7_4 Then
            MaskeOutputLadenTabPageLATOUTPUT7_4(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' The only leaves in this module with no ...Sauber call before drawing; each 7_x routine is
    ''' called alone.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageLATOUTPUT7_1(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixFeldOut.LateralSteifigkeitsmatrixFeldK22ErgebnisDarstellung(EingabeForm)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT7_2(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixFeldOut.LateralSteifigkeitsmatrixFeldK23ErgebnisDarstellung(EingabeForm)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT7_3(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixFeldOut.LateralSteifigkeitsmatrixFeldK32ErgebnisDarstellung(EingabeForm)

    End Sub

    Public Sub MaskeOutputLadenTabPageLATOUTPUT7_4(ByVal EingabeForm As ProjektMaske)
        Call LateralSteifigkeitsmatrixFeldOut.LateralSteifigkeitsmatrixFeldK33ErgebnisDarstellung(EingabeForm)

    End Sub


    ''' <summary>
    ''' Single nested page in TabControlWirkVert.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageOUTPUT1(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlWirkVert.SelectedTab Is EingabeForm.TabPageOUTPUT1_1 Then
            MaskeOutputLadenTabPageOUTPUT1_1(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Reset, then draw through WirsameVertikalSpannungOut; both calls take only the form.
    ''' </summary>
    Public Sub MaskeOutputLadenTabPageOUTPUT1_1(ByVal EingabeForm As ProjektMaske)
        Call WirsameVertikalSpannungOut.WirsameVertikalSpannungSauber(EingabeForm)
        Call WirsameVertikalSpannungOut.WirksameVertikalspannungDarstellung(EingabeForm)
    End Sub

    ''' <summary>
    ''' Strips the project tab control back to TabPageINPUT1 by removing input pages 2 to 7. INPUT1
    ''' is never removed here. The output pages are handled separately by TabPageOutLoeschen.
    ''' </summary>
    Public Sub TabPageInLoeschen(ByVal Eingabeform As ProjektMaske)
        ' The selection moves to INPUT1 before any removal, so the page being removed is never the
        ' one on screen.
        Eingabeform.TabControlProjekt.SelectedTab = Eingabeform.TabPageINPUT1
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageINPUT2)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageINPUT3)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageINPUT4)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageINPUT5)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageINPUT6)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageINPUT7)

    End Sub
    ''' <summary>
    ''' Removes all thirteen result pages: AXIOUTPUT1 to 5, LATOUTPUT1 to 7 and OUTPUT1. Unlike
    ''' TabPageInLoeschen, it leaves the selection as it is.
    ''' </summary>
    Public Sub TabPageOutLoeschen(ByVal Eingabeform As ProjektMaske)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageAXIOUTPUT1)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageAXIOUTPUT2)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageAXIOUTPUT3)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageAXIOUTPUT4)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageAXIOUTPUT5)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT1)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT2)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT3)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT4)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT5)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT6)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageLATOUTPUT7)
        Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)

    End Sub

    ''' <summary>
    ''' Adds input pages 2 to 7 according to the chosen calculations, in that fixed order. Each page
    ''' sits in exactly one If, so it is added at most once per call even when several of its flags
    ''' are true. Nothing is removed here, so TabPageInLoeschen is what resets the set between
    ''' calls.
    ''' </summary>
    Public Sub TabPageInShow(ByVal Eingabeform As ProjektMaske)

        ' Example: with only axialNachweisGEO2 set, INPUT2 is added here and INPUT5 further down;
        ' no other input page is added.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageINPUT2)
        End If

        ' Any one of the eight lateral flags is enough for INPUT3. Or evaluates every operand,
        ' which costs nothing here because they are plain flag reads.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True _
            Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True _
            Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast = True _
            Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle = True _
            Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageINPUT3)
        End If
        ' INPUT4 is shared by one axial flag and two lateral ones.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True _
            Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageINPUT4)
        End If
        ' Both verification flags lead to INPUT5, and the same two flags also add INPUT2 or INPUT3
        ' above.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageINPUT5)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageINPUT6)
        End If
        ' TZKurven and QZKurven add no input page in this routine; only the result pages react to
        ' them.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageINPUT7)
        End If
    End Sub

    ''' <summary>
    ''' Adds result pages in the fixed order AXIOUTPUT1 to 5, then LATOUTPUT1 to 7. After each one
    ''' added, OUTPUT1 is removed and added again so that it stays last. Example with
    ''' axialeTragfaehigkeit and PYKurven set: AXI1 then OUT1; LAT2 lands after OUT1; OUT1 is moved
    ''' behind it, ending as AXI1, LAT2, OUT1. If no flag is set, OUTPUT1 is not added at all.
    ''' </summary>
    Public Sub TabPageOutShow(ByVal Eingabeform As ProjektMaske)


        ' This block and every block below repeat the same three steps, so a new result page must
        ' follow the same pattern or it will sit after OUTPUT1.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageAXIOUTPUT1)
            'OUTPUT1LÖSCHEN UND NEU SETZEN DAMIT outputTAB GANZ AM ENDE STEHT
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)

        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageAXIOUTPUT2)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageAXIOUTPUT3)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        ' One page serves both axialeVerformung and axialeLast, so it is added once even if both
        ' are set.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageAXIOUTPUT4)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        ' One page holds both curve kinds; which one is drawn depends on its nested selection,
        ' handled in MaskeOutputLadenTabPageAXIOUTPUT5.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageAXIOUTPUT5)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If

        ' Either lateral flag brings in LATOUTPUT1, whose ten sub-tabs are dispatched in
        ' MaskeOutputLadenTabPageLATOUTPUT1.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT2)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT3)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT4)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT5)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        ' The single-pile stiffness page (LATOUTPUT6) and the field page (LATOUTPUT7) depend on
        ' separate flags and can both appear.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT6)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True Then
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageLATOUTPUT7)
            Eingabeform.TabControlProjekt.TabPages.Remove(Eingabeform.TabPageOUTPUT1)
            Eingabeform.TabControlProjekt.TabPages.Add(Eingabeform.TabPageOUTPUT1)
        End If

    End Sub

    ''' <summary>
    ''' Adds a time-stamped entry to the run log and then shows the text in a message box with the
    ''' given style. The log entry is written before the box opens, so it is already in TextBoxALP6
    ''' while the user reads the message.
    ''' </summary>
    Public Sub AnalyseBeschreibung(ByVal Eingabeform As ProjektMaske, ByVal BeschreibungText As String, ByVal MsgBoxStyle As Microsoft.VisualBasic.MsgBoxStyle)
        ' As in AnalyseBeschreibungAusfuehrung: a calculation thread, cancelled or ending, writes
        ' the box on the form's thread, which paints and edits it meanwhile.
        If Eingabeform.InvokeRequired Then
            ' Control.Invoke waits until the delegate has finished on the form's thread. A calling
            ' background thread therefore stays blocked until the user closes the message box.
            Eingabeform.Invoke(New Action(Of ProjektMaske, String, Microsoft.VisualBasic.MsgBoxStyle)(AddressOf AnalyseBeschreibung), Eingabeform, BeschreibungText, MsgBoxStyle)
            Return
        End If

        ' With no project loaded, neither log is written, but the message box still appears.
        If PROJEKTNEW IsNot Nothing Then
            ' Each entry has the form "text = <current date and time>" followed by CRLF. The date
            ' is turned into text in the current culture's default format.
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Berechnungsbeschreibung = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Berechnungsbeschreibung & BeschreibungText & " = " & DateTime.Now & vbCrLf

            ' The entry is appended at the end, wherever the caret is. Assigning Text resets the
            ' selection, so the next line moves the caret to the end before scrolling.
            Eingabeform.TextBoxALP6.Text &= BeschreibungText & " = " & DateTime.Now & vbCrLf
            Eingabeform.TextBoxALP6.Select(Eingabeform.TextBoxALP6.Text.Length, 0)
            Eingabeform.TextBoxALP6.ScrollToCaret()
            ' Refresh repaints at once, so the new line is visible before MsgBox opens its modal
            ' box.
            Eingabeform.TextBoxALP6.Refresh()
        End If
        ' MsgBox is modal on the form's thread, so execution here resumes only after the user
        ' answers.
        MsgBox(BeschreibungText, MsgBoxStyle)

    End Sub

    ''' <summary>
    ''' Appends text to the run log exactly as given, with no time stamp, no " = " and no line
    ''' break, and shows no message box. Callers must put their own line breaks in BeschreibungText,
    ''' or consecutive entries run together on one line.
    ''' </summary>
    Public Sub AnalyseBeschreibungAusfuehrung(ByVal Eingabeform As ProjektMaske, ByVal BeschreibungText As String)
        ' The calculation thread writes here; scrolling the box off the form's thread hangs Mono.
        If Eingabeform.InvokeRequired Then
            Eingabeform.Invoke(New Action(Of ProjektMaske, String)(AddressOf AnalyseBeschreibungAusfuehrung), Eingabeform, BeschreibungText)
            Return
        End If

        ' Only the stored log depends on PROJEKTNEW. The box below is written even when no project
        ' is loaded, unlike in AnalyseBeschreibung.
        If PROJEKTNEW IsNot Nothing Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Berechnungsbeschreibung = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Berechnungsbeschreibung & BeschreibungText
        End If

        ' Appending through Text &= replaces the whole content, so the caret is then moved to the
        ' new end before scrolling, as in AnalyseBeschreibung.
        Eingabeform.TextBoxALP6.Text &= BeschreibungText
        Eingabeform.TextBoxALP6.Select(Eingabeform.TextBoxALP6.Text.Length, 0)
        Eingabeform.TextBoxALP6.ScrollToCaret()
        ' The repaint is immediate, so progress lines appear while a long calculation is still
        ' running.
        Eingabeform.TextBoxALP6.Refresh()


    End Sub

End Module
