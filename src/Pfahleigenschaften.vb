' Turns the material table into one value set per pile section. For each section, the material
' number stored in Pfahlsektion picks a row of PfahlMaterial, and that row's E, Poisson's ratio,
' unit weight and shear modulus are copied into this class's lists, indexed by section.
Imports System.Math

<Serializable()> Public Class Pfahleigenschaften

    Public pfahlE As New List(Of Double)              ' [kN/cm²]
    Public pfahlV As New List(Of Double)              ' [-]
    Public pfahlW As New List(Of Double)              ' [kN/m³]
    Public pfahlG As New List(Of Double)              ' [kN/cm²]

    Public Pfahlsektion As Pfahlsektion
    Public PfahlMaterial As PfahlMaterial

#Region "Constructor"

    ''' <summary>
    ''' The four section lists start empty and are filled only by the Ordnung methods.
    ''' </summary>
    Sub New()

        ' Default Werte laden
        Me.Pfahlsektion = New Pfahlsektion
        Me.PfahlMaterial = New PfahlMaterial

    End Sub

    ''' <summary>
    ''' Stores the passed lists and objects themselves, so they stay shared with the caller.
    ''' </summary>
    Sub New(ByVal pfahlENew As List(Of Double), _
            ByVal pfahlVNew As List(Of Double), _
            ByVal pfahlWNew As List(Of Double), _
            ByVal pfahlGNew As List(Of Double), _
            ByVal PfahlsektionNew As Pfahlsektion, _
            ByVal PfahlMaterialNew As PfahlMaterial)


        ' Pfahleigenschaften
        pfahlE = pfahlENew              ' [kN/cm²]
        pfahlV = pfahlVNew              ' [-]
        pfahlW = pfahlWNew              ' [kN/m³]
        pfahlG = pfahlGNew              ' [kN/cm²]
        Me.Pfahlsektion = PfahlsektionNew
        Me.PfahlMaterial = PfahlMaterialNew

    End Sub

#End Region

#Region "Pfahlmaterial"

    ' Sortieren der Pfahleigenschaften
    Public Sub OrdnungPfahlMaterialCell()

        For i As Integer = 0 To Me.Pfahlsektion.anzahlPfahlabschnitte

            OrdnungPfahlMaterialCellZeile(i)

        Next

    End Sub

    ' Sortieren der Pfahleigenschaften
    Public Sub OrdnungPfahlMaterialCellZeile(ByVal pfahlNummer As Integer)

        ' Clears and rebuilds all four lists for every section, whatever pfahlNummer is, so no old
        ' entries remain.
        pfahlE.Clear()
        pfahlV.Clear()
        pfahlW.Clear()
        pfahlG.Clear()

        For i As Integer = 0 To Me.Pfahlsektion.anzahlPfahlabschnitte
            ' pfahlMN holds 1-based material numbers, hence the -1: material number 1 takes row 0
            ' of PfahlMaterial. Each number must lie within the material list.
            pfahlE.Add(Me.PfahlMaterial.pfahlE(CInt(Me.Pfahlsektion.pfahlMN(i) - 1)))
            pfahlV.Add(Me.PfahlMaterial.pfahlV(CInt(Me.Pfahlsektion.pfahlMN(i) - 1)))
            pfahlW.Add(Me.PfahlMaterial.pfahlW(CInt(Me.Pfahlsektion.pfahlMN(i) - 1)))
            pfahlG.Add(Me.PfahlMaterial.pfahlG(CInt(Me.Pfahlsektion.pfahlMN(i) - 1)))

        Next


    End Sub

#End Region

End Class
