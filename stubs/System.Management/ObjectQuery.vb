' Stands in for System.Management.ObjectQuery and SelectQuery of the .NET Framework (WMI), which
' Mono does not implement.
Namespace System.Management

    ''' <summary>
    ''' A WMI query. Only the class name of the queried WMI class is kept.
    ''' </summary>
    Public Class ObjectQuery
        Friend ReadOnly ClassName As String

        Friend Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    ''' <summary>
    ''' Selects all instances of one WMI class, given by its name (e.g. "Win32_BaseBoard"). A full
    ''' "SELECT ..." query string is not parsed.
    ''' </summary>
    Public Class SelectQuery
        Inherits ObjectQuery

        Public Sub New(ByVal className As String)
            MyBase.New(className)
        End Sub
    End Class

End Namespace
