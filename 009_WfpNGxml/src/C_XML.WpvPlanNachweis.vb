' Appends planning records (WPV_PLAN) and proof records (WPV_NACHWEIS) to an XML file whose root
' is WPV, with DATA and WPV_KOPF beneath it. Both methods run the same cycle: load the file from
' the given path, add one empty record element under the first WPV_KOPF, fill it with one child
' element per value, and save the whole document back to the same path. The XDocument argument is
' replaced by the loaded file at once. The file on disk, not the caller's object, is therefore
' both source and target, and each call sees the records saved by earlier calls. The new record is
' found again by the caller's index, so that index must equal the number of records of that kind
' already in the file.
Option Strict Off
Imports System.Xml
Imports System.Data.Common

Partial Public Class C_XML
#Region "Anfang XML - WPV WPV.xsd"
    ''' <summary>
    ''' Writes one planning record from plain strings, with each parameter becoming one child of the
    ''' new WPV_PLAN. Children appear in the order of the Add calls below, so moving a block moves
    ''' its element in the file. Some element names differ from the parameter names: MET is written
    ''' as ME, M_PLAN as MENGE_PLAN, M_IST as MENGE_IST and DATUM_ERLEDIG as DATUM_ERLEDIGT. HEKTAR
    ''' is written before DATUM_ERLEDIGT and DATUM_PLAN, not in parameter order. All values except
    ''' the four dates are copied unchanged.
    ''' </summary>
    Public Shared Sub CreateXMLWPV_PLAN_OLD(ByVal _DokumentXML As XDocument,
                                      ByVal _PathFileName As String,
                                     ByVal _index As Integer,
                                     ByVal ID As String,
                                                 ByVal GUID As String,
                                                 ByVal ID_KOPF As String,
                                                 ByVal DATUM As String, ByVal DATUM_ANDERUNG As String,
                                                 ByVal WO1 As String, ByVal WO2 As String, ByVal WO3 As String, ByVal WO4 As String, ByVal WO5 As String, ByVal WO6 As String,
                                                 ByVal T_NATIONEN_KURZ As String, ByVal T_BUNDESLAND_KURZ As String, ByVal T_LANDKREIS_NUMMER As String, ByVal GEMEINDE As String, ByVal GEMARKUNG As String,
                                                 ByVal FLUSTUECK As String, ByVal PARZELLE As String, ByVal ORTSNAME As String, ByVal BESCHREIBUNG As String,
                                                 ByVal MASSNAHME_NUM As String, ByVal MASSNAHME_KURZ As String, ByVal MASSNAHME_LANG As String,
                                                 ByVal NA As String, ByVal HAG As String, ByVal HSG As String, ByVal MET As String,
                                                 ByVal M_PLAN As String, ByVal M_IST As String, ByVal AUSFUEHRUNG As String,
                                                 ByVal DATUM_ERLEDIG As String, ByVal JAHR_WIEDERKEHR As String, ByVal DATUM_PLAN As String, ByVal HEKTAR As String)

        ' Load replaces the passed-in document, so changes the caller made only to its own
        ' XDocument are not part of what gets saved here. The path must name an existing,
        ' well-formed XML file or Load throws.
        _DokumentXML = XDocument.Load(_PathFileName)

        ' The empty WPV_PLAN always goes under the first WPV_KOPF found at WPV/DATA. If the file
        ' has no such element, ElementAtOrDefault(0) returns Nothing and the Add call throws a
        ' NullReferenceException.
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").
            Select(Function(WPV) WPV).ElementAtOrDefault(0).Add(New XElement("WPV_PLAN", ""))

        'Anfang ID Forst
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("ID_LOCAL", ID))
        'Anfang ID Forst
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("GUID_LOCAL", GUID))
        ' Each of these lookups collects the WPV_PLAN children of every WPV_KOPF in document order
        ' and picks position _index. With one header already holding two plans, _index must be 2
        ' to reach the element just added. A smaller value appends fields to an older record, and
        ' a value past the end yields Nothing and throws.
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("ID_KOPF_LOCAL", ID_KOPF))

        'Anfang Datum des Stammdatensatzes inkl. dessen Zeitstempel
        If DATUM <> "" Then
            ' A non-empty value is parsed by CDate under the current culture and rewritten as
            ' two-digit day, two-digit month, four-digit year and 24-hour time. Input in any
            ' parseable layout therefore comes out uniform, while text that cannot be parsed
            ' throws an InvalidCastException.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM", Format(CDate(DATUM), "dd.MM.yyyy HH:mm:ss")))
        Else
            ' An empty string lands here, and so does Nothing, which VB treats as equal to "" in
            ' the test above. Either way an empty DATUM element is written rather than none, so
            ' the element is always present.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM", (DATUM)))
        End If
        'Ende Datum des Stammdatensatzes inkl. dessen Zeitstempel

        'Anfang - DATUM_ANDERUNG Zeitstempel beinhaltet Datum
        If DATUM_ANDERUNG <> "" Then
            ' Same conversion as DATUM: a parseable change timestamp is normalised to the
            ' dd.MM.yyyy HH:mm:ss layout before it is written.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM_ANDERUNG", Format(CDate(DATUM_ANDERUNG), "dd.MM.yyyy HH:mm:ss")))
        Else
            ' Keeps DATUM_ANDERUNG present as an empty element when no change timestamp is given.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM_ANDERUNG", (DATUM_ANDERUNG)))
        End If
        'Ende- DATUM_ANDERUNG Zeitstempel beinhaltet Datum

        'Anfang Betriebsbezogener Sonderfall
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("WO1", WO1))
        ' WO1 to WO6 are copied verbatim, one element each, with no test for empty values, so an
        ' empty string produces an empty element.
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("WO2", WO2))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("WO3", WO3))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("WO4", WO4))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("WO5", WO5))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("WO6", WO6))
        'Ende Betriebsbezogener Sonderfall

        'Anfang Kennung für das Land
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("T_NATIONEN_KURZ", T_NATIONEN_KURZ))

        'Anfang Kennung für das Bundesland
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("T_BUNDESLAND_KURZ", T_BUNDESLAND_KURZ))

        'Anfang Kennung für den Landkreisschlüssel
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("T_LANDKREIS_NUMMER", T_LANDKREIS_NUMMER))

        'Anfang Gemeinde
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("GEMEINDE", GEMEINDE))
        'Ende Gemeinde

        'Anfang T_GEMARKUNG_NR
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("GEMARKUNG", GEMARKUNG))
        'Ende T_GEMARKUNG_NR

        'Anfang - FLUSTUECK Flurstück
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("FLUSTUECK", FLUSTUECK))
        'Ende FLUSTUECK Flurstück

        'Anfang PARZELLE Parzelle
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("PARZELLE", PARZELLE))
        'Ende PARZELLE Parzelle

        'Anfang - ORTSNAME Art des Freistaates
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("ORTSNAME", ORTSNAME))
        'Ende ORTSNAME Art des Freistaates

        'Anfang - BESCHREIBUNG Langtext zum Freistaat
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
        Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("BESCHREIBUNG", BESCHREIBUNG))
        'Ende BESCHREIBUNG Langtext zum Freistaat

        'Anfang Nummer der Maßnahme
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("MASSNAHME_NUM", MASSNAHME_NUM))
        'Ende Nummer der Maßnahme

        'Anfang - M_KURZ Art der Maßnahme
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("MASSNAHME_KURZ", MASSNAHME_KURZ))
        'Ende M_KURZ Art der Maßnahme

        'Anfang - M_LANG Langtext zur Maßnahme
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("MASSNAHME_LANG", MASSNAHME_LANG))
        'Ende M_LANG Langtext zur Maßnahme

        'Anfang Naturalausstattung /Waldfunktion
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("NA", NA))
        'Ende Naturalausstattung /Waldfunktion

        'Anfang Hauptbaumartgruppe
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("HAG", HAG))
        'Ende Hauptbaumartgruppe

        'Anfang Hauptstandortgruppe
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("HSG", HSG))
        'Ende Hauptstandortgruppe

        'Anfang - MET_NEU Maßeinheit
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("ME", MET))
        'Ende - MET_NEU Maßeinheit

        'Anfang Planungsmenge
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("MENGE_PLAN", M_PLAN))
        'Ende Planungsmenge

        'Anfang Menge IST
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("MENGE_IST", M_IST))
        'Ende Menge IST

        'Anfang Ausführung(Status- 0 - erst geplant aber noch nicht realisiert /1- ausgeführt und realisiert)
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("AUSFUEHRUNG", AUSFUEHRUNG))
        'Ende Ausführung

        'Anfang - JAHR_WIEDERKEHR Wiederkehr in Jahren
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("JAHR_WIEDERKEHR", JAHR_WIEDERKEHR))
        'Ende JAHR_WIEDERKEHR Wiederkehr in Jahren

        'Anfang Fläche_ges
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
            Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("HEKTAR", HEKTAR))
        'Ende Fläche_ges

        'Anfang Datum der Abarbeitung im N6 - DATUM_ERL
        If DATUM_ERLEDIG <> "" Then
            ' The completion date follows the same parse-and-format rule as the other dates but is
            ' stored under the name DATUM_ERLEDIGT.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM_ERLEDIGT", Format(CDate(DATUM_ERLEDIG), "dd.MM.yyyy HH:mm:ss")))
        Else
            ' Without a completion date the DATUM_ERLEDIGT element is still written, empty, so
            ' every plan record has the same set of children.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM_ERLEDIGT", (DATUM_ERLEDIG)))
        End If
        'Ende Datum der Abarbeitung im N6 - DATUM_ERL

        'Anfang Planungsdatum
        If DATUM_PLAN <> "" Then
            ' If any CDate or lookup above throws, execution never reaches Save, so the file on
            ' disk stays unchanged and no half-filled WPV_PLAN is stored.
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM_PLAN", Format(CDate(DATUM_PLAN), "dd.MM.yyyy HH:mm:ss")))
        Else
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN").
                Select(Function(WPV_PLAN) WPV_PLAN).ElementAtOrDefault(_index).Add(New XElement("DATUM_PLAN", DATUM_PLAN))
        End If
        'Ende Planungsdatum
        _DokumentXML.Save(_PathFileName)

    End Sub
    ''' <summary>
    ''' Writes one proof record from tables. Row _index of _dt fills the new WPV_NACHWEIS, then
    ''' every row of _dtGem becomes a NACHWEIS_GEM child and every row of _dtWald a NACHWEIS_WALD
    ''' child. Each of these holds one element per column, named after the column, so column names
    ''' must be valid XML names or the XElement constructor throws. _index serves twice, as the row
    ''' read from _dt and as the position of the WPV_NACHWEIS element, so both must line up.
    ''' </summary>
    Public Shared Sub CreateXMLWPV_NACHWEIS(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable, ByVal _dtGem As DataTable, ByVal _dtWald As DataTable)

        ' As in the plan method, the file contents replace the passed document, and nothing is
        ' written unless the method reaches Save at its end.
        _DokumentXML = XDocument.Load(_PathFileName)

        ' New proof records are attached only to the first WPV_KOPF, as siblings of any WPV_PLAN
        ' elements already there.
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").
            Select(Function(ADRESSES) ADRESSES).ElementAtOrDefault(0).Add(New XElement("WPV_NACHWEIS", ""))

        ' Columns are walked in table order, so element order inside WPV_NACHWEIS follows the
        ' column order of _dt; adding or moving a column changes the output layout.
        For iSpalte As Integer = 0 To _dt.Columns.Count - 1
            ' Only columns typed System.DateTime that hold a non-empty value get date formatting,
            ' in the same dd.MM.yyyy HH:mm:ss layout as the plan dates. A DBNull cell turns into
            ' "" through ToString and therefore falls to the plain branch.
            If _dt.Columns(iSpalte).DataType.Name = "DateTime" And _dt.Rows(_index)(iSpalte).ToString <> "" Then

                ''Anfang Datum/Uhrzeit auslesen und 14-stelliges kompattibles Format für e-PLIS umändern
                _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).
                Add(New XElement(_dt.Columns(iSpalte).ColumnName.ToString, IIf(_dt.Rows(_index)(iSpalte).ToString = "", String.Empty, Format(_dt.Rows(_index)(iSpalte), "dd.MM.yyyy HH:mm:ss"))))
                ''Ende Datum/Uhrzeit auslesen und 14-stelliges kompattibles Format für e-PLIS umändern
            Else
                ' Every other value is written as its ToString text, so number types follow the
                ' current culture's formatting. DBNull and empty strings both give an empty
                ' element, keeping one element per column.
                _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).
                Add(New XElement(_dt.Columns(iSpalte).ColumnName.ToString, IIf(_dt.Rows(_index)(iSpalte).ToString = "", String.Empty, _dt.Rows(_index)(iSpalte).ToString))) ''So funktioniert es!!!
            End If
        Next

        ' Gem rows are added after all _dt fields, so a proof record always lists its own fields
        ' first, then all NACHWEIS_GEM elements, then all NACHWEIS_WALD elements.
        If _dtGem.Rows.Count > 0 Then
            For iZeile As Integer = 0 To _dtGem.Rows.Count - 1
                ' The empty NACHWEIS_GEM is added first and then looked up again by iZeile.
                ' Because the WPV_NACHWEIS is new, it holds exactly iZeile + 1 NACHWEIS_GEM
                ' children at this point, so position iZeile is the one just added. With three Gem
                ' rows, the third pass adds the third element and fills position 2.
                _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).Add(New XElement("NACHWEIS_GEM", ""))
                For iSpalte As Integer = 0 To _dtGem.Columns.Count - 1
                    ' Same date rule as for _dt, applied to cell (iZeile, iSpalte) of _dtGem.
                    If _dtGem.Columns(iSpalte).DataType.Name = "DateTime" And _dtGem.Rows(iZeile)(iSpalte).ToString <> "" Then
                        ''Anfang Datum/Uhrzeit auslesen und 14-stelliges kompattibles Format für e-PLIS umändern
                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                        Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).Elements("NACHWEIS_GEM").ElementAtOrDefault(iZeile).
                        Add(New XElement(_dtGem.Columns(iSpalte).ColumnName.ToString, IIf(_dtGem.Rows(iZeile)(iSpalte).ToString = "", String.Empty, Format(_dtGem.Rows(iZeile)(iSpalte), "dd.MM.yyyy HH:mm:ss"))))
                        ''Ende Datum/Uhrzeit auslesen und 14-stelliges kompattibles Format für e-PLIS umändern
                    Else
                        ' Non-date cells and empty cells of the Gem row are written as plain text
                        ' under the current NACHWEIS_GEM.
                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                        Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).Elements("NACHWEIS_GEM").ElementAtOrDefault(iZeile).
                        Add(New XElement(_dtGem.Columns(iSpalte).ColumnName.ToString, IIf(_dtGem.Rows(iZeile)(iSpalte).ToString = "", String.Empty, _dtGem.Rows(iZeile)(iSpalte).ToString))) ''So funktioniert es!!!
                    End If
                Next
            Next
        End If

        ' Wald rows are handled exactly like Gem rows, but their elements follow all NACHWEIS_GEM
        ' elements because this block runs second.
        If _dtWald.Rows.Count > 0 Then
            For iZeile As Integer = 0 To _dtWald.Rows.Count - 1
                ' The lookup by iZeile works here for the same reason as for Gem rows. Only
                ' elements named NACHWEIS_WALD are counted, so the NACHWEIS_GEM siblings added
                ' before do not shift the position.
                _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).Add(New XElement("NACHWEIS_WALD", ""))
                For iSpalte As Integer = 0 To _dtWald.Columns.Count - 1
                    ' Same date rule again, applied to cell (iZeile, iSpalte) of _dtWald.
                    If _dtWald.Columns(iSpalte).DataType.Name = "DateTime" And _dtWald.Rows(iZeile)(iSpalte).ToString <> "" Then
                        ''Anfang Datum/Uhrzeit auslesen und 14-stelliges kompattibles Format für e-PLIS umändern
                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                        Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).Elements("NACHWEIS_WALD").ElementAtOrDefault(iZeile).
                        Add(New XElement(_dtWald.Columns(iSpalte).ColumnName.ToString, IIf(_dtWald.Rows(iZeile)(iSpalte).ToString = "", String.Empty, Format(_dtWald.Rows(iZeile)(iSpalte), "dd.MM.yyyy HH:mm:ss"))))
                        ''Ende Datum/Uhrzeit auslesen und 14-stelliges kompattibles Format für e-PLIS umändern
                    Else
                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").
                         Select(Function(WPV_NACHWEIS) WPV_NACHWEIS).ElementAtOrDefault(_index).Elements("NACHWEIS_WALD").ElementAtOrDefault(iZeile).
                         Add(New XElement(_dtWald.Columns(iSpalte).ColumnName.ToString, IIf(_dtWald.Rows(iZeile)(iSpalte).ToString = "", String.Empty, _dtWald.Rows(iZeile)(iSpalte).ToString))) ''So funktioniert es!!!
                    End If
                Next
            Next
        End If

        ' Saving rewrites the whole file at the same path, with all earlier records kept and the
        ' new proof record, with its Gem and Wald children, appended.
        _DokumentXML.Save(_PathFileName)

    End Sub
#End Region

End Class
