' List-backed vector of doubles with a separate length counter. Most operations work element-wise
' and in place, looping over length. add and RemoveAt are the members that keep length equal to
' the list count. Operations that take a second vector read it by index up to this vector's
' length, so it needs at least as many elements. changeSign searches for sign changes, optionally
' only below a scour depth taken from the project input.
Imports System.Math

<System.Serializable()>
Public Class Vector
    Public a As New List(Of Double)
    ''' <summary>
    ''' Kept by hand rather than read from a, so code that changes a directly must also update
    ''' length.
    ''' </summary>
    Public length As Integer

#Region "Konstruktor"
    Public Sub New(ByVal row As Integer)
        length = row
        For i = 0 To row - 1
            a.Add(0)
        Next
    End Sub

    ''' <summary>
    ''' Copies each element, so the new vector does not share the caller's list.
    ''' </summary>
    Public Sub New(ByVal List As List(Of Double))
        length = List.Count
        For i = 0 To length - 1
            a.Add(List(i))
        Next
    End Sub
#End Region

#Region "Mathem.vector-funktionen"
    Public Function Count() As Integer
        Return length
    End Function

    Public Function getElement(ByVal i As Integer) As Double
        Return CDbl(a(i))
    End Function

    Public Function setElement(ByVal d As Double, ByVal i As Integer) As Boolean
        a(i) = d
        Return True
    End Function

    Public Sub add(ByVal Wert As Double)
        length = length + 1
        a.Add(Wert)
    End Sub
    Public Sub RemoveAt(ByVal Remove As Integer)
        length = length - 1
        a.RemoveAt(Remove)
    End Sub
    ''' <summary>
    '''     Addition mit einem Vektor (in diesem)
    ''' </summary>
    ''' <param name="vec">Vektor</param>
    Public Sub addVector(ByVal vec As Vector)
        For i = 0 To length - 1
            a(i) = CDbl(a(i)) + vec.getElement(i)
        Next
    End Sub
    ''' <summary>
    '''     Addition mit einer Konstante (in diesem)
    ''' </summary>
    ''' <param name="C">Konstante</param>
    Public Sub addConstante(ByVal C As Double)
        For i = 0 To length - 1
            a(i) = CDbl(a(i)) + C
        Next
    End Sub
    ''' <summary>
    '''     Subtraktion mit einem Vektor (in diesem)
    ''' </summary>
    ''' <param name="vec">Vektor</param>
    Public Sub subtractVector(ByVal vec As Vector)
        For i = 0 To length - 1
            a(i) = CDbl(a(i)) - vec.getElement(i)
        Next
    End Sub

    Public Sub divideVector(ByVal vec As Vector)
        For i = 0 To length - 1
            ' A zero element in vec gives an infinite or NaN entry here, not an exception, because
            ' this is Double division.
            a(i) = CDbl(a(i)) / vec.getElement(i)
        Next
    End Sub
    ''' <summary>
    '''     Multiplikation mit einem Vektor (in diesem)
    ''' </summary>
    ''' <param name="vec">Vektor</param>
    Public Sub multiplicationVector(ByVal vec As Vector)
        For i = 0 To length - 1
            a(i) = CDbl(a(i)) * vec.getElement(i)
        Next
    End Sub
    ''' <summary>
    '''     Multiplikation mit einer Konstante (in diesem)
    ''' </summary>
    ''' <param name="C">Konstante</param>
    Public Sub multiplicationConstante(ByVal C As Double)
        For i = 0 To length - 1
            a(i) = CDbl(a(i)) * C
        Next
    End Sub
    ''' <summary>
    '''     Potenz mit einer Konstante (in diesem)
    ''' </summary>
    ''' <param name="j">Konstante</param>
    Public Sub powerConstante(ByVal j As Double)
        For i = 0 To length - 1
            a(i) = CDbl(a(i)) ^ j
        Next
    End Sub
    ''' <summary>
    '''     Potenzierung dieses Vektors mit einem anderem Vektor
    ''' </summary>
    ''' <param name="vec">Vektor</param>
    Public Sub powerVector(ByVal vec As Vector)
        For i = 0 To length - 1
            a(i) = a(i) ^ vec.getElement(i)
        Next
    End Sub

    Public Sub accumulationVector()
        For i = 1 To length - 1
            ' Running sum in place: {1, 2, 3} becomes {1, 3, 6}.
            a(i) = a(i) + a(i - 1)
        Next
    End Sub
    Public Function accumulationFinal() As Double
        Dim Summation As Double = 0
        For i = 0 To length - 1
            ' Negative entries are skipped: {2, -1, 3} gives 5.
            If a(i) >= 0 Then
                Summation = a(i) + Summation
            End If
        Next
        Return Summation
    End Function
    ''' <summary>
    ''' Returns the first index i at or after temp where elements i and i + 1 differ in Math.Sign,
    ''' or length - 1 if none does. A zero next to a positive value counts as a change, since
    ''' Sign(0) is 0.
    ''' </summary>
    Public Function changeSign(ByVal temp As Integer, ByVal TiefeZVector As Vector) As Integer
        'Kolk
        Dim KolkEffekt As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt
        Dim GlobalKolk As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGlobalKolk
        Dim LokalKolk As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.bodenLokalKolk
        ' A start at or past the last pair has nothing to compare.
        If temp >= length - 1 Then Return length - 1
        For i = temp To length - 2
            ' With scour switched on, a change counts only where depth i exceeds global plus local
            ' scour: 1.5 plus 0.5 ignores depths up to 2.0.
            If KolkEffekt = True AndAlso TiefeZVector.getElement(i) > GlobalKolk + LokalKolk AndAlso Sign(getElement(i)) <> Sign(getElement(i + 1)) Then Return i
            If KolkEffekt = False AndAlso Sign(getElement(i)) <> Sign(getElement(i + 1)) Then Return i

        Next
        Return length - 1
    End Function
#End Region

#Region "Elementarfunktionen"
    Public Sub roundVector(ByVal Runden As Integer)
        'Vector runden
        For i = 0 To length - 1
            ' Math.Round rounds midpoints to even here: 2.5 with 0 digits gives 2.
            a(i) = Math.Round(a(i), Runden)
        Next
    End Sub
    Public Sub senVector()
        For i = 0 To length - 1
            ' Degrees are converted to radians first, so 90 becomes 1.
            a(i) = Sin(a(i) / 180 * PI)
        Next
    End Sub

    Public Sub tanVector()
        For i = 0 To length - 1
            a(i) = Tan(a(i) / 180 * PI)
        Next
    End Sub
    Public Sub lnVector()
        For i = 0 To length - 1
            ' Natural logarithm, so a zero entry becomes negative infinity.
            a(i) = Log(a(i))
        Next
    End Sub
    Public Sub invVector()
        For i = 0 To length - 1
            a(i) = 1 / a(i)
        Next
    End Sub
    Public Sub absVector()
        For i = 0 To length - 1
            a(i) = Abs(a(i))
        Next
    End Sub
    Public Sub MaxVector(ByVal B As Double)
        For i = 0 To length - 1
            ' Clamps from below: with B = 0, negative entries become 0.
            a(i) = Math.Max(a(i), B)
        Next
    End Sub
    ''' <summary>
    '''     Die Elemente dieses Vektors durch die Elemente des anderen ersetzen
    ''' </summary>
    ''' <param name="vec">Vektor</param>
    Public Sub replaceVector(ByVal vec As Vector)
        For i = 0 To length - 1
            a(i) = vec.getElement(i)
        Next
    End Sub
    Public Sub replaceVector(ByVal vec As Vector, ByVal Limit As Integer)
        ' Limit is the last index copied, inclusive: a Limit of 2 copies elements 0 to 2.
        For i = 0 To Limit
            a(i) = vec.getElement(i)
        Next
    End Sub
#End Region

#Region "Darstellung"
    Public Overrides Function ToString() As String
        Dim temp As String = ""
        For i = 0 To length - 1
            ' One element per line, each ending with CR LF.
            temp = temp & a(i).ToString & Chr(13) & Chr(10)
        Next
        Return temp
    End Function
#End Region

End Class
