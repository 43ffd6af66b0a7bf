''' <summary>
''' Factory-based registry für GenModule-Instanzen.
''' Statische Module werden nach dem Erzeugen gecacht,
''' dynamische Module werden pro Aufruf neu erzeugt.
''' 
''' Lokalisierung wird zentral durchgeführt: GetModule und CreateModuleUncached rufen LocalizeModule auf.
''' 
''' Faktoren (statische Typen): zentral in _factories registriert.
''' Dynamische GenModule (pro NodeTag unterschiedlich): via RegisterDynamic.
''' </summary>
Public Class GenModuleRegistry

    ''' <summary>
    ''' Names use the default case-sensitive comparer, so "adr" does not find "ADR".
    ''' </summary>
    Private Shared ReadOnly _factories As New Dictionary(Of String, Func(Of GenModule))
    ''' <summary>
    ''' Holds localized instances; every caller gets the same object, so changes to it are seen by
    ''' all.
    ''' </summary>
    Private Shared ReadOnly _cache As New Dictionary(Of String, GenModule)

    ' Factory für dynamische Module, die einen nodeTag benötigen.
    Private Shared ReadOnly _dynamicFactories As New Dictionary(Of String, Func(Of String, GenModule))

    ''' <summary>
    ''' Statische Initialisierung aller bekannten GenModule-Typen.
    ''' </summary>
    Shared Sub New()
        'Masken-Module
        Register("ADR", AddressOf C_Gen_ADR.CreateGenerator)
        Register("AUFTRAG", AddressOf C_Gen_Auftrag.CreateGenerator)
        Register("BELEG", AddressOf C_Gen_Beleg.CreateGenerator)
        Register("HAB", AddressOf C_Gen_HAB.CreateGenerator)
        Register("PLAN_OBRINO", AddressOf C_Gen_PlanOBRINO.CreateGenerator)
        Register("BER_MEL", AddressOf C_Gen_BRIRIVO_SIN.CreateGenerator)
        Register("ANLIEFERUNG", AddressOf C_Gen_BRIRIVO_DC.CreateGenerator)
        Register("TRANS_AUF", AddressOf C_Gen_BRIRIVO_TO.CreateGenerator)
        Register("LIEFERSCHEIN", AddressOf C_Gen_BRIRIVO_TDN.CreateGenerator)
        Register("ANNAHMESCHEIN", AddressOf C_Gen_BRIRIVO_AN.CreateGenerator)
        Register("STEH", AddressOf C_Gen_Steh.CreateGenerator)
        Register("WAREN", AddressOf C_Gen_WarenKatalog.CreateGenerator)
        Register("MASCHINENBUCH", AddressOf C_Gen_Maschienen.CreateGenerator)
        Register("RECH", AddressOf C_Gen_Rechnung.CreateGenerator)
        Register("ANGEBOT", AddressOf C_Gen_Angebot.CreateGenerator)
        Register("VERTRAG", AddressOf C_Gen_Vertrag.CreateGenerator)
        Register("WPV_KOPF", AddressOf C_Gen_WPV.CreateGenerator)
        Register("BM", AddressOf C_Gen_BM.CreateGenerator)
        Register("FORD", AddressOf C_Gen_Foerderung.CreateGenerator)
        Register("USERS", AddressOf C_Gen_Users.CreateGenerator)
        Register("ZEIT", AddressOf C_Gen_ZeitErfassung.CreateGenerator)
        Register("KLR", AddressOf C_Gen_KLR.CreateGenerator)
        Register("PLAN_FBW", AddressOf C_Gen_PlanFBW.CreateGenerator)
        Register("LAGER", AddressOf C_Gen_Lager.CreateGenerator)
        Register("HOLZLAGER", AddressOf C_Gen_HolzLager.CreateGenerator)
        Register("EUDR", AddressOf C_Gen_EUDR.CreateGenerator)
        Register("VERSAND_MAIL", AddressOf C_Gen_Mailversand.CreateGenerator)
        Register("LOSVO", AddressOf C_Gen_LosVorgabe.CreateGenerator)
        Register("SOLLSTUNDEN", AddressOf C_Gen_SollStunden.CreateGenerator)
        Register("KK", AddressOf C_Gen_KleineKunde.CreateGenerator)


        'Interne Tabellen
        Register("CIM", AddressOf C_Gen_CIM.CreateGenerator)
        Register("FILE", AddressOf C_Gen_Files.CreateGenerator)
        Register("REPORT_ADDONS", AddressOf C_Gen_ReportCust.CreateGenerator)


        'Module_Konstanten
        Register("OBJEKTTYPEN", AddressOf C_Gen_GeoFreiObjectTyp.CreateGenerator)
        Register("TBL", AddressOf C_Gen_Tabelle.CreateGenerator)
        Register("T_KLR_PROJEKT", AddressOf C_Gen_KLRProject.CreateGenerator)
        Register("T_QUASATOR", AddressOf C_Gen_Quasator.CreateGenerator)
        Register("T_GEMARKUNG", AddressOf C_Gen_Gemarkung.CreateGenerator)


        ' Dynamische Module, die nodeTag benötigen:
        RegisterDynamic("FREIOBJEKTE", Function(nodeTag) C_Gen_GeoFreiObject.CreateGenerator(nodeTag))
    End Sub


    Public Shared Sub Register(moduleName As String, factory As Func(Of GenModule))
        ' A repeated name replaces the factory and drops the cached instance, so the next lookup
        ' builds from the new factory.
        _factories(moduleName) = factory
        _cache.Remove(moduleName)
    End Sub

    ''' <summary>
    ''' Registriert ein dynamisches Modul (nodeTag als Parameter).
    ''' </summary>
    Public Shared Sub RegisterDynamic(moduleName As String, factory As Func(Of String, GenModule))
        ' Dynamic modules are never cached, so nothing is evicted here.
        _dynamicFactories(moduleName) = factory
    End Sub

    ''' <summary>
    ''' Liefert das lokalisierte Modul.
    ''' Dynamische Module werden pro Aufruf neu erzeugt, statische Module kommen aus dem Cache.
    ''' </summary>
    Public Shared Function GetModule(moduleName As String, Optional nodeTag As String = Nothing) As GenModule
        ' Dynamic names win: a name registered both ways never reaches the static cache.
        If _dynamicFactories.ContainsKey(moduleName) Then
            ' nodeTag is passed unchanged, Nothing when omitted; each call builds and localizes a
            ' new instance.
            Dim dyn = _dynamicFactories(moduleName)(nodeTag)
            C_GenLocalizer.LocalizeModule(dyn)
            Return dyn
        End If
        Return GetOrCreate(moduleName)
    End Function

    Public Shared Function IsDynamic(moduleName As String) As Boolean
        Return _dynamicFactories.ContainsKey(moduleName)
    End Function

    ''' <summary>
    ''' Gibt ein Modul zurück und castet zu T.
    ''' </summary>
    Public Shared Function GetModule(Of T As GenModule)(moduleName As String, Optional nodeTag As String = Nothing) As T
        Dim m = GetModule(moduleName, nodeTag)
        ' A type mismatch throws instead of returning Nothing.
        If TypeOf m Is T Then
            Return DirectCast(m, T)
        End If
        Throw New InvalidCastException($"Module '{moduleName}' is {m.GetType().Name}, expected {GetType(T).Name}")
    End Function

    ''' <summary>Liefert alle registrierten Modul-Namen.</summary>
    Public Shared Function GetRegisteredModuleNames() As List(Of String)
        ' Static names only; dynamic ones such as FREIOBJEKTE are not listed, IsDynamic covers
        ' them.
        Return _factories.Keys.ToList()
    End Function

    ''' <summary>
    ''' Erstellt eine frische, lokalisierte Instanz ohne Cache.
    ''' </summary>
    Public Shared Function CreateModuleUncached(moduleName As String, Optional nodeTag As String = Nothing) As GenModule
        Dim result As GenModule
        ' Neither reads nor fills the cache and ignores SharedDataChanges.
        If _dynamicFactories.ContainsKey(moduleName) Then
            result = _dynamicFactories(moduleName)(nodeTag)
        Else
            Dim factory As Func(Of GenModule) = Nothing
            If Not _factories.TryGetValue(moduleName, factory) Then
                Throw New KeyNotFoundException($"GenModule '{moduleName}' is not registered.")
            End If
            result = factory()
        End If
        C_GenLocalizer.LocalizeModule(result)
        Return result
    End Function


    ''' <summary>
    ''' Liefert das Modul aus dem Cache oder erzeugt, lokalisiert und cacht es.
    ''' </summary>
    Private Shared Function GetOrCreate(moduleName As String) As GenModule
        ' The flag is checked only on static lookups; it empties the whole cache, so each module
        ' is rebuilt on its next lookup.
        If C_ObneZoGenDLL.SharedDataChanges Then
            _cache.Clear()
            C_ObneZoGenDLL.SharedDataChangesReset()
        End If
        Dim cachedModule As GenModule = Nothing
        If _cache.TryGetValue(moduleName, cachedModule) Then
            Return cachedModule
        End If

        Dim factory As Func(Of GenModule) = Nothing
        If Not _factories.TryGetValue(moduleName, factory) Then
            Throw New KeyNotFoundException($"GenModule '{moduleName}' is not registered.")
        End If

        ' If the factory or the database lookup throws, nothing is cached and the next call tries
        ' again.
        Dim instance = factory()
        C_GenLocalizer.LocalizeModule(instance)
        ' Cached only after localization, in the language current at that time; a later language
        ' change applies only after the cache is cleared.
        _cache(moduleName) = instance
        Return instance
    End Function


End Class
