' Plots number series onto a ZedGraphControl. Each FormatGraphik routine turns its inputs into a
' PointPairList and adds it as one new curve to the control's GraphPane. It then restyles the
' whole pane (Arial fonts, axis titles, major grid, legend) and redraws it. The variants differ in
' input shape (Vector, lists of Vector or Matrix, Double arrays, lists of Double), in whether y
' values are negated so the curve runs downward from zero, and in which axis limits they fix.
' Curves pile up on the shared pane from call to call, while pane-wide settings are overwritten by
' the latest call, so GraphikSauber is what empties the curve list before a fresh plot.
Imports System.Math
Imports ZedGraph

''' <summary>
''' Verschiedene Grafik - Formateinstellungen für Zedgraph
''' </summary>
Module GrafikFormat
    ''' <summary>
    ''' Plots y against x with every y value negated, then fixes the Y axis to the range from minus
    ''' the last y element up to zero; the legend's visibility and position come from the caller.
    ''' </summary>
    Public Sub FormatGraphik1(ByVal x As Vector, ByVal y As Vector, ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal VisibleLegend As Boolean, ByVal Position As LegendPos, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        'Punkte hinzufügen
        Dim i As Integer

        ' Pairs only as many points as the shorter vector holds: x with 4 elements and y with 3
        ' gives Min(3, 2) = 2, so i runs 0 to 2 and x's last element is ignored; an empty vector
        ' makes the bound -1 and no point is added.
        For i = 0 To Min(x.length - 1, y.length - 1)
            ' Negation turns growing y values into a curve that descends below the X axis, which
            ' is why the axis maximum is pinned to 0 further down.
            list.Add(x.getElement(i), -(y.getElement(i)))
        Next

        Dim line As LineItem 'Zedgraph
        ' AddCurve appends to the pane's curve list rather than replacing it, so calling this
        ' twice on the same control shows both curves until GraphikSauber clears them.
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width

        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 14.5
        ' The title is hidden, yet its text is still assigned below, so it reappears if a later
        ' call such as FormatGraphik2 turns the title on.
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 13.5

        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        ' The automatic scale is computed first and the fixed Y limits are assigned afterwards, so
        ' the drawn range is the one set here rather than the automatic one.
        Template.GraphPane.AxisChange()
        Template.GraphPane.Legend.IsVisible = VisibleLegend
        Template.GraphPane.Legend.Position = Position
        ' Only the last y element sets the lower limit: y = {0, 2, 5} plots at 0, -2, -5 and gives
        ' Min = -5, Max = 0; points lie inside this range only while no earlier y element exceeds
        ' the last one.
        Template.GraphPane.YAxis.Scale.Min = (-y.getElement(y.length - 1))

        Template.GraphPane.YAxis.Scale.Max = 0
        ' Refresh repaints the control so the new curve and settings show at once.
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Plots y against x without negation, with a visible small-font title and a bottom legend. The
    ''' X axis is fixed from 0 to the last x element, and Visible switches the curve's connecting
    ''' line.
    ''' </summary>
    Public Sub FormatGraphik2(ByVal x As Vector, ByVal y As Vector, ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Visible As Boolean, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        'Punkte hinzufügen
        Dim i As Integer
        For i = 0 To Min(x.length - 1, y.length - 1)
            list.Add(x.getElement(i), y.getElement(i))
        Next

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width
        ' This hides or shows only the line between points; the symbols chosen by SymbolType are
        ' still drawn when it is False.
        line.Line.IsVisible = Visible

        'Titel Legende
        Template.GraphPane.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Title.FontSpec.Size = 9.5
        Template.GraphPane.Title.IsVisible = True
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 8.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 8.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 8.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 8.5

        'Beschreibungen einfügen
        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        'Rasterlinien hinzufügen
        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        Template.GraphPane.AxisChange()
        ' Legend visibility is not touched here, so it stays as earlier calls on this pane left
        ' it; only position and font size are set.
        Template.GraphPane.Legend.Position = LegendPos.Bottom
        Template.GraphPane.Legend.FontSpec.Size = 6
        Template.GraphPane.XAxis.Scale.Min = 0
        ' The right edge is the last x element, so x = {0, 1.5, 3} gives an axis from 0 to 3;
        ' points with larger or negative x fall outside the fixed range.
        Template.GraphPane.XAxis.Scale.Max = x.getElement(x.length - 1)
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Builds one point per list entry from a chosen element of each vector: x.Item(i) supplies
    ''' element XVec, and y.Item(i) supplies element YVec.
    ''' </summary>
    Public Sub FormatGraphik3(ByVal x As List(Of Vector), ByVal XVec As Integer, ByVal y As List(Of Vector), ByVal YVec As Integer, ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Position As LegendPos, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        'Punkte hinzufügen
        Dim i As Integer
        ' With x holding 3 vectors and y holding 5, the bound is Min(2, 4) = 2, so only the first
        ' three entries of each list become points.
        For i = 0 To Min(x.Count - 1, y.Count - 1)
            ' XVec and YVec are used unchanged as element positions for every vector, so each
            ' vector in both lists must have that element.
            list.Add(x.Item(i).getElement(XVec), y.Item(i).getElement(YVec))
        Next

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width

        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 14.5
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 13.5


        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        Template.GraphPane.AxisChange()
        ' The legend is always hidden here; Position is stored but only takes effect if a later
        ' call makes the legend visible.
        Template.GraphPane.Legend.IsVisible = False
        Template.GraphPane.Legend.Position = Position
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Draws each x vector as a two-point step between consecutive negated y values: element Index1
    ''' pairs with y(i), and element Index2 pairs with y(i + 1). The Y axis is fixed from minus the
    ''' last y element up to zero.
    ''' </summary>
    Public Sub FormatGraphik4(ByVal x As List(Of Vector), ByVal Index1 As Integer, ByVal Index2 As Integer, ByVal y As Vector, ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Position As LegendPos, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        'Punkte hinzufügen
        Dim i As Integer
        For i = 0 To Min(x.Count - 1, y.Count() - 1)
            ' Each pass adds two points, so the curve has twice as many points as passes. With x
            ' of 2 vectors and y = {0, 3, 7}, the bound is Min(1, 2) = 1, giving (x0[Index1], 0),
            ' (x0[Index2], -3), (x1[Index1], -3), (x1[Index2], -7).
            list.Add(x.Item(i).getElement(Index1), -(y.getElement(i)))
            list.Add(x.Item(i).getElement(Index2), -(y.getElement(i + 1)))
        Next

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Drawing2D.DashStyle.Solid
        line.Line.Width = Width

        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 14.5
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 13.5

        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        ' Legend visibility is left as earlier calls on this pane set it; only the position is
        ' applied.
        Template.GraphPane.AxisChange()

        Template.GraphPane.Legend.Position = Position
        ' As in FormatGraphik1, the lowest value shown is minus the last y element and the top is
        ' 0, so y = {0, 3, 7} gives a range of -7 to 0.
        Template.GraphPane.YAxis.Scale.Min = (-y.getElement(y.Count() - 1))
        Template.GraphPane.YAxis.Scale.Max = 0
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Plots y against x as given, with small fonts, a hidden title and a legend fixed at the
    ''' inside top right. Both axes keep their automatic scaling.
    ''' </summary>
    Public Sub FormatGraphik5(ByVal x As Vector, ByVal y As Vector, ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Visible As Boolean, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        'Punkte hinzufügen
        Dim i As Integer
        For i = 0 To Min(x.Count() - 1, y.Count() - 1)
            list.Add(x.getElement(i), y.getElement(i))
        Next

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width
        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 9.5
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 8.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 8.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 8.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 8.5

        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        Template.GraphPane.AxisChange()
        ' Unlike FormatGraphik2, Visible here switches the legend, not the curve's line.
        Template.GraphPane.Legend.IsVisible = Visible
        Template.GraphPane.Legend.Position = LegendPos.InsideTopRight
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Plots two Double arrays directly through the PointPairList constructor. The X maximum is
    ''' fixed to the last x value, and every other limit is returned to automatic scaling.
    ''' </summary>
    Public Sub FormatGraphik6(ByVal x As Double(), ByVal y As Double(), ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Template As ZedGraphControl)
        'Graphikdarstellung
        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList(x, y)

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width

        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 14.5
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 13.5

        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        Template.GraphPane.AxisChange()
        Template.GraphPane.Legend.Position = LegendPos.Top
        ' MinAuto is set back explicitly because an earlier call on the same pane may have fixed a
        ' limit, for example the Y range of FormatGraphik1 or the X minimum of FormatGraphik2.
        Template.GraphPane.XAxis.Scale.MinAuto = True
        Template.GraphPane.XAxis.Scale.Max = x(x.Count - 1)
        Template.GraphPane.YAxis.Scale.MinAuto = True
        Template.GraphPane.YAxis.Scale.MaxAuto = True
        ' A second AxisChange recomputes the automatic limits now that MinAuto and MaxAuto are on
        ' and the X maximum is fixed; the first call ran before these settings.
        Template.AxisChange()
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Same plot as FormatGraphik1, built from lists of Double: y values are negated and the Y axis
    ''' runs from minus the last y value to 0, with the legend placed inside the top right.
    ''' </summary>
    Public Sub FormatGraphik7(ByVal x As List(Of Double), ByVal y As List(Of Double), ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        Dim i As Integer
        For i = 0 To Min(x.Count - 1, y.Count - 1)
            ' Pairs stop at the shorter list, so x = {1, 2, 3} with y = {4, 8} yields only (1, -4)
            ' and (2, -8).
            list.Add(x(i), -(y(i)))
        Next

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width
        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 14.5
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 13.5

        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        Template.GraphPane.AxisChange()
        Template.GraphPane.Legend.Position = LegendPos.InsideTopRight
        ' With y = {4, 8}, the axis spans -8 to 0, matching the deepest negated point only because
        ' the last value is the largest.
        Template.GraphPane.YAxis.Scale.Min = (-y(y.Count - 1))
        Template.GraphPane.YAxis.Scale.Max = 0
        Template.Refresh()

    End Sub
    ''' <summary>
    ''' Plots one point per list entry: the horizontal value is element YVec of y.Item(i), and the
    ''' vertical value is the Matrix element at (XMAT, YMAT) of x.Item(i).
    ''' </summary>
    Public Sub FormatGraphik8(ByVal x As List(Of Matrix), ByVal XMAT As Integer, ByVal YMAT As Integer, ByVal y As List(Of Vector), ByVal YVec As Integer, ByVal Title As String, ByVal BeschreibungLinie As String, ByVal BeschreibungXAxis As String, ByVal BeschreibungYAxis As String, ByVal Farbe As Color, ByVal SymbolType As SymbolType, ByVal Style As Drawing2D.DashStyle, ByVal Width As Double, ByVal Position As LegendPos, ByVal Template As ZedGraphControl)
        'Graphikdarstellung

        'Grundeinstellungen und Startpunkt
        Dim list As New PointPairList

        Dim i As Integer
        For i = 0 To Min(x.Count - 1, y.Count - 1)
            ' The roles are crossed against the parameter names, so y supplies the X coordinate
            ' and x supplies the Y coordinate; for example, y.Item(0) element YVec = 2 and
            ' x.Item(0) element (XMAT, YMAT) = 9 give the point (2, 9).
            list.Add(y.Item(i).getElement(YVec), x.Item(i).getElement(XMAT, YMAT))
        Next

        Dim line As LineItem 'Zedgraph
        line = Template.GraphPane.AddCurve(BeschreibungLinie, list, Farbe, SymbolType)
        line.Line.Style = Style
        line.Line.Width = Width

        'Titel Legende
        Template.GraphPane.Title.FontSpec.Size = 14.5
        Template.GraphPane.Title.IsVisible = False
        Template.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        Template.GraphPane.Legend.FontSpec.Family = "Arial"
        Template.GraphPane.XAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.YAxis.Title.FontSpec.IsItalic = False
        Template.GraphPane.Legend.FontSpec.IsItalic = False
        Template.GraphPane.XAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Title.FontSpec.Size = 13.5
        Template.GraphPane.XAxis.Scale.FontSpec.Size = 13.5
        Template.GraphPane.YAxis.Scale.FontSpec.Size = 13.5

        Template.GraphPane.Title.Text = Title
        Template.GraphPane.XAxis.Title.Text = BeschreibungXAxis
        Template.GraphPane.YAxis.Title.Text = BeschreibungYAxis

        Template.GraphPane.XAxis.MajorGrid.IsVisible = True
        Template.GraphPane.YAxis.MajorGrid.IsVisible = True

        Template.GraphPane.AxisChange()
        ' As in FormatGraphik3, the legend is hidden whatever Position is passed.
        Template.GraphPane.Legend.IsVisible = False
        Template.GraphPane.Legend.Position = Position
        Template.Refresh()

    End Sub

    ''' <summary>
    ''' Removes every curve from the pane but keeps titles, fonts, grid and any fixed axis limits,
    ''' so the next FormatGraphik call starts from an empty plot with the previous styling.
    ''' </summary>
    Public Sub GraphikSauber(ByVal Template As ZedGraphControl)
        'Grundeinstellungen und Startpunkt
        Template.GraphPane.CurveList.Clear()
        ' Without this repaint, the removed curves would stay visible until the control next
        ' redraws on its own.
        Template.Refresh()
    End Sub

End Module
