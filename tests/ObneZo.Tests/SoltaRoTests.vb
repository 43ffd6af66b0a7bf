' Exercises the logistics library against a freshly built SQL Server database: send date and last
' status of a delivery note, parsing of the exchange XML, filling of a mail text, renumbering of
' note details, configuration import, waybill import and dates with two-digit years. The
' constructor gives each test its own temp folder through OBNEZO_DB_DIR, finds the db/ folder by
' walking up from the build output, and inserts one delivery note that the tests address as ID 1.
' Exec and the library share one connection string, so rows inserted here are what the library
' reads. Dispose closes the library's connection, clears the variable and deletes the folder along
' with every file the tests wrote into it.
Imports System.IO
Imports System.Text
Imports CalbeTra
Imports Microsoft.Data.SqlClient
Imports SoltaRo
Imports Xunit

''' <summary>
''' Logistics (SoltaRo): delivery-note data on a fresh stand-in database (made from db/), the JALVEVIA
''' XML mapping and a mail text filled for a delivery note.
''' </summary>
Public Class SoltaRoTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID per instance gives each test its own folder, since xUnit builds a new instance
    ''' of the class for every test.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "soltaro-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Local default instance with Windows authentication; Exec, the test queries and the library
    ''' all use this same database name.
    ''' </summary>
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=SoltaRoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        ' Set before the first connection opens below, so that open already sees this test's
        ' folder.
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the output folder until one holds db/01_schema.sql; if no ancestor does,
        ' Parent of the root is Nothing and the next check throws, so the test fails in its
        ' constructor.
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        ' The stand-in makes the missing database from db/ at its first open.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Path.Combine(d.FullName, "db"))
        ' This insert is the first open and runs while OBNEZO_DB_SCHEMA is set; the mail test
        ' expects this note's number and date in its filled subject and body.
        Exec("INSERT INTO LIEFERSCHEIN (NUMMER, DATUM) VALUES (N'LS-0815', '2024-03-05')")
        ' Cleared right after the first open, so later opens run without the schema variable.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        C_LogistikDLL.SetConnectionString = _connStr
    End Sub

    ''' <summary>
    ''' Opens a connection of its own for each statement; with no parameters an empty array is
    ''' added, which adds nothing.
    ''' </summary>
    Private Sub Exec(sql As String, ParamArray pars As SqlParameter())
        Using c As New SqlConnection(_connStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                cmd.Parameters.AddRange(pars)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after every test: the library's connection is closed first, then the variable is
        ' cleared and the folder deleted recursively with the XML files the tests wrote.
        C_LogistikDLL.CloseSqlConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub DeliveryNote_SendDateAndLastStatus_AreReadAndWritten()
        ' The Lieferschein kind of the base object acts on delivery notes; SetSended(1) stamps the
        ' send date of note 1.
        Dim tdn As C_JALVEVIABase = C_JALVEVIABase.GetJalveviaObjectType(JalveviaType.Lieferschein)
        Assert.True(tdn.SetSended(1))
        Using c As New SqlConnection(_connStr)
            c.Open()
            ' Only one note exists, so a count of 1 means that note got its send date; COUNT(*)
            ' comes back as Integer and is widened to match 1L.
            Assert.Equal(1L, CLng(New SqlCommand("SELECT COUNT(*) FROM LIEFERSCHEIN WHERE DATUM_SENDEN IS NOT NULL", c).ExecuteScalar()))
        End Using

        ' No message yet: "created" (10); else the status of the newest message; a cancelled note: 30.
        Assert.Equal(10, C_LogistikComm.GetLastStatusID(1, JalveviaType.Lieferschein))
        ' The file row is what the messages hang on; it gets ID 1 in the fresh database and links
        ' to note 1.
        Exec("INSERT INTO JALVEVIA_FILE (ID_LIEFERSCHEIN) VALUES (1)")
        Exec("INSERT INTO JALVEVIA_TRANSPORT_DELIVERY_NOTE (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (1, 20)")
        ' Two messages with statuses 20 and then 40: the later one, 40, is the newest and wins.
        Exec("INSERT INTO JALVEVIA_TRANSPORT_DELIVERY_NOTE (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS) VALUES (1, 40)")
        Assert.Equal(40, C_LogistikComm.GetLastStatusID(1, JalveviaType.Lieferschein))
        ' True once a file row exists for the note.
        Assert.True(C_LogistikComm.HasJalveviaEntry(1, JalveviaType.Lieferschein))
        ' Cancelling the note outranks the messages' status, so 40 turns into 30.
        Exec("UPDATE LIEFERSCHEIN SET DATUM_STORNO = GETDATE() WHERE ID = 1")
        Assert.Equal(30, C_LogistikComm.GetLastStatusID(1, JalveviaType.Lieferschein))
    End Sub

    <Fact>
    Public Sub ParseXml_SplitsTheRecordsAndTakesTheWeighingIntoTheAcceptanceNote()
        ' Two DS records: the first an acceptance note with a weighing total and two detail lines,
        ' the second a transport delivery note with an internal free field.
        Dim xml As String =
            "<FN><Filename>in.xml</Filename><VersionID>FHPDATLOG_AN_01.03</VersionID><Language>DE</Language>" &
            "<DS><AcceptanceNote><AcceptanceNoteNumber>AN-1</AcceptanceNoteNumber></AcceptanceNote>" &
            "<Project><PHA_GESAMT><PHA_UA_ID>U7</PHA_UA_ID><PHA_FUHR_NETTO>21,5</PHA_FUHR_NETTO></PHA_GESAMT>" &
            "<PHA_DETAIL><PHA_SPECIES>FI</PHA_SPECIES><POS_MENGE>12</POS_MENGE></PHA_DETAIL>" &
            "<PHA_DETAIL><PHA_AUFTLG_POS_PROZ>P9</PHA_AUFTLG_POS_PROZ><PHA_SPECIES>KI</PHA_SPECIES></PHA_DETAIL></Project></DS>" &
            "<DS><TransportDeliveryNote><GUID>g-2</GUID><Freitext1>intern</Freitext1></TransportDeliveryNote></DS></FN>"

        Dim records = C_LogistikDataJALVEVIA.ParseFromXML_Data(xml)

        ' One record per DS element, each carrying the header fields of the FN root.
        Assert.Equal(2, records.Count)
        Assert.All(records, Sub(r)
                                Assert.Equal("FHPDATLOG_AN_01.03", r.VersionID)
                                ' The header's Filename is read as empty even though the input
                                ' carries one, while VersionID is copied into both records.
                                Assert.Equal("", r.Filename)
                            End Sub)
        Dim an = records(0).DS(0)
        ' The total's UA_ID and FUHR_NETTO end up on the acceptance note; the weight stays text
        ' with its decimal comma rather than becoming a parsed number.
        Assert.Equal("U7", an.AcceptanceNote.UA_ID)
        Assert.Equal("21,5", an.AcceptanceNote.FUHR_NETTO)
        ' A detail without PHA_AUFTLG_POS_PROZ gets project number "1", and one that has it takes
        ' its value, here P9; species follow document order.
        Assert.Equal({"1", "P9"}, an.Project.Select(Function(p) p.ProjectNumber).ToArray())
        Assert.Equal({"FI", "KI"}, an.Project.Select(Function(p) p.Species).ToArray())

        ' The wrapped record takes its kind from the TransportDeliveryNote element and its GUID
        ' from that element's GUID.
        Dim tdn As New C_LogistikDataJALVEVIA(records(1))
        Assert.Equal(JalveviaType.Lieferschein, tdn.JalveviaType)
        Assert.Equal("g-2", tdn.RecordGUID)
        ' For mail the internal free fields are left out.
        Dim note = tdn.GenerateXML(True).Root.Element("DS").Element("TransportDeliveryNote")
        Assert.Equal("g-2", note.Element("GUID").Value)
        ' Freitext1 was in the input but is absent from the generated mail XML.
        Assert.Null(note.Element("Freitext1"))
    End Sub

    <Fact>
    Public Sub MailContent_FillsThePlaceholdersOfTheDeliveryNoteText()
        ' The subject is preset to check that it survives a call with no matching text row.
        Dim mail As New C_MailData("kunde@example.invalid") With {.MailSubject = "LS.xml", .MailBody = ""}
        C_LogistikComm.MailJALVEVIA_AddContent(1, JalveviaType.Lieferschein, mail)
        Assert.Equal("LS.xml", mail.MailSubject)   ' no text for delivery notes yet: left as it was

        ' The body is stored as UTF-8 bytes; {UNBEKANNT} names no field of the note, so it must
        ' come out unchanged.
        Dim body As Byte() = Encoding.UTF8.GetBytes("<html><body>Lieferschein {NUMMER} vom {DATUM}, {UNBEKANNT}</body></html>")
        ' The PROPERTY_NAME JALVEVIA_LIEFERSCHEIN selects this text for delivery notes.
        Exec("INSERT INTO EINST_EMAIL_TEXT (PROPERTY_NAME, MAIL_SUBJECT, MAIL_BODY, UNZULASSIG) VALUES (N'JALVEVIA_LIEFERSCHEIN', N'Lieferschein {NUMMER}', @B, 0)",
             New SqlParameter("@B", body))
        C_LogistikComm.MailJALVEVIA_AddContent(1, JalveviaType.Lieferschein, mail)

        ' Placeholders are filled in the subject as well as in the body.
        Assert.Equal("Lieferschein LS-0815", mail.MailSubject)
        ' The date column is written as day.month.four-digit year; the unknown placeholder stays
        ' as typed.
        Assert.Equal("<html><body>Lieferschein LS-0815 vom 05.03.2024, {UNBEKANNT}</body></html>", mail.MailBody)
        ' An HTML body is attached as a text/html view.
        Assert.Equal("text/html", mail.MailBodyView.ContentType.MediaType)
    End Sub

    <Fact>
    Public Sub DeliveryNote_Numbered_ItsDetailsAreRenumberedInTheirOrder()
        ' A default, non-manual number format for the module LIEFERSCHEIN, so that a new number
        ' can be drawn.
        Exec("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'LIEFERSCHEIN', N'LS-XXX', 0, 1)")
        ' Eleven details give two-digit suffixes, where text order and insert order differ: as
        ' text, _10 sorts before _2.
        For i As Integer = 1 To 11
            Exec("INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN, PROJEKT_NUMMER) VALUES (1, N'LS-0815_" & i & "')")
        Next

        ' Draws a new number for note 1 and rewrites its details.
        Dim nr As String = C_LogistikComm.generateNewLieferscheinNummer(1)

        Assert.NotEqual("", nr)
        Using c As New SqlConnection(_connStr)
            c.Open()
            Dim rows As New List(Of String)
            Using r = New SqlCommand("SELECT ORDNUNG, PROJEKT_NUMMER FROM LIEFERSCHEIN_DETAIL ORDER BY ID", c).ExecuteReader()
                While r.Read()
                    rows.Add(r(0).ToString & "|" & r(1).ToString)
                End While
            End Using
            ' Each detail gets ORDNUNG 1 to 11 in ID order and has its project number's prefix
            ' replaced by the new number; the tenth row, for example, must read 10|nr_10.
            Assert.Equal(Enumerable.Range(1, 11).Select(Function(i) i & "|" & nr & "_" & i).ToArray(), rows.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AppConfiguration_ImportedAgainIntoItsHeader_ReplacesItsTexts()
        ' The file lives in the test folder and is deleted with it.
        Dim file As String = Path.Combine(_dir, "CONFIG.xml")
        Dim configId As Integer = 0
        ' The same configuration is imported twice, with only the text of BTN_OK changed.
        For Each shown In {"Fertig", "Erledigt"}
            IO.File.WriteAllText(file, "<MIDETOR><CONFIG_VERSION>3</CONFIG_VERSION><LOCALISATION>" &
                                 "<STRING><NAME>BTN_OK</NAME><TEXT>" & shown & "</TEXT></STRING></LOCALISATION></MIDETOR>")
            ' The same configId variable goes into both imports and selects the header read below.
            Assert.True(New C_LogistikAppConfig().ImportConfig(file, 0, configId))
        Next

        Using c As New SqlConnection(_connStr)
            c.Open()
            Dim texts As New List(Of String)
            Using r = New SqlCommand("SELECT NAME, TEXT FROM JALVEVIA_APP_KONFIG_TEXT WHERE ID_JALVEVIA_APP_KONFIG_KOPF = " & configId, c).ExecuteReader()
                While r.Read()
                    texts.Add(r(0).ToString & "=" & r(1).ToString)
                End While
            End Using
            ' A single row holding the second text: the re-import replaced the text rather than
            ' adding a second row under the header.
            Assert.Equal({"BTN_OK=Erledigt"}, texts.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Waybill_WithATypedTakeoverTime_StoresTheTime()
        ' The inline XSD types uebernahmezeitpunkt as xs:dateTime, so the DataSet reads it as a
        ' date rather than a string.
        Dim file As String = Path.Combine(_dir, "FB4711_20.xml")
        IO.File.WriteAllText(file, "<NewDataSet><xs:schema id=""NewDataSet"" xmlns="""" xmlns:xs=""http://www.w3.org/2001/XMLSchema"" xmlns:msdata=""urn:schemas-microsoft-com:xml-msdata"">" &
            "<xs:element name=""NewDataSet"" msdata:IsDataSet=""true""><xs:complexType><xs:choice minOccurs=""0"" maxOccurs=""unbounded"">" &
            "<xs:element name=""frachtbriefe""><xs:complexType><xs:sequence>" &
            "<xs:element name=""original_filename"" type=""xs:string"" minOccurs=""0"" /><xs:element name=""absender"" type=""xs:string"" minOccurs=""0"" />" &
            "<xs:element name=""uebernahmestelle"" minOccurs=""0"" maxOccurs=""unbounded""><xs:complexType><xs:sequence>" &
            "<xs:element name=""uebernahmezeitpunkt"" type=""xs:dateTime"" minOccurs=""0"" /></xs:sequence></xs:complexType></xs:element>" &
            "</xs:sequence></xs:complexType></xs:element></xs:choice></xs:complexType></xs:element></xs:schema>" &
            "<frachtbriefe><original_filename>FB-4711</original_filename><absender>Bahn</absender>" &
            "<uebernahmestelle><uebernahmezeitpunkt>2026-05-04T10:30:00</uebernahmezeitpunkt></uebernahmestelle></frachtbriefe></NewDataSet>")

        Dim imp As New C_CIM_FB_Imp
        ' The second argument is the failure text, so a refused import shows the importer's own
        ' error.
        Assert.True(imp.Import_Frachtbrief(file), imp.StrErrMessage)

        Using c As New SqlConnection(_connStr)
            c.Open()
            ' The first waybill gets ID 1 in the fresh database.
            Dim stored = New SqlCommand("SELECT uebernahmezeitpunkt FROM FB_uebernahmestelle WHERE ID_FB_frachtbriefe = 1", c).ExecuteScalar()
            Assert.False(IsDBNull(stored))
            ' The stored value is rendered as text and read back as a date for the comparison.
            Assert.Equal(New Date(2026, 5, 4, 10, 30, 0), Date.Parse(stored.ToString, Globalization.CultureInfo.InvariantCulture))
        End Using
    End Sub

    <Fact>
    Public Sub DateWithATwoDigitYear_IsReadInThisCentury()
        ' The logistics DAL is Friend to its assembly.
        Dim convert = GetType(C_LogistikDLL).Assembly.GetType("SoltaRo.DALLogistik.C_Data").GetMethod("ConvertDateValue")
        ' ConvertDateValue is Shared, so Invoke gets Nothing as its target; a two-digit year and
        ' its four-digit form must give the same DateTime.
        Assert.Equal(New Date(2024, 3, 5, 8, 15, 0), convert.Invoke(Nothing, {"5.3.24 8:15"}))
        Assert.Equal(New Date(2024, 3, 5, 8, 15, 0), convert.Invoke(Nothing, {"5.3.2024 8:15"}))
    End Sub
End Class
