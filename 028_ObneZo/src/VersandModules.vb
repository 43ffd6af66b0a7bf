''' <summary>
''' Module keys for dispatch, each prefixed "F_"; some add a dot-separated sub-key under a shared
''' module, such as F_Auftrag or F_BM.
''' </summary>
Public Structure VersandModules
    Public Const Auftrag_Kalkulation As String = "F_Auftrag.Kalkulation"
    Public Const Auftrag_Angebot As String = "F_Auftrag.Angebot"
    Public Const Auftrag_Bestaetigung As String = "F_Auftrag.Bestaetigung"
    Public Const Hab As String = "F_HAB"
    Public Const BM_Kunde As String = "F_BM.Kunde"
    Public Const BM_Spediteur As String = "F_BM.Spediteur"
    Public Const Angebot As String = "F_Angebot"
    Public Const Rechnung As String = "F_Rech"
    Public Const Vertrag As String = "F_Vertrag"
    Public Const Leistungskalkulation As String = "F_Foerder"
    Public Const CIM As String = "F_CIM"
End Structure
