' Provides the shared column-group definitions for the generator. When the class is first used,
' one batch call to LoadGeneratorColString returns a dictionary of StringsColumn entries keyed by
' numeric id text. The shared constructor copies each entry into a named protected property, so
' code in this class can refer to a group by name instead of by number. A separate collection is
' loaded through C_Loc.LoadColString, and shared GeneratorColumn lists and a string field are kept
' as class-wide state. Callers never need an explicit setup call, because the runtime runs all of
' this before the first member access. A LoadListView overload forwards to the fuller overload
' with an extra empty list.
Imports WfpLocCore
Imports DorlaVex
Imports LanreTo
Imports CalbeTra

Namespace WfpNGgen
Partial Public Class C_GenOld

    ''' <summary>
    ''' Class-wide lists that start empty when the type initializes. Because they are Shared,
    ''' entries one caller adds stay visible to every other use of C_GenOld in the same process.
    ''' </summary>
    Private Shared _alHabZert As New List(Of GeneratorColumn)
    Private Shared _alHABART As New List(Of GeneratorColumn)
    Private Shared _alHAB As New List(Of GeneratorColumn)
    Private Shared _alRech As New List(Of GeneratorColumn)
    ''' <summary>
    ''' ReadOnly fixes only the list reference. Items can still be added or removed, while the
    ''' neighbouring list fields can also be pointed at a new list.
    ''' </summary>
    Private Shared ReadOnly _alAuftrag As New List(Of GeneratorColumn)
    Private Shared _alHabVertrag As New List(Of GeneratorColumn)
    Private Shared _alLieferschein As New List(Of GeneratorColumn)

    ''' <summary>
    ''' Shared string that starts empty. It lives for the whole process, so a value one caller
    ''' stores is still there for the next caller.
    ''' </summary>
    Private Shared _LoadAlAuftragTypIZ As String = ""

    ''' <summary>
    ''' Assigned once during type initialization, before the shared constructor body runs. It passes
    ''' the listed ids and an empty last argument. Being ReadOnly, the reference cannot be replaced
    ''' later, but the Collection's contents are not protected by that.
    ''' </summary>
    Friend Shared ReadOnly colStringUni As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(0, "1294,1295,1668,1695,1699,3154", "")

    ''' <summary>
    ''' Each auto-property starts with its own New StringsColumn. Shared field initializers run
    ''' before the body of Shared Sub New, and that body overwrites these first instances with
    ''' dictionary entries. Outside code therefore only ever sees the loaded groups, not these
    ''' placeholders.
    ''' </summary>
    Protected Shared Property GrUni_Adr As New StringsColumn
    Protected Shared Property GrUni_AdrFrei As New StringsColumn
    Protected Shared Property GrUni_AdrErweitert As New StringsColumn
    Protected Shared Property GrUniAdrKunde As New StringsColumn
    Protected Shared Property GrUniAdrArbeiter As New StringsColumn
    Protected Shared Property GrUni_AdrKategorienGruppen As New StringsColumn
    Protected Shared Property GrUni_AdrAnsprechpartner As New StringsColumn
    Protected Shared Property GrUni_AdrZugeordneteAdressen As New StringsColumn
    Protected Shared Property GrUni_AdrBankverbindung As New StringsColumn
    Protected Shared Property GrUni_AdrWaldbesitzer As New StringsColumn
    Protected Shared Property GrUni_AdrZertifizierungen As New StringsColumn
    Protected Shared Property GrUni_AdrBeitraege As New StringsColumn
    Protected Shared Property GrUni_AdrGebuhren As New StringsColumn
    Protected Shared Property GrUni_AdrJournal As New StringsColumn
    Protected Shared Property GrUni_AdrDokumente As New StringsColumn
    Protected Shared Property GrUni_AdrBelege As New StringsColumn
    Protected Shared Property GrUni_AdrGemarkungen As New StringsColumn
    Protected Shared Property GrUni_AdrQuasatore As New StringsColumn
    Protected Shared Property GrUni_AdrLohn As New StringsColumn
    Protected Shared Property GrUni_AdrLagerplatz As New StringsColumn
    Protected Shared Property GrUni_HabKopfDaten As New StringsColumn
    Protected Shared Property GrUni_HabKopfFrei As New StringsColumn
    Protected Shared Property GrUni_HabDaten As New StringsColumn
    Protected Shared Property GrUni_HabDatenFrei As New StringsColumn
    Protected Shared Property GrUni_HabLos As New StringsColumn
    Protected Shared Property GrUni_HabLosfrei As New StringsColumn
    Protected Shared Property GrUni_HabPolter As New StringsColumn
    Protected Shared Property GrUni_HabPolterFrei As New StringsColumn
    Protected Shared Property GrUni_HabVermarktung As New StringsColumn
    Protected Shared Property GrUni_AuftragVermarktung As New StringsColumn
    Protected Shared Property GrUni_AuftragAnfrage As New StringsColumn
    Protected Shared Property GrUni_AuftragQuasator As New StringsColumn
    Protected Shared Property GrUni_AuftragFrei As New StringsColumn
    Protected Shared Property GrUni_AuftragWaren As New StringsColumn
    Protected Shared Property GrUni_BmKopf As New StringsColumn
    Protected Shared Property GrUni_BmKopfFrei As New StringsColumn
    Protected Shared Property GrUni_BelegKopf As New StringsColumn
    Protected Shared Property GrUni_BelegKLR As New StringsColumn
    Protected Shared Property GrUni_GeoTypObejctTable As New StringsColumn
    Protected Shared Property GrUni_GeoTypObejctField As New StringsColumn
    Protected Shared Property GrUni_AngebotKopf As New StringsColumn
    Protected Shared Property GrUni_AngebotWaren As New StringsColumn
    Protected Shared Property GrUni_AngebotAbschlag As New StringsColumn
    Protected Shared Property GrUni_AngebotMwSt As New StringsColumn
    Protected Shared Property GrUni_RechnungKopf As New StringsColumn
    Protected Shared Property GrUni_RechnungKopfFrei As New StringsColumn
    Protected Shared Property GrUni_RechnungWaren As New StringsColumn
    Protected Shared Property GrUni_RechnungAbschlag As New StringsColumn
    Protected Shared Property GrUni_RechnungMwSt As New StringsColumn
    Protected Shared Property GrUni_VertragKopf As New StringsColumn
    Protected Shared Property GrUni_VertragAdrKunde As New StringsColumn
    Protected Shared Property GrUni_VertragWaren As New StringsColumn
    Protected Shared Property GrUni_VertragPreise As New StringsColumn
    Protected Shared Property GrUni_VertragMengen As New StringsColumn
    Protected Shared Property GrUni_BereitsMeldung As New StringsColumn
    Protected Shared Property GrUni_TransportAuftrag As New StringsColumn
    Protected Shared Property GrUni_Lieferschei As New StringsColumn
    Protected Shared Property GrUni_LieferscheinDetail As New StringsColumn
    ''' <summary>
    ''' Unlike the properties above, this one and the next have no initializer. Each holds Nothing
    ''' until the shared constructor assigns it from key "2853" or "2854". Only a read made earlier
    ''' during type initialization would see Nothing.
    ''' </summary>
    Protected Shared Property GrUni_LieferscheinWaren As StringsColumn
    Protected Shared Property GrUni_LieferscheinVermarktung As StringsColumn

    ''' <summary>
    ''' Hand-written pass-through property. The getter returns the backing field as is and the
    ''' setter stores the value unchanged. Its loaded value comes from key "2855" in the shared
    ''' constructor.
    ''' </summary>
    Protected Shared Property GrUni_LieferscheinDetailFrei As StringsColumn
        Get
            Return _GrUni_LieferscheinDetailFrei
        End Get
        Set(value As StringsColumn)
            _GrUni_LieferscheinDetailFrei = value
        End Set
    End Property

    ''' <summary>
    ''' Same pass-through shape. The shared constructor fills it from key "4328", the last id in the
    ''' lookup string.
    ''' </summary>
    Protected Shared Property GrUni_LieferscheinFrei As StringsColumn
        Get
            Return _GrUni_LieferscheinFrei
        End Get
        Set(value As StringsColumn)
            _GrUni_LieferscheinFrei = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field plus property, replacing an auto-property. The New instance here is replaced
    ''' when the shared constructor assigns key "2427". Reading the property can only return this
    ''' first instance if the read happens before that assignment within type initialization.
    ''' </summary>
    Private Shared _GrUni_AnlieferBestaetigung As New StringsColumn
    Protected Shared Property GrUni_AnlieferBestaetigung As StringsColumn
        Get
            Return _GrUni_AnlieferBestaetigung
        End Get
        Set(value As StringsColumn)
            _GrUni_AnlieferBestaetigung = value
        End Set
    End Property

    ''' <summary>
    ''' Filled from key "2702". Like every property in this file, it is Shared, so a setter call
    ''' from anywhere changes the group for all later readers.
    ''' </summary>
    Private Shared _GrUni_LogistikJALVEVIA As New StringsColumn
    Protected Shared Property GrUni_LogistikJALVEVIA As StringsColumn
        Get
            Return _GrUni_LogistikJALVEVIA
        End Get
        Set(value As StringsColumn)
            _GrUni_LogistikJALVEVIA = value
        End Set
    End Property

    Private Shared _GrUni_LogistikZert As New StringsColumn
    Protected Shared Property GrUni_LogistikZert As StringsColumn
        Get
            Return _GrUni_LogistikZert
        End Get
        Set(value As StringsColumn)
            _GrUni_LogistikZert = value
        End Set
    End Property

    ''' <summary>
    ''' The WPV group properties below share one pattern: a backing field with a throwaway initial
    ''' instance, filled from even-numbered keys 2428 through 2442 in the shared constructor.
    ''' </summary>
    Private Shared _GrUni_WPVkopf As New StringsColumn
    Protected Shared Property GrUni_WPVkopf As StringsColumn
        Get
            Return _GrUni_WPVkopf
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVkopf = value
        End Set
    End Property

    Private Shared _GrUni_WPVplan As New StringsColumn
    Protected Shared Property GrUni_WPVplan As StringsColumn
        Get
            Return _GrUni_WPVplan
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVplan = value
        End Set
    End Property

    Private Shared _GrUni_WPVnachweis As New StringsColumn
    Protected Shared Property GrUni_WPVnachweis As StringsColumn
        Get
            Return _GrUni_WPVnachweis
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVnachweis = value
        End Set
    End Property

    Private Shared _GrUni_WPVquasatore As New StringsColumn
    Protected Shared Property GrUni_WPVquasatore As StringsColumn
        Get
            Return _GrUni_WPVquasatore
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVquasatore = value
        End Set
    End Property

    Private Shared _GrUni_WPVgemarkung As New StringsColumn
    Protected Shared Property GrUni_WPVgemarkung As StringsColumn
        Get
            Return _GrUni_WPVgemarkung
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVgemarkung = value
        End Set
    End Property

    Private Shared _GrUni_WPVsortiment As New StringsColumn
    Protected Shared Property GrUni_WPVsortiment As StringsColumn
        Get
            Return _GrUni_WPVsortiment
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVsortiment = value
        End Set
    End Property

    Private Shared _GrUni_WPVmaterial As New StringsColumn
    Protected Shared Property GrUni_WPVmaterial As StringsColumn
        Get
            Return _GrUni_WPVmaterial
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVmaterial = value
        End Set
    End Property

    Private Shared _GrUni_WPVwaldbesitzer As New StringsColumn
    Protected Shared Property GrUni_WPVwaldbesitzer As StringsColumn
        Get
            Return _GrUni_WPVwaldbesitzer
        End Get
        Set(value As StringsColumn)
            _GrUni_WPVwaldbesitzer = value
        End Set
    End Property

    ''' <summary>
    ''' Both properties in this pair are filled from keys "2444" and "2446".
    ''' </summary>
    Private Shared _GrUni_StehProtokllKopf As New StringsColumn
    Protected Shared Property GrUni_StehProtokllKopf As StringsColumn
        Get
            Return _GrUni_StehProtokllKopf
        End Get
        Set(value As StringsColumn)
            _GrUni_StehProtokllKopf = value
        End Set
    End Property

    Private Shared _GrUni_StehProtokllHA As New StringsColumn
    Protected Shared Property GrUni_StehProtokllHA As StringsColumn
        Get
            Return _GrUni_StehProtokllHA
        End Get
        Set(value As StringsColumn)
            _GrUni_StehProtokllHA = value
        End Set
    End Property

    Private Shared _GrUni_Warenkatalog As New StringsColumn
    Protected Shared Property GrUni_Warenkatalog As StringsColumn
        Get
            Return _GrUni_Warenkatalog
        End Get
        Set(value As StringsColumn)
            _GrUni_Warenkatalog = value
        End Set
    End Property

    Private Shared _GrUni_Mashchienen As New StringsColumn
    Protected Shared Property GrUni_Mashchienen As StringsColumn
        Get
            Return _GrUni_Mashchienen
        End Get
        Set(value As StringsColumn)
            _GrUni_Mashchienen = value
        End Set
    End Property

    Private Shared _GrUni_CIM As New StringsColumn
    Protected Shared Property GrUni_CIM As StringsColumn
        Get
            Return _GrUni_CIM
        End Get
        Set(value As StringsColumn)
            _GrUni_CIM = value
        End Set
    End Property

    Private Shared _GrUni_CIMFree As New StringsColumn
    Protected Shared Property GrUni_CIMFree As StringsColumn
        Get
            Return _GrUni_CIMFree
        End Get
        Set(value As StringsColumn)
            _GrUni_CIMFree = value
        End Set
    End Property

    Private Shared _GrUni_CIMEvu As New StringsColumn
    Protected Shared Property GrUni_CIMEvu As StringsColumn
        Get
            Return _GrUni_CIMEvu
        End Get
        Set(value As StringsColumn)
            _GrUni_CIMEvu = value
        End Set
    End Property

    Private Shared _GrUni_CIMEvuDetail As New StringsColumn
    Protected Shared Property GrUni_CIMEvuDetail As StringsColumn
        Get
            Return _GrUni_CIMEvuDetail
        End Get
        Set(value As StringsColumn)
            _GrUni_CIMEvuDetail = value
        End Set
    End Property

    ''' <summary>
    ''' Same get/set pass-through as its neighbours, but without its own field declaration in this
    ''' block. Its loaded value comes from key "3712".
    ''' </summary>
    Protected Shared Property GrUni_CIMFrachtbrief As StringsColumn
        Get
            Return _GrUni_CIMFrachtbrief
        End Get
        Set(value As StringsColumn)
            _GrUni_CIMFrachtbrief = value
        End Set
    End Property

    Private Shared _GrUni_EUDR As New StringsColumn
    Protected Shared Property GrUni_EUDR As StringsColumn
        Get
            Return _GrUni_EUDR
        End Get
        Set(value As StringsColumn)
            _GrUni_EUDR = value
        End Set
    End Property

    Private Shared _GrUni_Aufgabe As New StringsColumn
    Protected Shared Property GrUni_Aufgabe As StringsColumn
        Get
            Return _GrUni_Aufgabe
        End Get
        Set(value As StringsColumn)
            _GrUni_Aufgabe = value
        End Set
    End Property


    ''' <summary>
    ''' Runs once per process, triggered by the first access to any shared member of C_GenOld. If
    ''' anything in it throws, the runtime reports a TypeInitializationException, and every later
    ''' access to the class fails the same way.
    ''' </summary>
    Shared Sub New()

        ' The id list is one comma-separated string with stray spaces, and its entries are not in
        ' numeric order (for example 3712 comes before 3710). The assignments below look up the
        ' bare number text, such as "2339". Any key they use must also appear in this string.
        ' Otherwise Dictionary.Item throws KeyNotFoundException, and because that happens inside
        ' the shared constructor, the whole type becomes unusable.
        Dim ColStrGroups As System.Collections.Generic.Dictionary(Of String, StringsColumn) = LoadGeneratorColString("GROUPS", 1, " 2296, 2297, 2298, 2299, 2300, 2301, 2302, 2303, 2308, 2309, 2310, 2311, 2314, 2315, 2339, 2340, 2341, 2342, 2343, 2344, 2345, 2346, 2347, 2348, 2349, 2350, 2351, 2352, 2353, 2354, 2355, 2356, 2365, 2367, 2369, 2371, 2373, 2375, 2376, 2377, 2378, 2379, 2381, 2383, 2385, 2387, 2389, 2391, 2393, 2395, 2397, 2419, 2421, 2423, 2425, 2427, 2428, 2430, 2432, 2434, 2436, 2438, 2440, 2442, 2444, 2446, 2452, 2511, 2512,2515,2517,2702,2835,2853,2854,2855,3309,3708,3709,3712,3710,3711,4616,4823,5037,4328", "")

        ' Each property receives whatever object the dictionary holds for its key. Which group a
        ' property holds depends only on the key string, so moving these lines around changes
        ' nothing, while editing a key changes the group.
        GrUni_Adr = ColStrGroups.Item("2339")
        GrUni_AdrFrei = ColStrGroups.Item("2340")
        GrUni_AdrErweitert = ColStrGroups.Item("2341")
        ' The customer and worker groups use keys 2512 and 2511, outside the 2339–2356 run used by
        ' the other address properties.
        GrUniAdrKunde = ColStrGroups.Item("2512")
        GrUniAdrArbeiter = ColStrGroups.Item("2511")
        GrUni_AdrKategorienGruppen = ColStrGroups.Item("2342")
        GrUni_AdrAnsprechpartner = ColStrGroups.Item("2343")
        GrUni_AdrZugeordneteAdressen = ColStrGroups.Item("2344")
        GrUni_AdrBankverbindung = ColStrGroups.Item("2345")
        GrUni_AdrWaldbesitzer = ColStrGroups.Item("2346")
        GrUni_AdrZertifizierungen = ColStrGroups.Item("2347")
        GrUni_AdrBeitraege = ColStrGroups.Item("2348")
        GrUni_AdrGebuhren = ColStrGroups.Item("2349")
        GrUni_AdrJournal = ColStrGroups.Item("2350")
        GrUni_AdrDokumente = ColStrGroups.Item("2351")
        GrUni_AdrBelege = ColStrGroups.Item("2352")
        GrUni_AdrGemarkungen = ColStrGroups.Item("2353")
        GrUni_AdrQuasatore = ColStrGroups.Item("2354")
        GrUni_AdrLohn = ColStrGroups.Item("2355")
        GrUni_AdrLagerplatz = ColStrGroups.Item("2356")

        ' Keys in this block do not follow the order of the properties. For example, the data
        ' group uses "2301" while the lot group uses "2298". Each property's key must be read from
        ' its own line, not inferred from its position.
        GrUni_HabKopfDaten = ColStrGroups.Item("2296")
        GrUni_HabKopfFrei = ColStrGroups.Item("2297")


        GrUni_HabDaten = ColStrGroups.Item("2301")
        GrUni_HabDatenFrei = ColStrGroups.Item("2302")

        GrUni_HabLos = ColStrGroups.Item("2298")
        GrUni_HabLosfrei = ColStrGroups.Item("2299")


        GrUni_HabPolter = ColStrGroups.Item("2300")
        ' "2835" lies outside the 2296–2303 range of its sibling groups. The pairing exists only
        ' through this explicit key.
        GrUni_HabPolterFrei = ColStrGroups.Item("2835")

        GrUni_HabVermarktung = ColStrGroups.Item("2303")
        ' Keys 2308 to 2311 are assigned out of order across these four properties, so match each
        ' property to its key by its own line.
        GrUni_AuftragVermarktung = ColStrGroups.Item("2311")
        GrUni_AuftragAnfrage = ColStrGroups.Item("2308")
        GrUni_AuftragQuasator = ColStrGroups.Item("2310")
        GrUni_AuftragFrei = ColStrGroups.Item("2309")
        GrUni_AuftragWaren = ColStrGroups.Item("2397")

        GrUni_BmKopf = ColStrGroups.Item("2314")
        GrUni_BmKopfFrei = ColStrGroups.Item("2315")


        ' From here on, most groups take odd keys from 2365 to 2397, each mapped individually
        ' rather than by a formula.
        GrUni_BelegKopf = ColStrGroups.Item("2365")
        GrUni_BelegKLR = ColStrGroups.Item("2367")

        GrUni_GeoTypObejctTable = ColStrGroups.Item("2369")
        GrUni_GeoTypObejctField = ColStrGroups.Item("2371")

        GrUni_AngebotKopf = ColStrGroups.Item("2373")
        GrUni_AngebotWaren = ColStrGroups.Item("2377")
        GrUni_AngebotAbschlag = ColStrGroups.Item("2381")
        GrUni_AngebotMwSt = ColStrGroups.Item("2389")

        GrUni_RechnungKopf = ColStrGroups.Item("2375")
        ' "3309" breaks the odd-number pattern that the other invoice keys (2375, 2379, 2383,
        ' 2391) follow.
        GrUni_RechnungKopfFrei = ColStrGroups.Item("3309")
        GrUni_RechnungWaren = ColStrGroups.Item("2379")
        GrUni_RechnungAbschlag = ColStrGroups.Item("2383")
        GrUni_RechnungMwSt = ColStrGroups.Item("2391")

        GrUni_VertragKopf = ColStrGroups.Item("2385")
        GrUni_VertragAdrKunde = ColStrGroups.Item("2452")
        GrUni_VertragWaren = ColStrGroups.Item("2387")
        GrUni_VertragPreise = ColStrGroups.Item("2393")
        GrUni_VertragMengen = ColStrGroups.Item("2395")

        GrUni_BereitsMeldung = ColStrGroups.Item("2419")

        GrUni_TransportAuftrag = ColStrGroups.Item("2421")
        GrUni_Lieferschei = ColStrGroups.Item("2423")
        ' The setter writes straight into its backing field. Once this runs, the getter returns
        ' the dictionary's object for "4328".
        GrUni_LieferscheinFrei = ColStrGroups.Item("4328")
        GrUni_LieferscheinDetail = ColStrGroups.Item("2425")
        GrUni_LieferscheinWaren = ColStrGroups.Item("2853")
        GrUni_LieferscheinVermarktung = ColStrGroups.Item("2854")
        GrUni_LieferscheinDetailFrei = ColStrGroups.Item("2855")
        GrUni_AnlieferBestaetigung = ColStrGroups.Item("2427")
        GrUni_LogistikJALVEVIA = ColStrGroups.Item("2702")
        ' "5037" appears near the end of the id string, after 4616 and 4823, yet it is assigned
        ' here among the logistics groups.
        GrUni_LogistikZert = ColStrGroups.Item("5037")
        ' The five CIM properties use keys 3708 to 3712 in sequence, even though the id string
        ' lists them as 3708, 3709, 3712, 3710, 3711.
        GrUni_CIM = ColStrGroups.Item("3708")
        GrUni_CIMFree = ColStrGroups.Item("3709")
        GrUni_CIMEvu = ColStrGroups.Item("3710")
        GrUni_CIMEvuDetail = ColStrGroups.Item("3711")
        GrUni_CIMFrachtbrief = ColStrGroups.Item("3712")

        ' These two keys, 4616 and 4823, come from the tail of the id string. Removing either one
        ' from the string would make this lookup throw during type initialization.
        GrUni_EUDR = ColStrGroups.Item("4616")
        GrUni_Aufgabe = ColStrGroups.Item("4823")
        ' Even keys 2428 to 2442 map in step to the eight WPV properties. Each setter replaces the
        ' instance created by that property's field initializer.
        GrUni_WPVkopf = ColStrGroups.Item("2428")
        GrUni_WPVplan = ColStrGroups.Item("2430")
        GrUni_WPVnachweis = ColStrGroups.Item("2432")
        GrUni_WPVquasatore = ColStrGroups.Item("2434")
        GrUni_WPVgemarkung = ColStrGroups.Item("2436")
        GrUni_WPVsortiment = ColStrGroups.Item("2438")
        GrUni_WPVmaterial = ColStrGroups.Item("2440")
        GrUni_WPVwaldbesitzer = ColStrGroups.Item("2442")

        GrUni_StehProtokllKopf = ColStrGroups.Item("2444")
        GrUni_StehProtokllHA = ColStrGroups.Item("2446")

        ' Keys 2515 and 2517 appear in the id string right after 2512, which the customer group
        ' uses.
        GrUni_Warenkatalog = ColStrGroups.Item("2515")

        GrUni_Mashchienen = ColStrGroups.Item("2517")

    End Sub

    ''' <summary>
    ''' Overload for callers that have no list for the third parameter. All arguments go through
    ''' unchanged, and a fresh empty ArrayList is inserted in third position, so the fuller overload
    ''' receives a new empty list on every call. The grid control and module config are passed ByRef
    ''' into the fuller overload's ByRef parameters. If that overload reassigns them, the caller's
    ''' variables change too.
    ''' </summary>
    Public Shared Sub LoadListView(ByVal pGrouping As Boolean, ByVal pArrListOfId As ArrayList, ByVal pNodeTag As String, ByVal pStrFrom As String, ByVal pStrWhere As String, ByRef pGcLvByRef As DevExpress.XtraGrid.GridControl, ByRef pCbMainByRef As ModuleConfig, pSelFieldID As Integer, pRefreshDataSource As Boolean, pIstIZ As Boolean)
        ' The two ArrayList arguments are placed in order, first pArrListOfId and then the new
        ' empty list. Swapping them would hand the fuller overload an empty id list.
        Call LoadListView(pGrouping, pArrListOfId, New ArrayList, pNodeTag, pStrFrom, pStrWhere, pGcLvByRef, pCbMainByRef, pSelFieldID, pRefreshDataSource, pIstIZ)
    End Sub


End Class
End Namespace
