''' <summary>
''' The kinds of text C_Loc.LoadColString reads (its pTypString, the @TYP of wfp_LOAD_COL_STRING_SEL): the text
''' of dialogs, the short text and the text of list/grid columns. Written for the build: no part holds it.
''' </summary>
Public Enum C_LocColString
    Dialog = 0
    Kurz = 1
    Grid = 2
    ''' <summary>The name some forms use for the dialog texts.</summary>
    Form = Dialog
End Enum
