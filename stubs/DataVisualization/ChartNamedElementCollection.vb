' Stands in for ChartNamedElement and ChartNamedElementCollection of
' System.Windows.Forms.DataVisualization.Charting (.NET Framework), which Mono does not implement.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' A chart part that its collection finds by name.
    ''' </summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = String.Empty
    End Class

    ''' <summary>
    ''' Chart parts by position and by name. Names are unique within the collection: adding a
    ''' second part of the same name throws ArgumentException. A part added without a name gets
    ''' the first free one of prefix & 1, prefix & 2, ..., so an unnamed area added to an empty
    ''' collection becomes "ChartArea1". Every change asks the owning chart to paint again.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly m_Owner As Chart
        Private ReadOnly m_Prefix As String

        Friend Sub New(ByVal owner As Chart, ByVal prefix As String)
            m_Owner = owner
            m_Prefix = prefix
        End Sub

        ''' <summary>
        ''' The part of that name. An unknown name throws ArgumentException.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Dim index As Integer = IndexOf(name)
                If index < 0 Then Throw New ArgumentException("No chart element is named '" & name & "'.", NameOf(name))
                Return Me(index)
            End Get
        End Property

        Public Overloads Function IndexOf(ByVal name As String) As Integer
            For i As Integer = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            If String.IsNullOrEmpty(item.Name) Then
                Dim number As Integer = 1
                While IndexOf(m_Prefix & number) >= 0
                    number += 1
                End While
                item.Name = m_Prefix & number
            ElseIf IndexOf(item.Name) >= 0 Then
                Throw New ArgumentException("A chart element named '" & item.Name & "' already exists.", NameOf(item))
            End If
            MyBase.InsertItem(index, item)
            m_Owner.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            Dim other As Integer = IndexOf(item.Name)
            If other >= 0 AndAlso other <> index Then
                Throw New ArgumentException("A chart element named '" & item.Name & "' already exists.", NameOf(item))
            End If
            MyBase.SetItem(index, item)
            m_Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            m_Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The chart's series. Add(name) makes an empty series of that name.
    ''' </summary>
    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner, "Series")
        End Sub

        Public Overloads Function Add(ByVal name As String) As Series
            Dim newSeries As New Series With {.Name = name}
            Add(newSeries)
            Return newSeries
        End Function
    End Class

    ''' <summary>
    ''' The chart's titles. Add(text) makes a title showing that text.
    ''' </summary>
    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner, "Title")
        End Sub

        Public Overloads Function Add(ByVal text As String) As Title
            Dim newTitle As New Title With {.Text = text}
            Add(newTitle)
            Return newTitle
        End Function
    End Class

End Namespace
