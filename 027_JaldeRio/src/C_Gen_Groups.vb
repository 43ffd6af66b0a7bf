' Builds a fixed set of shared StringsColumn group definitions, each from a numeric code string
' passed to StringsColumn.Group. Every field through the Mashchienen entry chains a VisibleWhen
' predicate keyed on the tag "RECH_HW", while the Eudr and Hab groups chain none and keep whatever
' visibility Group gives them. Shared field initializers run once, in declaration order, when the
' class is first used. After that, every caller reads the same instances.
Imports ObneZo.Setup

''' <summary>
''' Holds no instance state. Callers read the groups straight from the class, for example
''' C_Gen_Groups.GrUni_CIM.
''' </summary>
Public Class C_Gen_Groups
    ''' <summary>
    ''' The lambda yields False only for the exact tag "RECH_HW", which hides the group. Any other
    ''' tag yields True, including Nothing, which Visual Basic compares as an empty string. Each
    ''' field below repeats this test in its own lambda, so changing the hidden tag means editing
    ''' every such line.
    ''' </summary>
    Friend Shared GrUni_AuftragVermarktung As StringsColumn = StringsColumn.Group("2311").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_AuftragAnfrage As StringsColumn = StringsColumn.Group("2308").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_AuftragQuasator As StringsColumn = StringsColumn.Group("2310").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_AuftragFrei As StringsColumn = StringsColumn.Group("2309").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_AuftragWaren As StringsColumn = StringsColumn.Group("2397").VisibleWhen(Function(tag) tag <> "RECH_HW")

    Friend Shared GrUni_BmKopf As StringsColumn = StringsColumn.Group("2314").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_BmKopfFrei As StringsColumn = StringsColumn.Group("2315").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_BereitsMeldung As StringsColumn = StringsColumn.Group("2419").VisibleWhen(Function(tag) tag <> "RECH_HW")

    Friend Shared GrUni_TransportAuftrag As StringsColumn = StringsColumn.Group("2421").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_Lieferschei As StringsColumn = StringsColumn.Group("2423").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_LieferscheinDetail As StringsColumn = StringsColumn.Group("2425").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_LieferscheinDetailFrei As StringsColumn = StringsColumn.Group("2855").VisibleWhen(Function(tag) tag <> "RECH_HW")

    Friend Shared GrUni_LieferscheinWaren As StringsColumn = StringsColumn.Group("2853").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_LieferscheinVermarktung As StringsColumn = StringsColumn.Group("2854").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_LieferscheinFrei As StringsColumn = StringsColumn.Group("4328").VisibleWhen(Function(tag) tag <> "RECH_HW")

    Friend Shared GrUni_AnlieferBestaetigung As StringsColumn = StringsColumn.Group("2427").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_LogistikJALVEVIA As StringsColumn = StringsColumn.Group("2702").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_LogistikZert As StringsColumn = StringsColumn.Group("5037").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_CIM As StringsColumn = StringsColumn.Group("3708").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_CIMFree As StringsColumn = StringsColumn.Group("3709").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_CIMEvu As StringsColumn = StringsColumn.Group("3710").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_CIMEvuDetail As StringsColumn = StringsColumn.Group("3711").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_CIMFrachtbrief As StringsColumn = StringsColumn.Group("3712").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_RechnungKopf As StringsColumn = StringsColumn.Group("2289").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_RechnungKopfFrei As StringsColumn = StringsColumn.Group("3309").VisibleWhen(Function(tag) tag <> "RECH_HW")

    Friend Shared GrUni_Warenkatalog As StringsColumn = StringsColumn.Group("2515").VisibleWhen(Function(tag) tag <> "RECH_HW")
    Friend Shared GrUni_Mashchienen As StringsColumn = StringsColumn.Group("2517").VisibleWhen(Function(tag) tag <> "RECH_HW")
    ''' <summary>
    ''' No VisibleWhen is chained from here on, so no predicate hides these groups for "RECH_HW".
    ''' Adding one would change what a "RECH_HW" caller sees.
    ''' </summary>
    Friend Shared GrUni_Eudr As StringsColumn = StringsColumn.Group("4616")


    Friend Shared GrUni_HabKopfDaten As StringsColumn = StringsColumn.Group("2296")
    Friend Shared GrUni_HabKopfFrei As StringsColumn = StringsColumn.Group("2297")

    Friend Shared GrUni_HabDaten As StringsColumn = StringsColumn.Group("2301")
    Friend Shared GrUni_HabDatenFrei As StringsColumn = StringsColumn.Group("2302")

    Friend Shared GrUni_HabLos As StringsColumn = StringsColumn.Group("2298")
    Friend Shared GrUni_HabLosfrei As StringsColumn = StringsColumn.Group("2299")

    Friend Shared GrUni_HabPolter As StringsColumn = StringsColumn.Group("2300")
    Friend Shared GrUni_HabPolterFrei As StringsColumn = StringsColumn.Group("2835")
    ''' <summary>
    ''' The fields are Friend and not ReadOnly, so code elsewhere in the assembly can reassign one.
    ''' Every later reader then gets the replacement.
    ''' </summary>
    Friend Shared GrUni_HabVermarktung As StringsColumn = StringsColumn.Group("2303")
End Class
