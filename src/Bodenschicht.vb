' Holds one soil-profile input set: seven parallel lists of doubles (one index per soil row),
' scalar scour settings, and an AxialeTragfaehigkeit and a Verformung object, and it checks the
' matching user input. ueberpruefenBoden1 walks every row index and hands each one to
' ueberpruefenBodenZeile. ueberpruefenBoden2 checks the scour text boxes on whichever of two input
' tabs is selected. A box that passes is rewritten in its reformatted form, and one that fails is
' reported and cleared. The class is marked Serializable, so its fields travel with serialized
' instances.
<Serializable()> _
Partial Public Class Bodenschicht
    ''' <summary>
    ''' Created fresh for each instance. The full constructor replaces both objects with the ones
    ''' passed in.
    ''' </summary>
    Public AxialeTragfaehigkeit As New AxialeTragfaehigkeit
    Public Verformung As New Verformung
    ':::::::::::::Eingabedaten::: 

    Public bodenOT As New List(Of Double)
    Public bodenUT As New List(Of Double)
    Public bodenS As New List(Of Double)
    Public bodenGamma As New List(Of Double)
    Public bodenPhi As New List(Of Double)
    Public bodenCukOben As New List(Of Double)
    Public bodenCukUnten As New List(Of Double)
    ''' <summary>
    ''' Scour and limit-depth values default to 0.0 and are set only by the full constructor. The
    ''' text-box checks in this class never write them.
    ''' </summary>
    Public bodenGlobalKolk As Double = 0.0
    Public bodenLokalKolk As Double = 0.0


    Public bodenGrenztiefe As Double = 0.0
    Public bodenKolkniveau As Boolean = True


    ''' <summary>
    ''' Seeds every list with a single NaN, so a new instance has one row of unset values and
    ''' bodenOT.Count is 1.
    ''' </summary>
    Public Sub New()
        bodenOT.Add(Double.NaN)
        bodenUT.Add(Double.NaN)
        bodenS.Add(Double.NaN)
        bodenGamma.Add(Double.NaN)
        bodenPhi.Add(Double.NaN)
        bodenCukOben.Add(Double.NaN)
        bodenCukUnten.Add(Double.NaN)
    End Sub
    Public Sub New(ByVal AxialeTragfaehigkeitNew As AxialeTragfaehigkeit, ByVal VerformungNew As Verformung, ByVal bodenOTNew As List(Of Double), ByVal bodenUTNew As List(Of Double), ByVal bodenSNew As List(Of Double), ByVal bodenGammaNew As List(Of Double), _
                   ByVal bodenPhiNew As List(Of Double), ByVal bodenCukObenNew As List(Of Double), ByVal bodenCukUntenNew As List(Of Double), ByVal bodenGlobalKolkNew As Double, ByVal bodenLokalKolkNew As Double, ByVal bodenGrenztiefeNew As Double, ByVal bodenKolkniveauNew As Boolean)
        ' Lists and objects are stored by reference, not copied, so later edits through the
        ' caller's references also change this instance.
        Me.AxialeTragfaehigkeit = AxialeTragfaehigkeitNew
        Me.Verformung = VerformungNew
        bodenOT = bodenOTNew
        bodenUT = bodenUTNew
        bodenS = bodenSNew
        bodenGamma = bodenGammaNew
        bodenPhi = bodenPhiNew
        bodenCukOben = bodenCukObenNew
        bodenCukUnten = bodenCukUntenNew
        bodenGlobalKolk = bodenGlobalKolkNew
        bodenLokalKolk = bodenLokalKolkNew
        bodenGrenztiefe = bodenGrenztiefeNew
        bodenKolkniveau = bodenKolkniveauNew
    End Sub
#Region "Subroutinen"

#Region "überprüfen"
    Sub ueberpruefenBoden1(ByVal EingabeForm As ProjektMaske)
        ' The row count comes from bodenOT alone. After the default constructor this loop runs
        ' once, for index 0.
        For ZeileInput As Integer = 0 To bodenOT.Count - 1 Step +1
            ueberpruefenBodenZeile(EingabeForm, ZeileInput)

        Next
    End Sub

    Sub ueberpruefenBoden2(ByVal EingabeForm As ProjektMaske)
        ' True selects the German message and False the English one, so each failed check below
        ' shows exactly one message.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Only the three boxes of the selected tab are checked. If neither input tab is selected,
        ' the method changes nothing.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
            ' A box that passes ueberpruefenFormat1 is replaced with ueberpruefenFormat2's result.
            ' A failing box gets a critical message and is emptied.
            If ueberpruefenFormat1(EingabeForm.TextBoxAB41.Text) Then
                EingabeForm.TextBoxAB41.Text = ueberpruefenFormat2(EingabeForm.TextBoxAB41.Text)
            Else
                If Sprache Then Call AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den globalen Kolk!", MsgBoxStyle.Critical)
                If Not Sprache Then Call AnalyseBeschreibung(EingabeForm, "Check the global scour!", MsgBoxStyle.Critical)
                EingabeForm.TextBoxAB41.Text = ""
            End If
            If ueberpruefenFormat1(EingabeForm.TextBoxAB42.Text) Then
                EingabeForm.TextBoxAB42.Text = ueberpruefenFormat2(EingabeForm.TextBoxAB42.Text)
            Else
                If Sprache Then Call AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Grenztiefe des Kolks!", MsgBoxStyle.Critical)
                If Not Sprache Then Call AnalyseBeschreibung(EingabeForm, "Check the limit depth of scour!", MsgBoxStyle.Critical)
                EingabeForm.TextBoxAB42.Text = ""
            End If
            If ueberpruefenFormat1(EingabeForm.TextBoxAB43.Text) Then
                EingabeForm.TextBoxAB43.Text = ueberpruefenFormat2(EingabeForm.TextBoxAB43.Text)
            Else
                If Sprache Then Call AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den lokalen Kolk!", MsgBoxStyle.Critical)
                If Not Sprache Then Call AnalyseBeschreibung(EingabeForm, "Check the local scour!", MsgBoxStyle.Critical)
                EingabeForm.TextBoxAB43.Text = ""
            End If
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            ' On this tab the boxes are not checked in numeric order: LK31 is the global scour,
            ' LK33 the limit depth and LK32 the local scour, as the messages show.
            If ueberpruefenFormat1(EingabeForm.TextBoxLK31.Text) Then
                EingabeForm.TextBoxLK31.Text = ueberpruefenFormat2(EingabeForm.TextBoxLK31.Text)
            Else
                If Sprache Then Call AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den globalen Kolk!", MsgBoxStyle.Critical)
                If Not Sprache Then Call AnalyseBeschreibung(EingabeForm, "Check the global scour!", MsgBoxStyle.Critical)
                EingabeForm.TextBoxLK31.Text = ""
            End If
            If ueberpruefenFormat1(EingabeForm.TextBoxLK33.Text) Then
                EingabeForm.TextBoxLK33.Text = ueberpruefenFormat2(EingabeForm.TextBoxLK33.Text)
            Else
                If Sprache Then Call AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Grenztiefe des Kolks!", MsgBoxStyle.Critical)
                If Not Sprache Then Call AnalyseBeschreibung(EingabeForm, "Check the limit depth of scour!", MsgBoxStyle.Critical)
                EingabeForm.TextBoxLK33.Text = ""
            End If
            If ueberpruefenFormat1(EingabeForm.TextBoxLK32.Text) Then
                EingabeForm.TextBoxLK32.Text = ueberpruefenFormat2(EingabeForm.TextBoxLK32.Text)
            Else
                If Sprache Then Call AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den lokalen Kolk!", MsgBoxStyle.Critical)
                If Not Sprache Then Call AnalyseBeschreibung(EingabeForm, "Check the local scour!", MsgBoxStyle.Critical)
                EingabeForm.TextBoxLK32.Text = ""
            End If
        End If
    End Sub
#End Region
#End Region
End Class
