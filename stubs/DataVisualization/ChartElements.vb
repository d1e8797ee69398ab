' Stands in for ChartArea, ChartArea3DStyle, Axis, Grid, TickMark, LabelStyle, Legend, Title,
' Series and DataPointCollection of System.Windows.Forms.DataVisualization.Charting (.NET
' Framework), which Mono does not implement. They keep what is set; only Chart's painting reads
' some of it.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Property BackColor As Color = Color.Empty
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis

        ''' <summary>
        ''' The bars are scaled to the data at every paint, so there is nothing to recompute here.
        ''' </summary>
        Public Sub RecalculateAxesScale()
        End Sub
    End Class

    ''' <summary>
    ''' The 3D view of an area. Kept only; the bars are drawn flat.
    ''' </summary>
    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Rotation As Integer = 30
        Public Property Inclination As Integer = 30
        Public Property LightStyle As LightStyle = LightStyle.None
    End Class

    Public Class Axis
        Public Property Title As String = String.Empty
        Public Property TitleFont As Font
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property IntervalAutoMode As IntervalAutoMode = IntervalAutoMode.FixedCount
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        Public Property Angle As Integer
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Property Title As String = String.Empty
        Public Property Font As Font
        Public Property TitleFont As Font
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Property Text As String = String.Empty
        Public Property Font As Font
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Public ReadOnly Property Points As New DataPointCollection
    End Class

    ''' <summary>
    ''' The Y values of a series, one per point.
    ''' </summary>
    Public Class DataPointCollection
        Inherits Collection(Of Double)

        ''' <summary>
        ''' Replaces the points by one point for each value of the sequence, converted to Double.
        ''' This stand-in keeps one Y value per point, so more than one sequence throws
        ''' NotSupportedException.
        ''' </summary>
        Public Sub DataBindY(ByVal ParamArray yValues As IEnumerable())
            If yValues Is Nothing OrElse yValues.Length <> 1 Then Throw New NotSupportedException("Only one Y value per point is kept.")
            Clear()
            For Each value As Object In yValues(0)
                Add(Convert.ToDouble(value))
            Next
        End Sub
    End Class

End Namespace
