''' <summary>
''' Reads a project file with only the types that a saved project holds: the program's own classes,
''' strings and numbers, their arrays and generic lists. A file that names any other type is not
''' read, as a file that is no project file is not; no code of a foreign type runs on opening it.
''' </summary>
Public Class ProjektdateiBinder
    Inherits Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim Typ As Type = Type.GetType(typeName & ", " & assemblyName)
        If Not Erlaubt(Typ) Then Throw New Runtime.Serialization.SerializationException(typeName)
        Return Typ
    End Function

    Private Shared Function Erlaubt(ByVal Typ As Type) As Boolean
        If Typ Is Nothing Then Return False
        If Typ.IsArray Then Return Erlaubt(Typ.GetElementType())
        If Typ.IsGenericType Then
            Return Typ.GetGenericTypeDefinition() Is GetType(List(Of )) AndAlso Typ.GetGenericArguments().All(AddressOf Erlaubt)
        End If
        Return Typ.Assembly Is GetType(ProjektdateiBinder).Assembly OrElse Typ.IsPrimitive OrElse Typ Is GetType(String)
    End Function
End Class
