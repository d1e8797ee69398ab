' Stands in for the enumerations ChartColorPalette, LightStyle and IntervalAutoMode of
' System.Windows.Forms.DataVisualization.Charting (.NET Framework), which Mono does not implement.
' Only the values the program uses are here.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartColorPalette
        None
        Fire
    End Enum

    Public Enum LightStyle
        None
        Realistic
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
    End Enum

End Namespace
