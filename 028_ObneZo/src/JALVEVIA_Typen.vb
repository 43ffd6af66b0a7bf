''' <summary>
''' Statuses a form passes when it writes a JALVEVIA record of its own, under the names the forms use.
''' Written for the build from its caller (F_BRIRIVO_LSCH, picture of a delivery note): no part holds it.
''' </summary>
Friend Enum JALVEVIA_Typen
    ''' <summary>A picture is loaded to an existing delivery note: recorded as a change of the note.</summary>
    LieferscheinLaden = Global.SoltaRo.JalveviaType.Lieferschein_Geaendert
End Enum
