''' <summary>
''' String groups (wfp_STRING.TYP) that callers pass to LoadColString: 2 holds the grid column captions.
''' </summary>
Public Enum enLoc
    FORMGVIEW = 2
End Enum
