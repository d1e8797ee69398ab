' Copies values from the entry form into this class's axial capacity fields. speichernBodenAxial1
' saves the soil table row by row through speichernBodenAxialZeile. speichernBodenAxial2 and
' speichernBodenAxial3 pass single text boxes to speichernFormat2 or speichernFormat3. When a
' helper returns False, a critical message goes to AnalyseBeschreibung, in German or English. A
' failed field never stops the fields after it from being saved.
Imports System.Math

Imports SytaTia.Input
Imports SytaTia.Output

Partial Public Class AxialeTragfaehigkeit


#Region "Vorerkundung"


#Region "INPUT"



#End Region


    ''' <summary>
    ''' Saves each row of bodenAxialeMethode by passing its index to the row routine. If the list is
    ''' empty, Count - 1 is -1, so the loop body never runs and nothing is saved.
    ''' </summary>
    Public Sub speichernBodenAxial1(ByVal EingabeForm As ProjektMaske)
        Dim i As Integer
        For i = 0 To bodenAxialeMethode.Count - 1
            Call speichernBodenAxialZeile(EingabeForm, i)
        Next
    End Sub






#Region "Eingabe"

    ''' <summary>
    ''' Saves the general soil inputs: the clay residual value, CPT diameter, pile roughness and the
    ''' two end bearing reductions.
    ''' </summary>
    Public Sub speichernBodenAxial2(ByVal EingabeForm As ProjektMaske)

        ' The language flag is read once and used for every message. True selects the German text.
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Each check stands on its own, with no early exit. Three bad boxes therefore produce
        ' three separate messages, shown in the order of these checks.
        If Not speichernFormat2(tRest, EingabeForm.TextBoxAB13) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der Restwert (Ton) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The residual value (clay) was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        ' DiamCPT and Rauigkeit go through speichernFormat3, unlike the other fields here, which
        ' use speichernFormat2.
        If Not speichernFormat3(DiamCPT, EingabeForm.TextBoxAB11) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der CPT-Durchmesser wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The diameter CPT was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        If Not speichernFormat3(Rauigkeit, EingabeForm.TextBoxAB12) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Die Pfahl-Rauigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The roughness of pile was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        ' bodenTBSpitabmO and bodenTBSpitabmU report the same text. The message alone does not
        ' tell whether TextBoxAB21 or TextBoxAB22 failed.
        If Not speichernFormat2(bodenTBSpitabmO, EingabeForm.TextBoxAB21) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Die Spitzendruckabminderung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The reduction of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        If Not speichernFormat2(bodenTBSpitabmU, EingabeForm.TextBoxAB22) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Die Spitzendruckabminderung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The reduction of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Saves five partial safety factors, each from its own text box.
    ''' </summary>
    Public Sub speichernBodenAxial3(ByVal EingabeForm As ProjektMaske)
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' All five checks use the same message text, so a failure does not name the box it came
        ' from.
        If Not speichernFormat2(axialGEO2Druckpfahlwiderstand, EingabeForm.TextBoxAT11) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        ' TextBoxAT13 is checked before TextBoxAT12. Messages follow the order of these
        ' statements, not the box numbering.
        If Not speichernFormat2(axialGEO2StaendEinwirkung, EingabeForm.TextBoxAT13) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        If Not speichernFormat2(axialGEO2Zugpfahlwiderstand, EingabeForm.TextBoxAT12) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        If Not speichernFormat2(axialGEO2GuenstaendEinwirkung, EingabeForm.TextBoxAT14) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        ' This is the last factor saved. The method returns after this check whether or not any
        ' earlier save failed.
        If Not speichernFormat2(axialGEO2unguenVeraendEinwirkung, EingabeForm.TextBoxAT15) Then
            If sprache Then
                AnalyseBeschreibung(EingabeForm, "Der Teilsicherheitsbeiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The partial safety factor was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub


#End Region




#End Region



End Class
