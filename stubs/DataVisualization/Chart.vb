' Stands in for System.Windows.Forms.DataVisualization.Charting.Chart (.NET Framework), which Mono
' does not implement. No chart renderer: it keeps what is set and paints the titles and the
' points of all series as plain bars.
Imports System.ComponentModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly FireColors As Color() = {Color.Gold, Color.Red, Color.DeepPink, Color.Crimson, Color.DarkOrange, Color.Magenta, Color.Yellow, Color.OrangeRed, Color.MediumVioletRed}
        Private Shared ReadOnly PlainColors As Color() = {Color.SteelBlue, Color.SeaGreen, Color.Peru, Color.SlateGray, Color.CadetBlue, Color.Olive}

        Private m_Palette As ChartColorPalette = ChartColorPalette.None

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me, "ChartArea")
            Legends = New ChartNamedElementCollection(Of Legend)(Me, "Legend")
            Series = New SeriesCollection(Me)
            Titles = New TitleCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As TitleCollection

        Public Property Palette As ChartColorPalette
            Get
                Return m_Palette
            End Get
            Set(ByVal value As ChartColorPalette)
                m_Palette = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Titles one under the other at the top, then the points of all series as bars grouped
        ''' by point index, each series in its own palette color, with the first legend's title
        ''' and the series names beside.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim top As Single = 4
            For Each chartTitle As Title In Titles
                Dim titleFont As Font = If(chartTitle.Font, Font)
                Using format As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(chartTitle.Text, titleFont, Brushes.Black, New RectangleF(0, top, Width, titleFont.Height + 4), format)
                End Using
                top += titleFont.Height + 4
            Next

            Dim colors As Color() = If(m_Palette = ChartColorPalette.Fire, FireColors, PlainColors)
            Dim legendWidth As Single = If(Legends.Count > 0 AndAlso Series.Count > 0, 150, 0)
            Dim plot As New RectangleF(10, top + 10, Width - 30 - legendWidth, Height - top - 30)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            ' Only the first chart area is used, and its BackColor fills the single plot; the real
            ' Chart lays out and draws each of its areas.
            If ChartAreas.Count > 0 AndAlso Not ChartAreas(0).BackColor.IsEmpty Then
                Using areaBrush As New SolidBrush(ChartAreas(0).BackColor)
                    g.FillRectangle(areaBrush, plot)
                End Using
            End If

            Dim pointCount As Integer = 0
            Dim maxValue As Double = 0
            For Each chartSeries As Series In Series
                pointCount = Math.Max(pointCount, chartSeries.Points.Count)
                For Each value As Double In chartSeries.Points
                    maxValue = Math.Max(maxValue, value)
                Next
            Next
            If pointCount > 0 AndAlso maxValue > 0 Then
                Dim groupWidth As Single = plot.Width / pointCount
                Dim barWidth As Single = groupWidth * 0.8F / Series.Count
                Dim legendFont As Font = Font
                Dim legendTop As Single = 0
                If legendWidth > 0 Then
                    ' Only the first legend is drawn, always to the right of the plot; the real
                    ' Chart can show every legend it holds.
                    legendFont = If(Legends(0).Font, Font)
                    If Not String.IsNullOrEmpty(Legends(0).Title) Then
                        Dim legendTitleFont As Font = If(Legends(0).TitleFont, legendFont)
                        Dim titleBox As New RectangleF(plot.Right + 20, plot.Top, legendWidth - 20, legendTitleFont.Height * 3)
                        g.DrawString(Legends(0).Title, legendTitleFont, Brushes.Black, titleBox)
                        legendTop = g.MeasureString(Legends(0).Title, legendTitleFont, CInt(titleBox.Width)).Height + 4
                    End If
                End If
                For s As Integer = 0 To Series.Count - 1
                    Using barBrush As New SolidBrush(colors(s Mod colors.Length))
                        For p As Integer = 0 To Series(s).Points.Count - 1
                            ' Negative values are clamped to zero and get no bar, whereas the real
                            ' Chart draws columns for them below the zero line.
                            Dim barHeight As Single = CSng(Math.Max(0, Series(s).Points(p)) / maxValue * plot.Height)
                            g.FillRectangle(barBrush, plot.Left + p * groupWidth + groupWidth * 0.1F + s * barWidth, plot.Bottom - barHeight, barWidth, barHeight)
                        Next
                    End Using
                    If legendWidth > 0 Then
                        Dim entryTop As Single = plot.Top + legendTop + s * (legendFont.Height + 4)
                        Using barBrush As New SolidBrush(colors(s Mod colors.Length))
                            g.FillRectangle(barBrush, plot.Right + 20, entryTop, 12, legendFont.Height)
                        End Using
                        g.DrawString(Series(s).Name, legendFont, Brushes.Black, plot.Right + 36, entryTop)
                    End If
                Next
            End If
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
        End Sub
    End Class

End Namespace
