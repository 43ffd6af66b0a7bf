' Turns an app configuration XML into rows of the JALVEVIA_APP_KONFIG header, detail and text
' tables for one model. ImportConfig reads the document once with LINQ to XML and builds plain SQL
' strings from its elements through unqualified helpers such as ValueToSQL, getJalveviaField,
' getImportJalveviaFieldAdr, getImportFilterINS and GetSQLField, then hands each string to C_Data.
' ConfigID links every statement: it is created first when zero, then used by the header UPDATE,
' the detail DELETE, every detail tuple and the text rows. Detail tuples are buffered per section
' and flushed as one multi-row INSERT before the next section starts.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Linq
Imports System.Runtime.InteropServices.ComTypes
Imports SoltaRo.DALLogistik
Imports SoltaRo.DALLogistik.DAL
Imports SoltaRo.DALLogistik.DTO
Imports ObtaTro
Imports CalbeTra

Partial Public Class C_LogistikAppConfig

#Region "Import"

    ''' <summary>
    ''' Imports one XML configuration under the header ConfigID and returns False only when no
    ''' MIDETOR element with children exists. The header is updated first, then detail rows are
    ''' replaced, then texts are replaced when the file holds any.
    ''' </summary>
    Public Function ImportConfig(xmlPath As String, ModelID As Integer, ByRef ConfigID As Integer) As Boolean
        ' XDocument.Load reads the whole file into memory. A missing file or malformed XML throws
        ' here, and because the method has no handler, the exception reaches the caller before any
        ' SQL has run.
        Dim XDoc As XDocument = XDocument.Load(xmlPath)

        ' The settings root is the first element in document order whose local name matches
        ' MIDETOR, ignoring case and namespace, and that has child elements. An empty MIDETOR
        ' element is passed over for a later one, and if none qualifies, nothing is written to the
        ' database.
        Dim xeConfig As XElement = XDoc.Descendants().Where(Function(n) n.Name.LocalName.ToUpper() = "MIDETOR".ToUpper() And n.HasElements).FirstOrDefault()

        If xeConfig Is Nothing Then
            Return False
        End If

        ' The export path defaults to the imported file itself and is only replaced when the model
        ' row is found.
        Dim pathNew As String = xmlPath

        ' Putting "0" in front of the number still yields a valid numeric literal: ModelID 12
        ' gives "ID =012", which SQL reads as 12, and ModelID 0 gives "ID =00".
        Dim dtModel As DataTable = C_Data.Table("SELECT NAME FROM MODELS WHERE  ID =0" & ModelID)

        If dtModel.Rows.Count > 0 Then
            ' The new path keeps the source directory and swaps the file name for the model name
            ' plus ".xml", with characters the formatter treats as illegal replaced by "_". For
            ' xmlPath data\cfg.xml and model name Demo, the result is data\Demo.xml.
            pathNew = IO.Path.Combine(IO.Path.GetDirectoryName(xmlPath), c_format.replaceIlegallCharFilename(dtModel.Rows(0)("NAME").ToString(), "_") & ".xml")
        End If

        dtModel = Nothing

        ' A ConfigID of zero means no header exists yet. The INSERT creates one with only
        ' ID_MODELS set, OUTPUT INSERTED.ID returns its key as a one-cell table, and because
        ' ConfigID is ByRef the caller receives the new key. The UPDATE below then fills the
        ' remaining columns, so new and existing headers are written through the same path.
        If ConfigID = 0 Then
            ConfigID = C_Data.Table("INSERT INTO JALVEVIA_APP_KONFIG_KOPF (ID_MODELS) OUTPUT INSERTED.ID VALUES (" & ModelID & ") ").Rows(0)(0)
        End If


        Dim StrSQl As String = ""

        ' Each value from ValueToSQL is appended directly after "= " with no quotes added, so it
        ' must already be a complete SQL literal for the requested type; only EXPORTPFAD is quoted
        ' here, with single quotes in the path doubled. Element names do not always equal column
        ' names: INFO_ANZEIGEN is read from INFOS_ANZEIGEN, and TO_SINGLE_TDN and
        ' TDN_NUMBER_CENTRAL from mixed-case element names. Renaming a column or element therefore
        ' means changing the string here as well.
        StrSQl = "UPDATE JALVEVIA_APP_KONFIG_KOPF SET ID_MODELS =" & ModelID _
                 & " , VERSION = " & ValueToSQL(xeConfig, "CONFIG_VERSION", GetType(String)) _
                 & " , TO_NEU = " & ValueToSQL(xeConfig, "TO_NEU", GetType(Boolean)) _
                 & " , TO_EDIT = " & ValueToSQL(xeConfig, "TO_EDIT", GetType(Boolean)) _
                 & " , TO_LAGERORT = " & ValueToSQL(xeConfig, "TO_LAGERORT", GetType(Boolean)) _
                 & " , SIN_NEU = " & ValueToSQL(xeConfig, "SIN_NEU", GetType(Boolean)) _
                 & " , SIN_EDIT = " & ValueToSQL(xeConfig, "SIN_EDIT", GetType(Boolean)) _
                 & " , SIN_ASSISTENT = " & ValueToSQL(xeConfig, "SIN_ASSISTENT", GetType(Boolean)) _
                 & " , TO_GALERIE = " & ValueToSQL(xeConfig, "TO_GALERIE", GetType(Boolean)) _
                 & " , SIN_GALERIE = " & ValueToSQL(xeConfig, "SIN_GALERIE", GetType(Boolean)) _
                 & " , TDN_GALERIE = " & ValueToSQL(xeConfig, "TDN_GALERIE", GetType(Boolean)) _
                 & " , KARTE_GEO = " & ValueToSQL(xeConfig, "KARTE_GEO", GetType(Boolean)) _
                 & " , LFS_PROJECT_ADD_DELETE = " & ValueToSQL(xeConfig, "LFS_PROJECT_ADD_DELETE", GetType(Boolean)) _
                 & " , TA_PROJECT_ADD_DELETE = " & ValueToSQL(xeConfig, "TA_PROJECT_ADD_DELETE", GetType(Boolean)) _
                 & " , TDN_GPS_MANUAL = " & ValueToSQL(xeConfig, "TDN_GPS_MANUAL", GetType(Boolean)) _
                 & " , TDN_REST_CALC = " & ValueToSQL(xeConfig, "TDN_REST_CALC", GetType(Boolean)) _
                 & " , TO_AUFTRAGSENDE_AUTO = " & ValueToSQL(xeConfig, "TO_AUFTRAGSENDE_AUTO", GetType(Boolean)) _
                 & " , TO_ZULADEN_FILTER = " & ValueToSQL(xeConfig, "TO_ZULADEN_FILTER", GetType(Boolean)) _
                 & " , TDN_BLANKO_DECLINE = " & ValueToSQL(xeConfig, "TDN_BLANKO_DECLINE", GetType(Boolean)) _
                 & " , TDN_STORNO_DECLINE = " & ValueToSQL(xeConfig, "TDN_STORNO_DECLINE", GetType(Boolean)) _
                 & " , SIN_SPEICHERN_BTN = " & ValueToSQL(xeConfig, "SIN_SPEICHERN_BTN", GetType(Boolean)) _
                 & " , SIN_LOESCHEN_BTN = " & ValueToSQL(xeConfig, "SIN_LOESCHEN_BTN", GetType(Boolean)) _
                 & " , TO_LOESCHEN_BTN = " & ValueToSQL(xeConfig, "TO_LOESCHEN_BTN", GetType(Boolean)) _
                 & " , TO_SPEICHERN_BTN = " & ValueToSQL(xeConfig, "TO_SPEICHERN_BTN", GetType(Boolean)) _
                 & " , TDN_GPS_FORCE = " & ValueToSQL(xeConfig, "TDN_GPS_FORCE", GetType(Boolean)) _
                 & " , NEWS_ANZEIGEN = " & ValueToSQL(xeConfig, "NEWS_ANZEIGEN", GetType(Boolean)) _
                 & " , INFO_ANZEIGEN = " & ValueToSQL(xeConfig, "INFOS_ANZEIGEN", GetType(Boolean)) _
                 & " , TO_VALID = " & ValueToSQL(xeConfig, "TO_VALID", GetType(Boolean)) _
                 & " , STAPEL_EDIT = " & ValueToSQL(xeConfig, "STAPEL_EDIT", GetType(Boolean)) _
                 & " , SIN_CERT_EDIT = " & ValueToSQL(xeConfig, "SIN_CERT_EDIT", GetType(Boolean)) _
                 & " , SIN_CERT_ADD_DELETE = " & ValueToSQL(xeConfig, "SIN_CERT_ADD_DELETE", GetType(Boolean)) _
                 & " , TO_CERT_EDIT = " & ValueToSQL(xeConfig, "TO_CERT_EDIT", GetType(Boolean)) _
                 & " , TO_CERT_ADD_DELETE = " & ValueToSQL(xeConfig, "TO_CERT_ADD_DELETE", GetType(Boolean)) _
                 & " , TDN_CERT_EDIT = " & ValueToSQL(xeConfig, "TDN_CERT_EDIT", GetType(Boolean)) _
                 & " , TDN_CERT_ADD_DELETE = " & ValueToSQL(xeConfig, "TDN_CERT_ADD_DELETE", GetType(Boolean)) _
                 & " , TO_ARTICLE_EDIT = " & ValueToSQL(xeConfig, "TO_ARTICLE_EDIT", GetType(Boolean)) _
                 & " , TDN_ARTICLE_EDIT = " & ValueToSQL(xeConfig, "TDN_ARTICLE_EDIT", GetType(Boolean)) _
                 & " , TDN_ZULADEN_DECLINE = " & ValueToSQL(xeConfig, "TDN_ZULADEN_DECLINE", GetType(Boolean)) _
                 & " , TO_SINGLE_TDN = " & ValueToSQL(xeConfig, "TO_single_TDN", GetType(Boolean)) _
                 & " , TDN_NUMBER_CENTRAL = " & ValueToSQL(xeConfig, "TDN_number_central", GetType(Boolean)) _
                 & " , TDN_INHERIT = " & ValueToSQL(xeConfig, "TDN_INHERIT", GetType(Boolean)) _
                 & " , PRETRANSP_TO_MENGE_IN_TDN = " & ValueToSQL(xeConfig, "PRETRANSP_TO_MENGE_IN_TDN", GetType(Boolean)) _
                 & " , TDN_KENNZEICHEN_SLIDER = " & ValueToSQL(xeConfig, "TDN_KENNZEICHEN_SLIDER", GetType(Boolean)) _
                 & " , CNT_VIEW = " & ValueToSQL(xeConfig, "CNT_VIEW", GetType(Boolean)) _
                 & " , CNT_EDIT = " & ValueToSQL(xeConfig, "CNT_EDIT", GetType(Boolean)) _
                 & " , CNT_COPY = " & ValueToSQL(xeConfig, "CNT_COPY", GetType(Boolean)) _
                 & " , TO_SCAN_FELD = " & ValueToSQL(xeConfig, "TO_SCAN_FELD", GetType(String)) _
                 & " , TDN_FELD_GEPRUEFT = " & ValueToSQL(xeConfig, "TDN_FELD_GEPRUEFT", GetType(String)) _
                 & " , EXPORTPFAD = '" & pathNew.Replace("'", "''") & "'" _
                 & " , LOGO_NAME = " & ValueToSQL(xeConfig, "LOGO_NAME", GetType(String)) _
                 & " , FARBE_HAUPT = " & ValueToSQL(xeConfig, "FARBE_HAUPT", GetType(String)) _
                 & " , FARBE_HAUPT_TEXT = " & ValueToSQL(xeConfig, "FARBE_HAUPT_TEXT", GetType(String)) _
                 & " , FARBE_HINTERGRUND = " & ValueToSQL(xeConfig, "FARBE_HINTERGRUND", GetType(String)) _
                 & " , ANZAHL_PHOTOS = " & ValueToSQL(xeConfig, "ANZAHL_PHOTOS", GetType(Decimal))


        ' Descendants.Elements("Status") finds any element named exactly Status, with no
        ' namespace, at any depth below the root, and uses the first in document order. The twelve
        ' status columns are added only when that element exists; otherwise the UPDATE leaves them
        ' with their stored values.
        Dim xeStatus As XElement = XDoc.Descendants.Elements("Status").Select(Function(a) a).FirstOrDefault
        If xeStatus IsNot Nothing Then
            StrSQl = StrSQl _
                     & " , STORNIERT = " & ValueToSQL(xeStatus, "Storniert", GetType(Boolean)) _
                     & " , ANGENOMMEN = " & ValueToSQL(xeStatus, "Angenommen", GetType(Boolean)) _
                     & " , ABGELEHNT = " & ValueToSQL(xeStatus, "Abgelehnt", GetType(Boolean)) _
                     & " , AUFTRAGSBEGINN = " & ValueToSQL(xeStatus, "Auftragsbeginn", GetType(Boolean)) _
                     & " , UNTERBROCHEN = " & ValueToSQL(xeStatus, "Unterbrochen", GetType(Boolean)) _
                     & " , ABGEBROCHEN = " & ValueToSQL(xeStatus, "Abgebrochen", GetType(Boolean)) _
                     & " , FAHREINSREVIER = " & ValueToSQL(xeStatus, "FahreInsRevier", GetType(Boolean)) _
                     & " , LFSERSTELLEN = " & ValueToSQL(xeStatus, "LfsErstellen", GetType(Boolean)) _
                     & " , UNTERSCHRIFT = " & ValueToSQL(xeStatus, "Unterschrift", GetType(Boolean)) _
                     & " , VERLASSEREVIER = " & ValueToSQL(xeStatus, "VerlasseRevier", GetType(Boolean)) _
                     & " , AMLIEFERORTANGEKOMMEN = " & ValueToSQL(xeStatus, "AmLieferortangekommen", GetType(Boolean)) _
                     & " , AUFTRAGSENDE = " & ValueToSQL(xeStatus, "Auftragsende", GetType(Boolean))

        End If

        ' Uses the same twelve child names as the Status block but writes them to the _MANUELL
        ' columns. If Status_manuell is absent, those columns keep their stored values.
        Dim xeStatusManuell As XElement = XDoc.Descendants.Elements("Status_manuell").Select(Function(a) a).FirstOrDefault
        If xeStatusManuell IsNot Nothing Then
            StrSQl = StrSQl _
                     & " , STORNIERT_MANUELL = " & ValueToSQL(xeStatusManuell, "Storniert", GetType(Boolean)) _
                     & " , ANGENOMMEN_MANUELL = " & ValueToSQL(xeStatusManuell, "Angenommen", GetType(Boolean)) _
                     & " , ABGELEHNT_MANUELL = " & ValueToSQL(xeStatusManuell, "Abgelehnt", GetType(Boolean)) _
                     & " , AUFTRAGSBEGINN_MANUELL = " & ValueToSQL(xeStatusManuell, "Auftragsbeginn", GetType(Boolean)) _
                     & " , UNTERBROCHEN_MANUELL = " & ValueToSQL(xeStatusManuell, "Unterbrochen", GetType(Boolean)) _
                     & " , ABGEBROCHEN_MANUELL = " & ValueToSQL(xeStatusManuell, "Abgebrochen", GetType(Boolean)) _
                     & " , FAHREINSREVIER_MANUELL = " & ValueToSQL(xeStatusManuell, "FahreInsRevier", GetType(Boolean)) _
                     & " , LFSERSTELLEN_MANUELL = " & ValueToSQL(xeStatusManuell, "LfsErstellen", GetType(Boolean)) _
                     & " , UNTERSCHRIFT_MANUELL = " & ValueToSQL(xeStatusManuell, "Unterschrift", GetType(Boolean)) _
                     & " , VERLASSEREVIER_MANUELL = " & ValueToSQL(xeStatusManuell, "VerlasseRevier", GetType(Boolean)) _
                     & " , AMLIEFERORTANGEKOMMEN_MANUELL = " & ValueToSQL(xeStatusManuell, "AmLieferortangekommen", GetType(Boolean)) _
                     & " , AUFTRAGSENDE_MANUELL = " & ValueToSQL(xeStatusManuell, "Auftragsende", GetType(Boolean))
        End If

        ' Despite its variable name, this holds the Status_online element, whose twelve child
        ' names feed the _ONLINE columns.
        Dim xeStatusAngenommen As XElement = XDoc.Descendants.Elements("Status_online").Select(Function(a) a).FirstOrDefault
        If xeStatusAngenommen IsNot Nothing Then
            StrSQl = StrSQl _
                     & " , STORNIERT_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Storniert", GetType(Boolean)) _
                     & " , ANGENOMMEN_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Angenommen", GetType(Boolean)) _
                     & " , ABGELEHNT_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Abgelehnt", GetType(Boolean)) _
                     & " , AUFTRAGSBEGINN_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Auftragsbeginn", GetType(Boolean)) _
                     & " , UNTERBROCHEN_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Unterbrochen", GetType(Boolean)) _
                     & " , ABGEBROCHEN_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Abgebrochen", GetType(Boolean)) _
                     & " , FAHREINSREVIER_ONLINE = " & ValueToSQL(xeStatusAngenommen, "FahreInsRevier", GetType(Boolean)) _
                     & " , LFSERSTELLEN_ONLINE = " & ValueToSQL(xeStatusAngenommen, "LfsErstellen", GetType(Boolean)) _
                     & " , UNTERSCHRIFT_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Unterschrift", GetType(Boolean)) _
                     & " , VERLASSEREVIER_ONLINE = " & ValueToSQL(xeStatusAngenommen, "VerlasseRevier", GetType(Boolean)) _
                     & " , AMLIEFERORTANGEKOMMEN_ONLINE = " & ValueToSQL(xeStatusAngenommen, "AmLieferortangekommen", GetType(Boolean)) _
                     & " , AUFTRAGSENDE_ONLINE = " & ValueToSQL(xeStatusAngenommen, "Auftragsende", GetType(Boolean))
        End If

        ' The WHERE clause must be appended last, after all optional status blocks, so that every
        ' SET part stays inside one statement and only the header with this ConfigID changes.
        StrSQl = StrSQl _
                 & " WHERE ID =0" & ConfigID


        ' The header update runs before any detail row is deleted or inserted, so a failure here
        ' stops the method with the old detail rows still in place.
        C_Data.ExecuteSQL(StrSQl)

        ' Löschen aktuell vorhander Einstellungen von diesem Log
        C_Data.ExecuteSQL("DELETE FROM JALVEVIA_APP_KONFIG WHERE ID_JALVEVIA_APP_KONFIG_KOPF=0" & ConfigID)

        'Import der aktuellen Einstellungen

        Dim str_Field As String = " INSERT INTO JALVEVIA_APP_KONFIG (ID_JALVEVIA_APP_KONFIG_KOPF, ID_T_JALVEVIA_FELDER, DATATYPE, ROWNUMBER_DETAIL, ROWNUMBER_OVERVIEW,  ROWNUMBER_MAP_TOOLTIP , BEZEICHNUNG, READONLY, ZEILENUMBRUCH_DETAIL, ZEILENUMBRUCH_OVERVIEW,   ZEILENUMBRUCH_MAP_TOOLTIP,  MANDATORY_STATUS, BARCODE,  USER_EDIT, DEFAULT_VALUE, SQL_VALUE, VALUE_DISPLAY,  SQL ,IST_FILTER )  VALUES "

        ' One buffer serves all sections. Each section adds tuples matching the nineteen columns
        ' of the INSERT prefix, and the list is cleared after each flush so no tuple is inserted
        ' twice. The detail DELETE above always runs, so a file without any field sections leaves
        ' the header with no detail rows.
        Dim StrList As List(Of String) = New List(Of String)
        '' Filter 

        Dim xeFilter As XElement = XDoc.Descendants.Elements("FILTER").Select(Function(a) a).FirstOrDefault

        ' Filter entries come from the first FILTER element. getImportFilterINS returns finished
        ' VALUES tuples for the "TO" and "SIN" categories, and an empty result adds nothing.
        If xeFilter IsNot Nothing AndAlso xeFilter.HasElements Then
            ' Transportauftrag
            Dim xe_To As XElement = xeFilter.Elements("TransportOrder").FirstOrDefault
            If xe_To IsNot Nothing Then
                Dim ListTO As List(Of String) = getImportFilterINS(ConfigID, "TO", xe_To)
                If ListTO.Count > 0 Then StrList.AddRange(ListTO)
            End If
            ' Supply Information Note
            Dim xe_SIN As XElement = xeFilter.Elements("SupplyInformationNote").FirstOrDefault
            If xe_SIN IsNot Nothing Then
                Dim ListSIN As List(Of String) = getImportFilterINS(ConfigID, "SIN", xe_SIN)
                If ListSIN.Count > 0 Then StrList.AddRange(ListSIN)
            End If

        End If
        ' Filter rows are sent as their own INSERT, separate from the field rows of the sections
        ' that follow. Join puts commas between tuples, so two tuples become "INSERT ... VALUES
        ' (...),(...)".
        If StrList.Count > 0 Then
            StrSQl = str_Field & Join(StrList.ToArray(), ",")
            C_Data.ExecuteSQL(StrSQl)
            StrList.Clear()
        End If

        ' Transportauftrag
        Dim xeT_Table As XElement = XDoc.Descendants.Elements("TransportOrder").Where(Function(w) w.Parent IsNot Nothing AndAlso w.Parent.Name.LocalName = "CONFIG").Select(Function(a) a).FirstOrDefault

        ' The parent check keeps this from picking up the TransportOrder inside FILTER. Only a
        ' TransportOrder whose parent's local name is exactly CONFIG counts, and one without
        ' children is ignored.
        If xeT_Table IsNot Nothing AndAlso xeT_Table.HasElements Then

            ' Alle KindElemente abfragen
            Dim listCh As List(Of XElement) = xeT_Table.Elements.Select(Function(e) e).ToList

            ' Each child is dispatched by its name, compared case-insensitively. Project children
            ' are looked up in the "TO_PROJ" category, Address children two levels deep in
            ' "TO_ADR", and anything else by its own name in "TO". A Project or Address element
            ' without children falls to the last branch and is looked up as a plain "TO" field of
            ' that name. Elements with no matching field row are skipped without error.
            For Each mf In listCh
                ' Name

                Dim nMF As String = mf.Name.LocalName

                If nMF.ToLower = "Project".ToLower AndAlso mf.HasElements Then
                    ' Subarrays
                    Dim ChSub As List(Of XElement) = mf.Elements.Select(Function(p) p).ToList
                    For Each xl In ChSub

                        ' XField
                        Dim nsub As String = xl.Name.LocalName

                        Dim drF As DataRow = getJalveviaField(nsub, "TO_PROJ")

                        If drF IsNot Nothing Then
                            ' GetSQLField turns the XML element and its field definition row into
                            ' one VALUES tuple. Every call in this method passes False as the last
                            ' argument.
                            StrList.Add(GetSQLField(ConfigID, xl, drF, False))
                        End If

                    Next
                ElseIf nMF.ToLower = "Address".ToLower AndAlso mf.HasElements Then

                    ' Subarrays
                    Dim ChSub As List(Of XElement) = mf.Elements.Select(Function(p) p).ToList
                    For Each xl In ChSub
                        ' An address group without child elements is skipped entirely, since only
                        ' the elements inside a group name fields.
                        If xl.HasElements Then
                            ' 2. Subarray

                            Dim ListXL As List(Of XElement) = xl.Elements.Select(Function(a) a).ToList
                            For Each xl2 In ListXL
                                ' XField
                                Dim nsub As String = xl2.Name.LocalName

                                ' Address fields are keyed by two names, the grouping element and
                                ' the field inside it, both passed to getImportJalveviaFieldAdr with
                                ' the "TO_ADR" category.
                                Dim drF As DataRow = getImportJalveviaFieldAdr(xl.Name.LocalName, nsub, "TO_ADR")

                                If drF IsNot Nothing Then
                                    StrList.Add(GetSQLField(ConfigID, xl2, drF, False))
                                End If

                            Next
                        End If
                    Next

                Else

                    Dim drF As DataRow = getJalveviaField(nMF, "TO")

                    If drF IsNot Nothing Then
                        StrList.Add(GetSQLField(ConfigID, mf, drF, False))
                    End If

                End If

            Next


        End If
        ' Transport order rows are flushed as one INSERT before the supply information note
        ' section reuses the buffer.
        If StrList.Count > 0 Then
            StrSQl = str_Field & Join(StrList.ToArray(), ",")
            C_Data.ExecuteSQL(StrSQl)
            StrList.Clear()
        End If

        ' Supply Information Note
        Dim xeN_Table As XElement = XDoc.Descendants.Elements("SupplyInformationNote").Where(Function(w) w.Parent IsNot Nothing AndAlso w.Parent.Name.LocalName = "CONFIG").Select(Function(a) a).FirstOrDefault

        ' As with the transport order, only a SupplyInformationNote directly under CONFIG is used.
        ' This section has no Project branch, so a Project element here is looked up by name as a
        ' plain "SIN" field.
        If xeN_Table IsNot Nothing AndAlso xeN_Table.HasElements Then

            ' Alle KindElemente abfragen
            Dim listCh As List(Of XElement) = xeN_Table.Elements.Select(Function(e) e).ToList

            For Each mf In listCh
                ' Name

                Dim nMF As String = mf.Name.LocalName

                If nMF.ToLower = "Address".ToLower AndAlso mf.HasElements Then

                    ' Subarrays
                    Dim ChSub As List(Of XElement) = mf.Elements.Select(Function(p) p).ToList
                    For Each xl In ChSub
                        If xl.HasElements Then
                            ' 2. Subarray
                            Dim ListXL As List(Of XElement) = xl.Elements.Select(Function(a) a).ToList
                            For Each xl2 In ListXL
                                ' XField
                                Dim nsub As String = xl2.Name.LocalName

                                ' Uses the same two-name address lookup as the transport order,
                                ' but in the "SIN_ADR" category.
                                Dim drF As DataRow = getImportJalveviaFieldAdr(xl.Name.LocalName, nsub, "SIN_ADR")

                                If drF IsNot Nothing Then
                                    StrList.Add(GetSQLField(ConfigID, xl2, drF, False))
                                End If

                            Next
                        End If
                    Next

                Else

                    ' Non-address children are matched by element name in the "SIN" category.
                    Dim drF As DataRow = getJalveviaField(nMF, "SIN")

                    If drF IsNot Nothing Then
                        StrList.Add(GetSQLField(ConfigID, mf, drF, False))
                    End If

                End If

            Next


        End If
        ' Supply information note rows are flushed before the delivery note section starts filling
        ' the same buffer.
        If StrList.Count > 0 Then
            StrSQl = str_Field & Join(StrList.ToArray(), ",")
            C_Data.ExecuteSQL(StrSQl)
            StrList.Clear()
        End If

        ' Transportdelivery Note

        Dim xed_N_Table As XElement = XDoc.Descendants.Elements("TransportDeliveryNote").Select(Function(a) a).FirstOrDefault

        ' Unlike the two sections above, TransportDeliveryNote has no parent check: the first
        ' element of that name anywhere below the root is used. Its children follow the transport
        ' order layout, with Project fields in "TDN_PROJ", address fields in "TDN_ADR" and the
        ' rest in "TDN".
        If xed_N_Table IsNot Nothing AndAlso xed_N_Table.HasElements Then

            ' Alle KindElemente abfragen
            Dim listCh As List(Of XElement) = xed_N_Table.Elements.Select(Function(e) e).ToList

            For Each mf In listCh
                ' Name

                Dim nMF As String = mf.Name.LocalName

                If nMF.ToLower = "Project".ToLower AndAlso mf.HasElements Then
                    ' Subarrays
                    Dim ChSub As List(Of XElement) = mf.Elements.Select(Function(p) p).ToList
                    For Each xl In ChSub

                        ' XField
                        Dim nsub As String = xl.Name.LocalName

                        Dim drF As DataRow = getJalveviaField(nsub, "TDN_PROJ")

                        If drF IsNot Nothing Then
                            StrList.Add(GetSQLField(ConfigID, xl, drF, False))
                        End If

                    Next
                ElseIf nMF.ToLower = "Address".ToLower AndAlso mf.HasElements Then

                    ' Subarrays
                    Dim ChSub As List(Of XElement) = mf.Elements.Select(Function(p) p).ToList
                    For Each xl In ChSub
                        If xl.HasElements Then
                            ' 2. Subarray
                            Dim ListXL As List(Of XElement) = xl.Elements.Select(Function(a) a).ToList
                            For Each xl2 In ListXL
                                ' XField
                                Dim nsub As String = xl2.Name.LocalName

                                Dim drF As DataRow = getImportJalveviaFieldAdr(xl.Name.LocalName, nsub, "TDN_ADR")

                                If drF IsNot Nothing Then
                                    StrList.Add(GetSQLField(ConfigID, xl2, drF, False))
                                End If

                            Next
                        End If
                    Next

                Else

                    Dim drF As DataRow = getJalveviaField(nMF, "TDN")

                    If drF IsNot Nothing Then
                        StrList.Add(GetSQLField(ConfigID, mf, drF, False))
                    End If

                End If

            Next


        End If
        ' Delivery note rows are the last detail batch. After this flush, every field section of
        ' the file is stored under ConfigID.
        If StrList.Count > 0 Then
            StrSQl = str_Field & Join(StrList.ToArray(), ",")
            C_Data.ExecuteSQL(StrSQl)
            StrList.Clear()
        End If


        ' TExte
        Dim listTEXT As List(Of XElement) = XDoc.Descendants.Elements("STRING").Select(Function(a) a).ToList

        ' StrList is already empty after the last flush. From here on it collects text tuples
        ' instead of field tuples.
        StrList.Clear()

        ' Each STRING element yields one tuple of ConfigID and the literals ValueToSQL makes from
        ' its NAME and TEXT children. With ConfigID 7 and three STRING elements, the list holds
        ' three tuples, each starting with 7.
        For i As Integer = 0 To listTEXT.Count - 1

            StrList.Add(String.Format("({0},{1},{2})", ConfigID, ValueToSQL(listTEXT(i), "NAME", GetType(String)),
                                      ValueToSQL(listTEXT(i), "TEXT", GetType(String))
                                      ))
        Next

        ' The detail rows were deleted whatever the file held, but stored texts are deleted only
        ' when at least one STRING element exists. A file without texts therefore keeps the
        ' previous texts of this header.
        If StrList.Count > 0 Then


            ' Deleting before inserting means a re-import of the same names replaces the old texts
            ' instead of adding a second copy of each.
            C_Data.ExecuteSQL("DELETE FROM JALVEVIA_APP_KONFIG_TEXT WHERE ID_JALVEVIA_APP_KONFIG_KOPF=0" & ConfigID)
            C_Data.ExecuteSQL(" INSERT INTO JALVEVIA_APP_KONFIG_TEXT (ID_JALVEVIA_APP_KONFIG_KOPF,NAME,TEXT )  VALUES " & Join(StrList.ToArray(), ","))
            StrList.Clear()
        End If

        ' True is returned only after every statement has run. XML or SQL errors surface as
        ' exceptions, not as False.
        Return True
    End Function

#End Region

End Class
