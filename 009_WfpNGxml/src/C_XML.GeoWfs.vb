' Adds a record to an XML file on disk and saves it back to the same path. The file is loaded, and
' a new WFS element is inserted as the first child of the first DATA element under the GEO_WFS
' root. One child element per string argument is then appended to that WFS element, in the order
' the blocks appear. Each call adds another WFS record and leaves earlier records in place.
Partial Public Class C_XML

    '************************WFS*************************************

    Public Shared Sub CreateXMLGEO_WFS(ByVal _DokumentXML As XDocument, _PathFileName As String, ByVal GUID As String, ByVal User As String, ByVal ACL As String, ByVal Aktion As String, ByVal Info As String, ByVal Program As String, ByVal DB As String, ByVal Version As String, ByVal F_Name As String, ByVal F_Strasse As String, ByVal F_PLZ_ORT As String, ByVal Gemeinde_Schls As String, ByVal Gemeinde As String, ByVal Gemarkung_Knzhl As String, ByVal Gemarkung As String, ByVal Zaehler As String, ByVal Nenner As String, ByVal ID_GIS_GEO As String, ByVal ID_GEMARKUNG As String)

        ' The passed-in document is replaced by a fresh load from the path. The parameter is
        ' ByVal, so the caller's variable keeps its own object and sees the result only through
        ' the saved file.
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim XML_KOPF = From GEO_WFS In _DokumentXML.Elements("GEO_WFS").Elements("DATA")
        ' Only the first DATA element under the root is used. If the file has no GEO_WFS/DATA
        ' element, this yields Nothing and the AddFirst call below fails.
        Dim XML_KOPF_Data = XML_KOPF(0)
        Dim XML_Content = New XElement("WFS")
        XML_Content.Add("")
        ' AddFirst places the new WFS ahead of any WFS elements written by earlier calls, so they
        ' stay behind it.
        XML_KOPF_Data.AddFirst(XML_Content)

        ' This query is deferred and re-evaluated at each XML_WFS(0) access. Because the new WFS
        ' was inserted first, index 0 always resolves to the element just created, so every child
        ' lands in the fresh record and never in an older one.
        Dim XML_WFS = From WFS In _DokumentXML.Elements("GEO_WFS").Elements("DATA").Elements("WFS")

        Dim GUID_AKTION_Data = XML_WFS(0)
        Dim XML_GUID_AKTION_Content = New XElement("GUID_AKTION")
        ' Add appends each child after the previous one, so the element order in the file follows
        ' the order of these blocks. A Nothing argument leaves its element empty instead of
        ' failing.
        XML_GUID_AKTION_Content.Add(GUID)
        GUID_AKTION_Data.Add(XML_GUID_AKTION_Content)

        Dim BENUTZER_Data = XML_WFS(0)
        Dim XML_User_Content = New XElement("BENUTZER")
        XML_User_Content.Add(User)
        BENUTZER_Data.Add(XML_User_Content)

        Dim ACL_Data = XML_WFS(0)
        Dim XML_ACL_Content = New XElement("ACL")
        XML_ACL_Content.Add(ACL)
        ACL_Data.Add(XML_ACL_Content)

        Dim AKTION_Data = XML_WFS(0)
        Dim XML_AKTION_Content = New XElement("AKTION")
        XML_AKTION_Content.Add(Aktion)
        AKTION_Data.Add(XML_AKTION_Content)

        Dim INFO_Data = XML_WFS(0)
        Dim XML_INFO_Content = New XElement("INFO")
        XML_INFO_Content.Add(Info)
        INFO_Data.Add(XML_INFO_Content)

        Dim PROGRAMM_Data = XML_WFS(0)
        Dim XML_PROGRAMM_Content = New XElement("PROGRAMMNAME")
        XML_PROGRAMM_Content.Add(Program)
        PROGRAMM_Data.Add(XML_PROGRAMM_Content)

        Dim DATABASE_Data = XML_WFS(0)
        Dim XML_DATABASE_Content = New XElement("DATABASE")
        XML_DATABASE_Content.Add(DB)
        DATABASE_Data.Add(XML_DATABASE_Content)

        Dim NG_VERSION_Data = XML_WFS(0)
        Dim XML_NG_VERSION_Content = New XElement("NG_VERSION")
        XML_NG_VERSION_Content.Add(Version)
        NG_VERSION_Data.Add(XML_NG_VERSION_Content)

        Dim FIRMA_NAME_Data = XML_WFS(0)
        Dim XML_FIRMA_NAME_Content = New XElement("FIRMA_NAME")
        XML_FIRMA_NAME_Content.Add(F_Name)
        FIRMA_NAME_Data.Add(XML_FIRMA_NAME_Content)

        Dim FIRMA_STRASSE_Data = XML_WFS(0)
        Dim XML_FIRMA_STRASSE_Content = New XElement("FIRMA_STRASSE")
        XML_FIRMA_STRASSE_Content.Add(F_Strasse)
        FIRMA_STRASSE_Data.Add(XML_FIRMA_STRASSE_Content)

        Dim FIRMA_PLZ_ORT_Data = XML_WFS(0)
        Dim XML_FIRMA_PLZ_ORT_Content = New XElement("FIRMA_PLZ_ORT")
        XML_FIRMA_PLZ_ORT_Content.Add(F_PLZ_ORT)
        FIRMA_PLZ_ORT_Data.Add(XML_FIRMA_PLZ_ORT_Content)

        Dim GEMEINDE_SCHLUESSEL_Data = XML_WFS(0)
        Dim XML_GEMEINDE_SCHLUESSEL_Content = New XElement("GEMEINDESCHLUESSEL")
        XML_GEMEINDE_SCHLUESSEL_Content.Add(Gemeinde_Schls)
        GEMEINDE_SCHLUESSEL_Data.Add(XML_GEMEINDE_SCHLUESSEL_Content)

        Dim GEMEINDE_Data = XML_WFS(0)
        Dim XML_GEMEINDE_Content = New XElement("GEMEINDE")
        XML_GEMEINDE_Content.Add(Gemeinde)
        GEMEINDE_Data.Add(XML_GEMEINDE_Content)

        Dim GEMARKUNGS_KENNZAHL_Data = XML_WFS(0)
        Dim XML_GEMARKUNGS_KENNZAHL_Content = New XElement("GEMARKUNGSKENNZAHL")
        XML_GEMARKUNGS_KENNZAHL_Content.Add(Gemarkung_Knzhl)
        GEMARKUNGS_KENNZAHL_Data.Add(XML_GEMARKUNGS_KENNZAHL_Content)

        Dim GEMARKUNG_Data = XML_WFS(0)
        Dim XML_GEMARKUNG_Content = New XElement("GEMARKUNG")
        XML_GEMARKUNG_Content.Add(Gemarkung)
        GEMARKUNG_Data.Add(XML_GEMARKUNG_Content)

        Dim ZAEHLER_Data = XML_WFS(0)
        Dim XML_ZAEHLER_Content = New XElement("ZAEHLER")
        XML_ZAEHLER_Content.Add(Zaehler)
        ZAEHLER_Data.Add(XML_ZAEHLER_Content)

        Dim NENNER_Data = XML_WFS(0)
        Dim XML_NENNER_Content = New XElement("NENNER")
        XML_NENNER_Content.Add(Nenner)
        NENNER_Data.Add(XML_NENNER_Content)

        Dim ID_GIS_GEO_Data = XML_WFS(0)
        Dim XML_ID_GIS_GEO_Content = New XElement("ID_GIS_GEO")
        XML_ID_GIS_GEO_Content.Add(ID_GIS_GEO)
        ID_GIS_GEO_Data.Add(XML_ID_GIS_GEO_Content)

        Dim ID_GEMARKUNG_Data = XML_WFS(0)
        Dim XML_ID_GEMARKUNG_Content = New XElement("ID_GEMARKUNG")
        XML_ID_GEMARKUNG_Content.Add(ID_GEMARKUNG)
        ID_GEMARKUNG_Data.Add(XML_ID_GEMARKUNG_Content)
        ' This overwrites the file that was loaded at the start, now including the new WFS record.
        _DokumentXML.Save(_PathFileName)
    End Sub

End Class
