' Newtonsoft.Json binder that writes type names without an assembly name and resolves them by full
' name alone when reading. On read, it also renames the LanviVo namespace prefix to MelriTo.
Imports Newtonsoft
Public Class JsonSerializationBinder
  Implements Newtonsoft.Json.Serialization.ISerializationBinder

  Public Sub BindToName(pSerializedType As Type, ByRef pAssemblyNameByRef As String, ByRef pTypeName As String) Implements Newtonsoft.Json.Serialization.ISerializationBinder.BindToName
    pAssemblyNameByRef = Nothing
    pTypeName = pSerializedType.FullName
  End Sub

  Public Function BindToType(pAssemblyName As String, pTypeName As String) As Type Implements Newtonsoft.Json.Serialization.ISerializationBinder.BindToType
    ' Names saved under LanviVo are remapped to MelriTo.
    If pTypeName.StartsWith("LanviVo.") Then
      ' For example, LanviVo.FormStateInfo becomes MelriTo.FormStateInfo; any other name passes
      ' through unchanged.
      pTypeName = "MelriTo." + pTypeName.Substring("LanviVo.".Length)
    End If

    ' If Type.GetType cannot find the name, it returns Nothing.
    Return Type.GetType(pTypeName)
  End Function
End Class
