' Tests the file imports through the real main window against a fresh database. The constructor
' gives the application the test database's connection, an empty ini file, and one import folder
' per path column, and fills the licence table by reflection so the listed modules count as
' licensed. A test writes its input file, opens the window with InMainWindow, focuses an import
' node with FocusNode, and selects the file's row and clicks Einlesen with ReadIn. For the
' XML-based imports it then clicks Import on the form that opens, and checks the outcome through
' Listed and by SQL. Dispose resets the licence table and ini path, which are process-wide
' statics.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The imports: a file the test makes in the user's import folder is listed on its node of the main window,
''' selected and read in with Einlesen, as the main window does; the imported records are then listed on their node.
''' The main window is opened behind the licence check (the modules' seats as a valid key gives them).
''' </summary>
Public Class ImportJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' This initializer runs after MyBase.New but before the constructor body replaces the path, so
    ''' it holds the earlier value for Dispose to restore.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        MyBase.New("import-jobs-")
        ' Both libraries get the test database's connection string, not the application's.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        SoltaRo.C_LogistikDLL.SetConnectionString = _connStr
        ' German is set because the tests compare German message text.
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' An empty appSettings file is written and opened, so settings are read from the test
        ' folder and not from any earlier ini.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
        ' User 1 and ACL 1 are the rows the folder updates, models and rights below refer to.
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.isLayout_2_0 = True
        ' The temp path is the test folder with a trailing separator.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        LanreTo.C_AppSettings.LoadSettings(False)
        ' For each path column, a folder is created under _dir and stored in user 1's row, so each
        ' import node lists files from its own folder.
        For Each col In {"PFAD_STEH", "PFAD_ELDAT", "PFAD_JALVEVIA", "PFAD_MOBILNG", "PFAD_WFP", "PFAD_VERTRAG"}
            Directory.CreateDirectory(Path.Combine(_dir, col))
            DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET " & col & " = @P WHERE ID = 1", {DorlaVex.C_Data.ParBindNVarCh("P", 500, Path.Combine(_dir, col))})
        Next
        ' Every column is untyped. Each module row gets 5 seats, the key "valid" and ID 0.
        Dim seats As New DataTable
        For Each c In {"MODULE", "CAP", "ANZAHL", "MODULE_KEY", "MODULE_ID"}
            seats.Columns.Add(c)
        Next
        For Each mo In {"BASIS", "HAB", "HOLZVERTRAGE", "HOLZVERTRAGE_ABR", "IMP_XML", "LOGISTIK", "STEH", "WPF"}
            seats.Rows.Add(mo, mo, 5, "valid", 0)
        Next
        ' The private static is set by reflection. If the field is renamed, GetField returns
        ' Nothing and SetValue throws a NullReferenceException.
        GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, seats)
    End Sub

    Public Overrides Sub Dispose()
        ' Cleared first, so a later test class does not inherit these licences.
        GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        ' The earlier ini is reopened only if that file still exists.
        If File.Exists(_iniBefore) Then CyvaTra.C_XML.IniXmlConfigOpen(_iniBefore)
        MyBase.Dispose()
    End Sub

    Private Shared Function M(o As Object, n As String) As Object
        ' Reads a property by name, public or not. Designer controls declared WithEvents are
        ' properties in Visual Basic, which is why GetProperty and not GetField finds them. An
        ' unknown name gives Nothing, and GetValue then throws.
        Return o.GetType().GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o)
    End Function

    ''' <summary>Focuses the node with this tag in its group of the main window's navigation, as a click on it does.</summary>
    Friend Shared Sub FocusNode(f As Global.ObneZo.F_Main_Ribb, pTag As String)
        Dim nbc = DirectCast(M(f, "nbc"), DevExpress.XtraNavBar.NavBarControl)
        For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups
            ' Each group is activated in turn. DoEvents lets the activation be processed before
            ' the group's container is inspected.
            nbc.ActiveGroup = g
            Application.DoEvents()
            ' Groups without a control are skipped, and so are groups whose first control is not a
            ' tree.
            If g.ControlContainer Is Nothing OrElse g.ControlContainer.Controls.Count = 0 Then Continue For
            Dim tl = TryCast(g.ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
            If tl Is Nothing Then Continue For
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
            ' Declared before it is assigned so the lambda can call itself. The search goes
            ' depth-first over all nodes, and if several carry the tag, the last one visited wins.
            Dim find As Action(Of DevExpress.XtraTreeList.Nodes.TreeListNodes) = Nothing
            find = Sub(ns)
                       For Each x As DevExpress.XtraTreeList.Nodes.TreeListNode In ns
                           ' String.Equals(Object) returns False for a Nothing tag or a tag that
                           ' is not a string, so such nodes are passed over without an error.
                           If pTag.Equals(x.Tag) Then n = x
                           find(x.Nodes)
                       Next
                   End Sub
            find(tl.Nodes)
            If n Is Nothing Then Continue For
            tl.FocusedNode = n
            ' Lets the handlers for the focus change run before the caller acts on the node.
            Application.DoEvents()
            Return
        Next
        ' Reached only when no group's tree holds the tag.
        Throw New Exception("no node " & pTag)
    End Sub

    ''' <summary>The rows the main window's grid lists for the focused node.</summary>
    Friend Shared Function Listed(f As Global.ObneZo.F_Main_Ribb, pColumn As String) As List(Of String)
        ' gv is late-bound through M, so a renamed grid or member shows up only at run time.
        Dim gv = M(f, "gvMain")
        Dim l As New List(Of String)
        ' DataRowCount counts data rows only. A cell holding Nothing would make ToString throw.
        For i = 0 To gv.DataRowCount - 1
            l.Add(gv.GetRowCellValue(i, pColumn).ToString)
        Next
        Return l
    End Function

    ''' <summary>Opens the main window and runs pSteps in it once it is shown; what they throw is thrown here.</summary>
    Private Sub InMainWindow(pSteps As Action(Of Global.ObneZo.F_Main_Ribb))
        Dim failure As Exception = Nothing
        Dim f As New Global.ObneZo.F_Main_Ribb()
        ' BeginInvoke posts the steps to run after Shown has finished, once the window is fully
        ' shown and the message loop is running.
        AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
            Sub()
                Try
                    pSteps(f)
                Catch ex As Exception
                    ' The exception is kept and not rethrown inside the message loop, so the
                    ' window still closes.
                    failure = ex
                End Try
                ' Always closed, so Application.Run returns even when a step fails.
                f.Close()
            End Sub))
        Application.Run(f)
        ' The failure is thrown again outside the loop, wrapped with the pending messages.
        If failure IsNot Nothing Then Throw New Exception("in the main window; messages: " & Messages(), failure)
    End Sub

    ''' <summary>On the focused import node: the file's row is selected and read in with Einlesen.</summary>
    Friend Shared Sub ReadIn(f As Global.ObneZo.F_Main_Ribb, pFile As String)
        Dim gv = M(f, "gvMain")
        ' Listed IDs are paths, or "-1" for the placeholder row, so rows are matched by file name
        ' only. Path.GetFileName("-1") is "-1", so the placeholder row can be chosen too.
        Dim row As Integer = Listed(f, "ID").FindIndex(Function(x) Path.GetFileName(x) = Path.GetFileName(pFile))
        Assert.True(row >= 0, pFile & " is not listed: " & String.Join("|", Listed(f, "ID")))
        ' Clearing the selection first means only this row is read in.
        gv.ClearSelection()
        gv.FocusedRowHandle = row
        gv.SelectRow(row)
        ' PerformClick runs the button's handlers as a click would. DoEvents then processes what
        ' they post.
        CType(M(f, "bbiEinlesen"), DevExpress.XtraBars.BarItem).PerformClick()
        Application.DoEvents()
    End Sub

    ' The field recorder's protocol file: the region's tariff line (0A), the head (1A: number as the file's name,
    ' correction factor, date, growth region, 16 free relations) and one tree line (1B: species, diameter, step, count,
    ' volume, use type, calamity, plot).
    Private Function StehFile(pTreeSpecies As String) As String
        ' FI becomes species 1, and the diameter 30 in the tree line maps to the stage inserted
        ' next, which is stage 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_STEH_BHD_STUFEN (BHD, STUFE) VALUES (N'30', N'3')")
        Dim file As String = Path.Combine(_dir, "PFAD_STEH", "P1.WFP")
        ' The head line is followed by 16 empty quoted fields for the free relations.
        Dim head As String = """1A"",""P1"",1,""2026-05-04"",""WR1""" & String.Concat(Enumerable.Repeat(",""""", 16))
        ' Lines are joined with CRLF. The 0A line gives region WR1, species FI and tariff number
        ' 7, which is checked after the import.
        System.IO.File.WriteAllText(file, String.Join(vbCrLf, {"""0A"",""WR1"",""FI"",""7""", head,
                                    """1B"",""" & pTreeSpecies & """,30,0,5,2.5,"""","""",""A1"""}))
        Return file
    End Function

    <Fact>
    Public Sub STEHIMPAPR_TheRecorderExchange_ReadsTheFile_AndTheProtocolIsListed()
        Dim file As String = StehFile("FI")
        InMainWindow(
            Sub(f)
                ' Focusing this node alone reads the file in: the file is gone afterwards without
                ' any Einlesen.
                FocusNode(f, "STEHIMPAPR")
                Assert.Equal("", Messages())
                Assert.False(IO.File.Exists(file))
                FocusNode(f, "STEH")
                ' Protocol 1 appears on the STEH node.
                Assert.Equal({"1"}, Listed(f, "ID"))
            End Sub)
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, KORR_FAKTOR, DATUM_PROTOKOLL, ID_T_STEH_WUCHSREGION FROM STEH_PROTOKOLL_KOPF").Rows(0)
        Assert.Equal("P1", k("NUMMER"))
        Assert.Equal(New Date(2026, 5, 4), CDate(k("DATUM_PROTOKOLL")))
        Assert.Equal("WR1", DorlaVex.C_Data.Table("SELECT KURZ FROM T_STEH_WUCHSREGION WHERE ID = " & k("ID_T_STEH_WUCHSREGION")).Rows(0)(0))
        Assert.Equal("7", DorlaVex.C_Data.Table("SELECT TARIF_NR FROM TSP_STEH_WR_HA_TARIFNR WHERE ID_T_HOLZART = 1").Rows(0)(0))
        Dim p = DorlaVex.C_Data.Table("SELECT ID_T_HOLZART, ID_T_STEH_BHD_STUFEN, STUCK, KUBATUR, PARZELLE FROM STEH_PROTOKOLL").Rows(0)
        ' Species 1, stage 1 for diameter 30, and 5 trees from the tree line.
        Assert.Equal({1, 1, 5}, {CInt(p(0)), CInt(p(1)), CInt(p(2))})
        Assert.Equal(2.5, CDbl(p("KUBATUR")))
        Assert.Equal("A1", p("PARZELLE"))
    End Sub

    <Fact>
    Public Sub STEHIMPAPR_NoFileListed_EinlesenAnswersNothingSelected()
        InMainWindow(
            Sub(f)
                FocusNode(f, "STEHIMPAPR")
                ' Called only to discard pending messages, so the check below sees only Einlesen's
                ' answer.
                Messages()
                ' "-1" selects the placeholder row, and Einlesen must answer FE-GL-01.
                ReadIn(f, "-1") ' the list's placeholder row, selected
                Assert.Contains("FE-GL-01", Messages())
            End Sub)
        ' Nothing may have been imported.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM STEH_PROTOKOLL_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub STEHIMPAPR_UnknownTreeSpecies_IsRefused_ThenEinlesenReadsTheFileIn()
        Dim file As String = StehFile("XX")
        InMainWindow(
            Sub(f)
                FocusNode(f, "STEHIMPAPR")
                ' Focusing the node already tried the file. The message marks the offending line
                ' with the refusal text.
                Assert.Contains("""1B"",""XX""<---- Fehler : Wert dieses Feldes nicht in relativer Tabelle vorhanden", Messages())
                ' The error is also written to a file with the extension erp next to the input.
                Assert.Contains("<---- Fehler", IO.File.ReadAllText(Path.ChangeExtension(file, "erp")))
                Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM STEH_PROTOKOLL_KOPF").Rows.Count)
                ' The species is added; the file's row, still listed, is read in with Einlesen.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'XX', N'Andere')")
                ReadIn(f, file)
                Assert.Equal("", Messages())
                Assert.False(IO.File.Exists(file))
            End Sub)
        Assert.Equal(2, CInt(DorlaVex.C_Data.Table("SELECT ID_T_HOLZART FROM STEH_PROTOKOLL").Rows(0)(0)))
    End Sub

    ' A contract file: one head (its category's type, number, external number, date) and one quantity line (name,
    ' amount, unit, selected tree species); the model the user keeps for contract imports.
    Private Function VertragFile() As String
        ' The category's type KAUF is the one the file's TYP names. IST_RECHNUNG is set on it.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG) VALUES (N'KAUF', N'Kauf', N'KAUF', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'fm', N'Festmeter')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        ' The default contract-import model for user 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTVERTRAG', 1, 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_VERTRAG", "V1.xml")
        ' Vertrag_Id 1 ties the quantity line to the head within the file.
        System.IO.File.WriteAllText(file, "<VERTRAG><VERTRAG_KOPF><Vertrag_Id>1</Vertrag_Id><TYP>KAUF</TYP><NUMMER>V-IMP-1</NUMMER>" &
            "<VERTRAG_NR_EXTERN>EXT-7</VERTRAG_NR_EXTERN><DATUM_VERTRAG>04.05.2026</DATUM_VERTRAG></VERTRAG_KOPF><VERTRAG_MENGEN>" &
            "<Vertrag_Id>1</Vertrag_Id><BEZEICHNUNG>Fichte</BEZEICHNUNG><MENGE>120</MENGE><T_ME_KURZ>fm</T_ME_KURZ><SELEKTION_NG>57|8|FI</SELEKTION_NG>" &
            "</VERTRAG_MENGEN></VERTRAG>")
        Return file
    End Function

    ''' <summary>On IMPORTVERTRAG the file is read in with Einlesen; its import form lists the file's contracts and imports them.</summary>
    Private Sub ImportVertrag(pFile As String, pAfter As Action(Of Global.ObneZo.F_Main_Ribb))
        InMainWindow(
            Sub(f)
                FocusNode(f, "IMPORTVERTRAG")
                ReadIn(f, pFile)
                ' Einlesen must have opened exactly one contract import form.
                Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_Vertrag)().Single()
                Dim gv = M(fi, "gvImpFile")
                ' The form must list exactly one contract, V-IMP-1.
                Assert.Equal({"V-IMP-1"}, Enumerable.Range(0, gv.RowCount).Select(Function(i) gv.GetRowCellValue(i, "NUMMER").ToString).ToArray)
                CType(M(fi, "bbiImport"), DevExpress.XtraBars.BarItem).PerformClick()
                Application.DoEvents()
                ' pAfter runs before the form is disposed, so it can check whether the import
                ' closed the form.
                pAfter(f)
                ' Disposed in any case, because a refused import leaves the form open.
                fi.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub IMPORTVERTRAG_Einlesen_ImportsTheContract_AndItIsListed()
        Dim file As String = VertragFile()
        ' Read and write rights on HOLZVERTRAGE_KAUF, both in the ACL and for user 1, so the
        ' import can be followed to that node.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'HOLZVERTRAGE_KAUF', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'HOLZVERTRAGE_KAUF', 1, 1)")
        ImportVertrag(file,
            Sub(f)
                Assert.Contains("In-GL-23", Messages())
                ' After a successful import the form has closed itself.
                Assert.Empty(Application.OpenForms.OfType(Of Global.ObneZo.F_Import_Vertrag)())
                Assert.False(IO.File.Exists(file))
                FocusNode(f, "HOLZVERTRAGE_KAUF")
                Assert.Equal({"1"}, Listed(f, "ID"))
            End Sub)
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, VERTRAG_NR_EXTERN, DATUM_VERTRAG, ID_T_KAT_ADRESS FROM VERTRAG_KOPF").Rows(0)
        ' ID_T_KAT_ADRESS 1 is the KAUF category.
        Assert.Equal({"V-IMP-1", "EXT-7", "1"}, {k(0).ToString, k(1).ToString, k(3).ToString})
        Assert.Equal(New Date(2026, 5, 4), CDate(k(2)))
        Dim q = DorlaVex.C_Data.Table("SELECT BEZEICHNUNG, MENGE, ID_T_ME, SELEKTION_NG FROM VERTRAG_MENGEN WHERE ID_VERTRAG = 1").Rows(0)
        ' ID_T_ME 1 is fm, and the selection string is stored unchanged.
        Assert.Equal({"Fichte", "1", "57|8|FI"}, {q(0).ToString, q(2).ToString, q(3).ToString})
        Assert.Equal(120D, CDec(q(1)))
    End Sub

    <Fact>
    Public Sub IMPORTVERTRAG_NumberInUse_IsRefused()
        Dim file As String = VertragFile()
        ' A header already holds the number V-IMP-1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (NUMMER) VALUES (N'V-IMP-1')")
        ImportVertrag(file,
            Sub(f)
                ' Refused with FE-GL-02, and the form stays open.
                Assert.Contains("FE-GL-02", Messages())
                Assert.Single(Application.OpenForms.OfType(Of Global.ObneZo.F_Import_Vertrag)())
            End Sub)
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_KOPF").Rows.Count)
        ' The refused file stays in its folder.
        Assert.True(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub IMPORTVERTRAG_AnEmptyDeliveryDate_IsListed_AndImported()
        Dim file As String = VertragFile()
        ' Adds an empty DATUM_LIEFER_VON element just after the contract date element.
        System.IO.File.WriteAllText(file, System.IO.File.ReadAllText(file).Replace("</DATUM_VERTRAG>", "</DATUM_VERTRAG><DATUM_LIEFER_VON></DATUM_LIEFER_VON>"))
        ImportVertrag(file, Sub(f) Assert.Contains("In-GL-23", Messages()))
        Assert.Equal("V-IMP-1", DorlaVex.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub IMPORTVERTRAG_FileWithoutAContractHead_IsRefused_AndTheListIsRefreshed()
        Dim file As String = VertragFile()
        ' The file is replaced by one that has only a quantity line and no head.
        System.IO.File.WriteAllText(file, "<VERTRAG><VERTRAG_MENGEN><Vertrag_Id>1</Vertrag_Id><BEZEICHNUNG>Fichte</BEZEICHNUNG></VERTRAG_MENGEN></VERTRAG>")
        InMainWindow(
            Sub(f)
                FocusNode(f, "IMPORTVERTRAG")
                ' A file that comes after the list was read is listed once Einlesen refreshes the list.
                System.IO.File.WriteAllText(Path.Combine(_dir, "PFAD_VERTRAG", "V2.xml"), "<VERTRAG></VERTRAG>")
                Messages()
                ReadIn(f, file)
                ' Refused with FE-G1-53, and no import form opens.
                Assert.Contains("FE-G1-53", Messages())
                Assert.Empty(Application.OpenForms.OfType(Of Global.ObneZo.F_Import_Vertrag)())
                Assert.Contains("V2.xml", Listed(f, "ID").Select(Function(x) Path.GetFileName(x)))
            End Sub)
        ' No contract was stored.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_KOPF").Rows.Count)
    End Sub

    ' A mobile recorder's list: its head (name, date, state, UUID) and two logs (type 1: species, count, volume).
    Private Function NgFile() As String
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        ' Two units that differ only in their fm and rm flags.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, RM, MWH, TRANSP) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, RM, MWH, TRANSP) VALUES (N'rm', N'Raummeter', 0, 1, 0, 0)")
        Dim file As String = Path.Combine(_dir, "PFAD_MOBILNG", "L1.xml")
        ' Both logs are type 1 spruce: 3 + 2 stems give the 5 the import form shows, and the first
        ' log holds 2.5.
        System.IO.File.WriteAllText(file, "<NG><Liste><Kopfdaten><LISTE>L1</LISTE><DATUM>04.05.2026</DATUM><DU_STAT>A</DU_STAT><UUID>u-1</UUID></Kopfdaten>" &
            "<Holz><ID_TYPE>1</ID_TYPE><HA>FI</HA><STUECK>3</STUECK><FM>2.5</FM></Holz><Holz><ID_TYPE>1</ID_TYPE><HA>FI</HA><STUECK>2</STUECK><FM>1.5</FM></Holz></Liste></NG>")
        Return file
    End Function

    ''' <summary>On IMPORTNGDATEI the file is read in with Einlesen; its import form lists the file's list and imports it.</summary>
    Private Sub ImportNg(pFile As String, pAfter As Action(Of Global.ObneZo.F_Main_Ribb))
        InMainWindow(
            Sub(f)
                FocusNode(f, "IMPORTNGDATEI")
                ReadIn(f, pFile)
                Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_NG_mobile)().Single()
                Dim gv = M(fi, "gvImpFile")
                ' One list row, L1, with 5 pieces, which is the sum of the two logs.
                Assert.Equal({"L1", "5"}, {gv.GetRowCellValue(0, "LISTE").ToString, gv.GetRowCellValue(0, "STUECK").ToString})
                CType(M(fi, "bbiImport"), DevExpress.XtraBars.BarItem).PerformClick()
                Application.DoEvents()
                pAfter(f)
                fi.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub IMPORTNGDATEI_Einlesen_ImportsTheMobileList_AndItIsListed()
        Dim file As String = NgFile()
        ' The default model for user 1 under the mobile-list relation. Without it the import is
        ' refused.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTNGDATEI', 1, 1)")
        ImportNg(file,
            Sub(f)
                Assert.Contains("In-GL-23", Messages())
                Assert.False(IO.File.Exists(file))
                FocusNode(f, "HAB")
                Assert.Equal({"1"}, Listed(f, "ID"))
            End Sub)
        Assert.Equal("L1", DorlaVex.C_Data.Table("SELECT NAME FROM HAB_KOPF").Rows(0)(0))
        Dim h = DorlaVex.C_Data.Table("SELECT STK, KUBATUR, ID_T_HOLZART FROM HAB WHERE ID_HAB_KOPF = 1 ORDER BY ID")
        ' One HAB row per log in file order: 3 stems, then 2.
        Assert.Equal({"3", "2"}, {h.Rows(0)(0).ToString, h.Rows(1)(0).ToString})
        Assert.Equal(2.5, CDbl(h.Rows(0)(1)))
    End Sub

    <Fact>
    Public Sub IMPORTNGDATEI_WithoutAModel_IsRefused()
        Dim file As String = NgFile()
        ' Without a model the import answers FE-IE-01, stores no list and leaves the file in
        ' place.
        ImportNg(file, Sub(f) Assert.Contains("FE-IE-01", Messages()))
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM HAB_KOPF").Rows.Count)
        Assert.True(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub IMPORTWFP_Einlesen_ImportsTheList_AndItIsListed()
        ' A list file: its head (1A: name, date) and two round-wood lines (0A: lot, number, species, ..., count, volume).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG, FM, RM, MWH, TRANSP) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Import', N'', N'IMPORT_IMPORTWFP', 1, 1)")
        Dim file As String = Path.Combine(_dir, "PFAD_WFP", "W1.WFP")
        ' Two 0A lines with 3 and 2 pieces and volumes 2.5 and 1.5, so the form shows 5 pieces for
        ' list W1.
        System.IO.File.WriteAllText(file, String.Join(vbCrLf, {"""1A"",""W1"",""04.05.2026""",
                                    """0A"","""",""1"",""FI"","""","""","""","""","""","""","""","""",""3"",""2.5""",
                                    """0A"","""",""2"",""FI"","""","""","""","""","""","""","""","""",""2"",""1.5"""}))
        InMainWindow(
            Sub(f)
                FocusNode(f, "IMPORTWFP")
                ReadIn(f, file)
                Dim fi = Application.OpenForms.OfType(Of Global.ObneZo.F_Import_WFP)().Single()
                Dim gv = M(fi, "gvImpFile")
                Assert.Equal({"W1", "5"}, {gv.GetRowCellValue(0, "LISTE").ToString, gv.GetRowCellValue(0, "STUECK").ToString})
                ' Import runs, and DoEvents processes what it posts before the checks.
                CType(M(fi, "bbiImport"), DevExpress.XtraBars.BarItem).PerformClick()
                Application.DoEvents()
                Assert.Contains("In-GL-23", Messages())
                Assert.False(IO.File.Exists(file))
                ' The form is disposed before the HAB node is focused, and the window then lists
                ' list 1.
                fi.Dispose()
                FocusNode(f, "HAB")
                Assert.Equal({"1"}, Listed(f, "ID"))
            End Sub)
        Assert.Equal("W1", DorlaVex.C_Data.Table("SELECT NAME FROM HAB_KOPF").Rows(0)(0))
        ' One HAB row per 0A line in file order: 3 pieces, then 2.
        Dim h = DorlaVex.C_Data.Table("SELECT STK, KUBATUR FROM HAB WHERE ID_HAB_KOPF = 1 ORDER BY ID")
        Assert.Equal({"3", "2"}, {h.Rows(0)(0).ToString, h.Rows(1)(0).ToString})
        Assert.Equal(2.5, CDbl(h.Rows(0)(1)))
    End Sub

End Class
