''' <summary>
''' Serializable pair that holds a project's Eingabedaten and Berechnung objects, both set by the
''' constructor.
''' </summary>
<Serializable()>
Public Class Projekt
    Public Eingabedaten As Eingabedaten
    Public Berechnung As Berechnung

#Region "Konstruktor"
    Public Sub New(ByVal EingabedatenNew As Eingabedaten, ByVal BerechnungNew As Berechnung)
        Me.Eingabedaten = EingabedatenNew
        Me.Berechnung = BerechnungNew
    End Sub
#End Region

End Class
