Partial Public Structure JalveviaType
    ''' <summary>Status a delivery note is saved to JALVEVIA with: 10 new, 20 changed, 30 cancelled.</summary>
    Public Const Lieferschein_Neu As Integer = 10
    Public Const Lieferschein_Geaendert As Integer = 20
    Public Const Lieferschein_Storno As Integer = 30
End Structure
