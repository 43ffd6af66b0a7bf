' Constants that F_CIM's Run reads by these names; no part held the module. The values are the ones the form's own
' code uses elsewhere: the option CIM_FREIGABE_ABGLEICH (F_Cim_Abgleich), the table CIM_KOPF, the page captions of
' the carrier categories (F_CIM.RefreshData's ColString keys 3650, 3642-3644), "=" for the ACL filter.
Public Module C_Konst
    Public Const NullI As Integer = 0
    Public Const One As Integer = 1
    Public Const OpeIst As String = " = "
    Public Const CIM As String = "CIM_KOPF"
    Public Const K_CIMFREIGABEABGLEICH As String = "CIM_FREIGABE_ABGLEICH"
    Public Const BahnEmpty As String = "3650"
    Public Const KatEVUinland As String = "3642"
    Public Const KatEVUausland As String = "3643"
    Public Const KatEVUbinnen As String = "3644"
End Module
