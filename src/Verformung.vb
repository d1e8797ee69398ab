' Holds per-row numeric soil parameters as parallel lists, alongside scalar settings for partial
' factors, load stepping and load and moment ranges. It also checks the matching entry fields on a
' ProjektMaske form. Both constructors fill the lists and use NaN for values that are not yet
' known. The check methods share one pattern: each text box is tested with ueberpruefenFormat1. A
' box that passes is rewritten with ueberpruefenFormat2's result; one that fails gets a German or
' English message, chosen by the project's Sprache flag, and is then emptied.
' ueberpruefenBodenLateral1 passes the row checks to ueberpruefenBodenLateralZeile, and the other
' three methods check fixed groups of boxes.
<Serializable()> Partial Public Class Verformung
    ''' <summary>
    ''' Each boden list is indexed by row, so entry i of every list belongs to the same row, and the
    ''' fourteen lists are meant to change together. The parameterless constructor gives each list
    ''' one entry. The second constructor makes C1, C2, C3 and K0 as long as bodenLateralMethode,
    ''' while the other ten lists keep whatever length the caller passed.
    ''' </summary>
    Public bodenLateralMethode As New List(Of Double)
    Public bodenApiK As New List(Of Double)
    Public bodenEsref As New List(Of Double)
    Public bodenLambEsref As New List(Of Double)
    Public bodenG0ref As New List(Of Double)
    Public bodenLambG0ref As New List(Of Double)
    Public bodenPoisson As New List(Of Double)
    Public bodenPref As New List(Of Double)
    Public bodenEpsilon50 As New List(Of Double)
    Public bodenJ As New List(Of Double)
    Public bodenC1 As New List(Of Double)
    Public bodenC2 As New List(Of Double)
    Public bodenC3 As New List(Of Double)
    Public bodenK0 As New List(Of Double)
    ''' <summary>
    ''' These are scalar settings with their defaults. The parameterless constructor keeps every
    ''' default, while the second constructor overwrites all fifteen of them. By default the H range
    ''' and the M range each run from 0 to 100 with a Δ…Num of 1.
    ''' </summary>
    Public Balkenmodelle As Integer = 1
    Public belastungsart As String = "stat"
    Public GeschichteteBoden As Integer = 0
    Public lateralGEO2Erdwiderstand As Double = 1.4
    Public lateralGEO2StaendEinwirkung As Double = 1.35
    Public lateralGEO2unguenVeraendEinwirkung As Double = 1.5
    Public Anfangskraft As Double = 0.0#
    Public Inkrement As Double = 100.0#
    Public Hebelarm As Double = 0.0#
    Public HStart As Double = 0.0#
    Public HEnde As Double = 100.0#
    Public ΔHNum As Double = 1.0#
    Public MStart As Double = 0.0#
    Public MEnde As Double = 100.0#
    Public ΔMNum As Double = 1.0#

    '*******************************************************************************************************************************
    ' Konstruktor 1
    '*******************************************************************************************************************************
    Public Sub New()
        ' Creates exactly one row. Every per-row value starts as NaN except bodenPref, which
        ' starts at 100.0. NaN is unequal to every value, itself included, so code looking for
        ' unset entries must use Double.IsNaN, not a comparison with =.
        bodenLateralMethode.Add(Double.NaN)
        bodenApiK.Add(Double.NaN)
        bodenEsref.Add(Double.NaN)
        bodenLambEsref.Add(Double.NaN)
        bodenG0ref.Add(Double.NaN)
        bodenLambG0ref.Add(Double.NaN)
        bodenPoisson.Add(Double.NaN)
        bodenPref.Add(100.0)
        bodenEpsilon50.Add(Double.NaN)
        bodenJ.Add(Double.NaN)
        bodenC1.Add(Double.NaN)
        bodenC2.Add(Double.NaN)
        bodenC3.Add(Double.NaN)
        bodenK0.Add(Double.NaN)
    End Sub

    '*******************************************************************************************************************************
    ' Konstruktor 2
    '*******************************************************************************************************************************
    Public Sub New(ByVal bodenLateralMethodeNew As List(Of Double), ByVal bodenApiKNew As List(Of Double), ByVal bodenEsrefNew As List(Of Double), ByVal bodenLambEsrefNew As List(Of Double), ByVal bodenG0refNew As List(Of Double), ByVal bodenLambG0refNew As List(Of Double), ByVal bodenPoissonNew As List(Of Double), ByVal bodenPrefNew As List(Of Double), ByVal bodenEpsilon50New As List(Of Double), ByVal bodenJNew As List(Of Double), ByVal BalkenmodelleNew As Integer, ByVal belastungsartNew As String, ByVal GeschichteteBodenNew As Integer, ByVal lateralGEO2ErdwiderstandNew As Double, ByVal lateralGEO2StaendEinwirkungNew As Double, ByVal lateralGEO2unguenVeraendEinwirkungNew As Double, ByVal AnfangskraftNew As Double, ByVal InkrementNew As Double, ByVal HebelarmNew As Double, ByVal HStartNew As Double, ByVal HEndeNew As Double, ByVal ΔHNumNew As Double, ByVal MStartNew As Double, ByVal MEndeNew As Double, ByVal ΔMNumNew As Double)
        ' The lists are stored by reference, not copied, so later changes the caller makes to them
        ' show up here, and the other way round. bodenC1, bodenC2, bodenC3 and bodenK0 have no
        ' parameter. They get one NaN entry per row of bodenLateralMethode, so they hold as many
        ' rows as it does.
        bodenLateralMethode = bodenLateralMethodeNew
        bodenApiK = bodenApiKNew
        bodenEsref = bodenEsrefNew
        bodenLambEsref = bodenLambEsrefNew
        bodenG0ref = bodenG0refNew
        bodenLambG0ref = bodenLambG0refNew
        bodenPoisson = bodenPoissonNew
        bodenPref = bodenPrefNew
        bodenEpsilon50 = bodenEpsilon50New
        bodenJ = bodenJNew
        ' The loop appends to the lists the field initialisers just created, so each starts empty
        ' and ends with exactly bodenLateralMethode.Count entries. If bodenLateralMethodeNew is
        ' Nothing, reading .Count here throws a NullReferenceException.
        For zeile As Integer = 0 To bodenLateralMethode.Count - 1
            bodenC1.Add(Double.NaN)
            bodenC2.Add(Double.NaN)
            bodenC3.Add(Double.NaN)
            bodenK0.Add(Double.NaN)
        Next
        ' Scalars are taken over unchanged. No order between the start, end and step values is
        ' enforced here, so HStart may exceed HEnde.
        Me.Balkenmodelle = BalkenmodelleNew
        belastungsart = belastungsartNew
        GeschichteteBoden = GeschichteteBodenNew
        lateralGEO2Erdwiderstand = lateralGEO2ErdwiderstandNew
        lateralGEO2StaendEinwirkung = lateralGEO2StaendEinwirkungNew
        lateralGEO2unguenVeraendEinwirkung = lateralGEO2unguenVeraendEinwirkungNew
        Anfangskraft = AnfangskraftNew
        Inkrement = InkrementNew
        Hebelarm = HebelarmNew
        HStart = HStartNew
        HEnde = HEndeNew
        ΔHNum = ΔHNumNew
        MStart = MStartNew
        MEnde = MEndeNew
        ΔMNum = ΔMNumNew
    End Sub

    '*******************************************************************************************************************************************************
    ' Überprüfen ob die Einzelwerte Leer sind
    '*******************************************************************************************************************************************************
    Public Sub ueberpruefenBodenLateral1(ByVal EingabeForm As ProjektMaske)
        ' The row count comes from bodenLateralMethode alone, and rows are handed on in order from
        ' 0 upward. With zero rows the loop body never runs and nothing is checked.
        For zeile As Integer = 0 To bodenLateralMethode.Count - 1
            ueberpruefenBodenLateralZeile(EingabeForm, zeile)
        Next
    End Sub


    ''' <summary>
    ''' Checks the three boxes TextBoxLT11 to LT13, which share one message text. The method reads
    ''' and writes only the form and never assigns any field of this object.
    ''' </summary>
    Public Sub ueberpruefenBodenLateral2(ByVal EingabeForm As ProjektMaske)
        ' Sprache is read once per call from the global project data. True selects the German
        ' message and False the English one, and the same choice is used for every box in this
        ' call.
        Dim Sprache As Boolean = BerechnungsKlassen.Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        '-------------------------------------------------------------------------------------------------------------
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLT11.Text) = True Then
            EingabeForm.TextBoxLT11.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLT11.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie den Teilsicherheitsbeiwert (ULS-DIN 1054)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the partial safety factor (ULS-DIN 1054)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            ' The box is cleared only after the message, so the message is shown while the
            ' rejected entry is still in the box.
            EingabeForm.TextBoxLT11.Text = ""
        End If

        ' This box follows the same test, rewrite-or-clear steps as TextBoxLT11, independently of
        ' LT11's result.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLT12.Text) = True Then
            EingabeForm.TextBoxLT12.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLT12.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie den Teilsicherheitsbeiwert (ULS-DIN 1054)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the partial safety factor (ULS-DIN 1054)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLT12.Text = ""
        End If

        ' This is the third and last partial-factor box, handled like the two above.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLT13.Text) = True Then
            EingabeForm.TextBoxLT13.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLT13.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie den Teilsicherheitsbeiwert (ULS-DIN 1054)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the partial safety factor (ULS-DIN 1054)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLT13.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Checks TextBoxLG21 to LG23 with the same pattern. Unlike ueberpruefenBodenLateral2, each box
    ''' here has its own message, naming the initial load, the increment or the lever arm.
    ''' </summary>
    Public Sub ueberpruefenBodenLateral3(ByVal EingabeForm As ProjektMaske)
        ' As in the other check methods, this flag picks the message language for all three boxes.
        Dim Sprache As Boolean = BerechnungsKlassen.Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        '-------------------------------------------------------------------------------------------------------------
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLG21.Text) = True Then
            EingabeForm.TextBoxLG21.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLG21.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie die Anfangskraft!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the initial load!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            ' A rejected entry is replaced by an empty box, not by the earlier valid text. The
            ' Anfangskraft field of this object keeps its value, because this method writes only
            ' to the form.
            EingabeForm.TextBoxLG21.Text = ""
        End If

        ' The increment box is checked whether or not the initial-load box above passed.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLG22.Text) = True Then
            EingabeForm.TextBoxLG22.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLG22.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie das Inkrement!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the increment!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLG22.Text = ""
        End If

        ' This is the last box in the group. The method returns no result, so a caller can only
        ' see from the form's boxes whether anything was cleared.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLG23.Text) = True Then
            EingabeForm.TextBoxLG23.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLG23.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie den Hebelarm!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the load eccentricity!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLG23.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Checks six boxes, TextBoxLSF41 to LSF46, in numeric order. Odd numbers 41, 43 and 45 hold
    ''' the start, end and division of the lateral load, and even numbers 42, 44 and 46 hold the
    ''' same for the moment. Load and moment boxes therefore alternate, and so do their messages.
    ''' </summary>
    Public Sub ueberpruefenBodenLateral4(ByVal EingabeForm As ProjektMaske)
        ' One language choice serves all six messages in this call.
        Dim Sprache As Boolean = BerechnungsKlassen.Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        '-------------------------------------------------------------------------------------------------------------
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLSF41.Text) = True Then
            EingabeForm.TextBoxLSF41.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLSF41.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie den Anfang der lateralen Last (Steifigkeitsmatrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the start of lateral load (Stiffness Matrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLSF41.Text = ""
        End If

        ' This is the moment counterpart of TextBoxLSF41. It is checked even if LSF41 was just
        ' cleared.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLSF42.Text) = True Then
            EingabeForm.TextBoxLSF42.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLSF42.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie den Anfang des Moments (Steifigkeitsmatrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the start of moment (Stiffness Matrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLSF42.Text = ""
        End If

        ' Only the format of the end value is tested. Nothing here compares it with the start
        ' value in TextBoxLSF41.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLSF43.Text) = True Then
            EingabeForm.TextBoxLSF43.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLSF43.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie das Ende der lateralen Last (Steifigkeitsmatrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the end of lateral load (Stiffness Matrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLSF43.Text = ""
        End If

        ' The end of the moment range is checked without reference to its start in TextBoxLSF42.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLSF44.Text) = True Then
            EingabeForm.TextBoxLSF44.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLSF44.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie das Ende des Moments (Steifigkeitsmatrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the end of moment (Stiffness Matrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLSF44.Text = ""
        End If

        ' The division box for the lateral load goes through the same format test as the range
        ' limits. The test does not require a whole or positive number unless ueberpruefenFormat1
        ' itself does.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLSF45.Text) = True Then
            EingabeForm.TextBoxLSF45.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLSF45.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie die Unterteilung der lateralen Last (Steifigkeitsmatrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the division of lateral load (Stiffness Matrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLSF45.Text = ""
        End If

        ' This is the last box of the six. After it the method returns, whatever earlier boxes
        ' produced, and the values in the H and M fields of this object stay unchanged.
        If BerechnungsKlassen.Input.ueberpruefenFormat1(EingabeForm.TextBoxLSF46.Text) = True Then
            EingabeForm.TextBoxLSF46.Text = BerechnungsKlassen.Input.ueberpruefenFormat2(EingabeForm.TextBoxLSF46.Text)
        Else
            If Sprache = True Then
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Überprüfen Sie die Unterteilung des Moments (Steifigkeitsmatrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                BerechnungsKlassen.Output.AnalyseBeschreibung(EingabeForm, ("Check the division of moment (Stiffness Matrix)!"), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxLSF46.Text = ""
        End If

    End Sub

End Class
