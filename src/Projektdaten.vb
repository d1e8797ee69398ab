''' <summary>
''' Serializable record of one project's details, moved to and from the six text boxes of a
''' ProjektMaske form: speichernProjektdaten reads the boxes into the fields, and
''' aktualisierenProjektdaten writes the fields back, keeping the same box-to-field order.
''' </summary>
<Serializable()> Public Class Projektdaten
    Sub New()
        MyBase.New()
    End Sub
    Public Name As String = ""
    Public Nummer As String = ""
    Public Standort As String = ""
    ''' <summary>
    ''' Evaluated once per new instance, so the timestamp is the moment of construction, turned into
    ''' text in the current culture's date and time format.
    ''' </summary>
    Public Datum As String = Date.Today & " - " & TimeOfDay
    Public Bearbeiter As String = ""
    Public Kommentar As String = "SytaTia"
    ''' <summary>
    ''' No constructor or form method sets this, so it stays Nothing until assigned.
    ''' </summary>
    Public FileNameFullpath As String

    ''' <summary>
    ''' Field initializers run before this body, so the default Datum timestamp is computed and then
    ''' overwritten.
    ''' </summary>
    Sub New(ByVal NameNew As String, ByVal NummerNew As String, ByVal StandortNew As String, ByVal DatumNew As String, ByVal BearbeiterNew As String, ByVal KommentarNew As String)
        Name = NameNew
        Nummer = NummerNew
        Standort = StandortNew
        Datum = DatumNew
        Bearbeiter = BearbeiterNew
        Kommentar = KommentarNew
    End Sub

    Public Sub speichernProjektdaten(ByVal EingabeForm As ProjektMaske)
        Name = EingabeForm.TextBoxP1.Text
        Nummer = EingabeForm.TextBoxP2.Text
        Standort = EingabeForm.TextBoxP3.Text
        Datum = EingabeForm.TextBoxP4.Text
        Bearbeiter = EingabeForm.TextBoxP5.Text
        Kommentar = EingabeForm.TextBoxP6.Text
    End Sub

    Public Sub aktualisierenProjektdaten(ByVal EingabeForm As ProjektMaske)
        EingabeForm.TextBoxP1.Text = Name
        EingabeForm.TextBoxP2.Text = Nummer
        EingabeForm.TextBoxP3.Text = Standort
        EingabeForm.TextBoxP4.Text = Datum
        EingabeForm.TextBoxP5.Text = Bearbeiter
        EingabeForm.TextBoxP6.Text = Kommentar
    End Sub

End Class
