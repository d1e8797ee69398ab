' Stands in for System.Management.ManagementObject and ManagementObjectCollection of the .NET
' Framework (WMI), which Mono does not implement.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel

Namespace System.Management

    ''' <summary>
    ''' One instance of a WMI class with its property values. Property names are compared without
    ''' regard to case, as WMI does.
    ''' </summary>
    Public Class ManagementObject
        Private ReadOnly m_Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal propertyName As String, ByVal value As Object)
            m_Properties.Add(propertyName, value)
        End Sub

        ''' <summary>
        ''' The value of a property. A property the object does not have throws
        ''' KeyNotFoundException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return m_Properties(propertyName)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The objects a ManagementObjectSearcher found.
    ''' </summary>
    Public Class ManagementObjectCollection
        Inherits ReadOnlyCollection(Of ManagementObject)

        Friend Sub New(ByVal objects As IList(Of ManagementObject))
            MyBase.New(objects)
        End Sub
    End Class

End Namespace
