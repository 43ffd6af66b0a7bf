' Written for the build: the old per-module generators (C_Gen_Lager.GetFrom, ...) are the twin copies left out;
' their calls go to the same modules built in 027_JaldeRio (GenModuleRegistry).
Namespace WfpNGgen
Partial Public Class C_GenOld

    ''' <summary>
    ''' The type is upper-cased before the registry lookup, so callers may pass it in any case.
    ''' </summary>
    Private Shared Function GenModuleOf(pTyp As String, Optional pNodeTag As String = Nothing) As GenModule
        Return GenModuleRegistry.GetModule(UCase(pTyp), pNodeTag)
    End Function

    ''' <summary>
    ''' The base table is taken from the same module object that builds the FROM text, so the ByRef
    ''' value and the returned SQL always belong to one module.
    ''' </summary>
    Private Shared Function GenGetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim lGen = GenModuleOf(pTyp)
        pBasicTableByRef = lGen.BaseTable
        Return lGen.GetFromSQL(pId, pStrFrom)
    End Function

    Private Shared Function GenGetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pSumGanzAusdruck As String) As String
        Dim lGen = GenModuleOf(pTyp)
        Dim lCol = lGen.GetColumn(pId)
        ' An unknown column ID returns an empty string and leaves pstrFormatByRef as the caller
        ' passed it.
        If lCol Is Nothing Then Return ""
        pstrFormatByRef = lCol.Format
        Return lGen.GetColumnSQL(pId, pAgregate, pInGroupBy)
    End Function

    Private Shared Sub GenComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String, Optional pLanguage As String = "")
        Dim lGen = GenModuleOf(C_Gen_Typ.getGeneratorType(pNodeTag), pNodeTag)
        ' A non-empty language localizes the module only for this fill; after the loop,
        ' LocalizeModule runs again without a language.
        If pLanguage <> "" Then C_GenLocalizer.LocalizeModule(lGen, pLanguage)
        For Each lCol In lGen.GetVisibleColumns(pNodeTag)
            ' Columns with no caption group are filed under a "Basis$" group.
            Dim lGroup = If(lCol.CaptionGroup, New StringsColumn("Basis$"))
            Addlv(pArrComboByRef, lCol.ID, New StringsColumn(lCol.Caption) With {.StringType = lCol.TypString}, lGroup, lCol.AddCaptionSuffix)
        Next
        If pLanguage <> "" Then C_GenLocalizer.LocalizeModule(lGen)
    End Sub

End Class
End Namespace
