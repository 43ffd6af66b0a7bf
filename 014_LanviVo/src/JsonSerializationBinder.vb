' Controls the type names Json.NET writes and reads. When writing, only the full type name is
' emitted, with no assembly part. When reading, names with the old prefix are moved to the LanviVo
' namespace, then resolved. A resolved type is rejected unless it is one of the following: a type
' from this assembly, a primitive, a String, an array of these, or a System.Collections.Generic
' generic built from them.
Imports System
Imports System.Collections.Generic
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization

Public Class JsonSerializationBinder : Implements ISerializationBinder

    Public Sub BindToName(pSerializedType As Type, ByRef pAssemblyName As String, ByRef pTypeNameByRef As String) Implements ISerializationBinder.BindToName
        ' A Nothing assembly name leaves only the namespace-qualified name in the output.
        pAssemblyName = Nothing
        pTypeNameByRef = pSerializedType.FullName
    End Sub

    Public Function BindToType(pAssemblyName As String, pTypeName As String) As Type Implements ISerializationBinder.BindToType
        ' Names under the old prefix are rewritten to begin with "LanviVo." before lookup.
        If pTypeName.StartsWith("MidetorComm.") Then
            pTypeName = "LanviVo." & pTypeName.Substring("MidetorComm.".Length)
        End If

        ' Without an assembly part, GetType searches only the calling assembly and mscorlib. An
        ' unresolved name gives Nothing, which is returned unchecked.
        Dim lType As Type = Type.[GetType](pTypeName)
        If lType IsNot Nothing AndAlso Not IsAllowedType(lType) Then
            Throw New JsonSerializationException("Type '" & pTypeName & "' is not permitted in state data.")
        End If

        Return lType
    End Function

    Private Shared Function IsAllowedType(pType As Type) As Boolean
        If pType.IsArray Then
            Return IsAllowedType(pType.GetElementType())
        End If
        If pType.IsGenericType Then
            Dim lDefinition As Type = pType.GetGenericTypeDefinition()
            ' Example: List(Of Integer) passes, because its definition lives beside List(Of ) in
            ' System.Collections.Generic and Integer is primitive.
            If lDefinition.Assembly IsNot GetType(List(Of )).Assembly OrElse lDefinition.Namespace <> "System.Collections.Generic" Then
                Return False
            End If
            For Each lArg As Type In pType.GetGenericArguments()
                If Not IsAllowedType(lArg) Then
                    Return False
                End If
            Next
            Return True
        End If
        Return pType.Assembly Is GetType(JsonSerializationBinder).Assembly OrElse pType.IsPrimitive OrElse pType Is GetType(String)
    End Function
End Class
