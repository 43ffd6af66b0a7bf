''' <summary>
''' Plan item kinds; the TYP_ members alias the named values.
''' </summary>
Public Enum PlanItemTyp As Integer
    None = 0
    Auftrag = 1
    BemerkungDay = 2
    TYP_INVALID = None
    TYP_AUFTRAG = Auftrag
    TYP_BEM = BemerkungDay
End Enum
