' Checks C_Loc's localisation against a database seeded by the constructor: five STRINGS rows with
' German, English and custom English texts, six CONTROLS rows that map a form and control name to
' a string ID, one tooltip and one message. Each test picks a language with C_Loc.SetLanguage or
' the Language property, then loads texts onto a designer-style form or reads message texts and
' string lists, and asserts what appears. The constructor connects C_Data to the test database
' before seeding it. Dispose restores German, the thread cultures and the environment, then
' deletes the temporary folder.
Imports System.IO
Imports System.Threading
Imports DorlaVex
Imports Microsoft.Data.SqlClient
Imports WfpLocCore
Imports Xunit

''' <summary>
''' C_Loc (form strings, string lists, message texts, language) on a fresh stand-in database made from db/.
''' </summary>
Public Class WfpLocCoreTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the name gives every test instance its own temporary folder, so no two tests share
    ''' one.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "wfploc-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoLoc;Integrated Security=True"
    ''' <summary>
    ''' The cultures are captured at construction because SetLanguage changes the thread culture
    ''' (the tests expect de-DE or cs-CZ afterwards), and Dispose puts them back.
    ''' </summary>
    Private ReadOnly _culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly _uiCulture As Globalization.CultureInfo = Thread.CurrentThread.CurrentUICulture

    ''' <summary>A small form as the designer makes it: a label and buttons in a panel, a bar item.</summary>
    Private Class F_LocTest
        Inherits DevExpress.XtraEditors.XtraForm
        ''' <summary>
        ''' Each control's designer text equals its name, so a test can tell which controls kept
        ''' their text. btnHelp is a plain WinForms Button, and bbiSave has no Name and is not added
        ''' to Controls.
        ''' </summary>
        Friend WithEvents pnlMain As New DevExpress.XtraEditors.PanelControl
        Friend WithEvents lblName As New DevExpress.XtraEditors.LabelControl With {.Name = "lblName", .Text = "lblName"}
        Friend WithEvents btnClose As New DevExpress.XtraEditors.SimpleButton With {.Name = "btnClose", .Text = "btnClose"}
        Friend WithEvents btnHelp As New Button With {.Name = "btnHelp", .Text = "btnHelp"}
        Friend WithEvents bbiSave As New DevExpress.XtraBars.BarButtonItem With {.Caption = "bbiSave"}
        Public Sub New()
            Name = "F_LocTest"
            Text = "F_LocTest"
            pnlMain.Name = "pnlMain"
            ' The label and buttons sit inside pnlMain rather than directly on the form, so texts
            ' must reach nested controls too.
            pnlMain.Controls.AddRange({lblName, btnClose, btnHelp})
            Controls.Add(pnlMain)
        End Sub
    End Class

    Public Sub New()
        Directory.CreateDirectory(_dir)
        ' OBNEZO_DB_SCHEMA is set only for the first open of the connection and is cleared again
        ' right after it.
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        ' Any connection left over from an earlier test is closed before C_Data is pointed at this
        ' test's connection string.
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
        ' Row 2 has both a fixed and a custom English text, and the tests expect the custom
        ' "Owner". Row 3 is German only. CONTROLS row 4 has no control, so it applies to the form
        ' caption, and row 5 has no form, so it applies to bbiSave on any form. Row 6 maps another
        ' form's btnHelp to "Close", which must not reach F_LocTest.btnHelp.
        For Each vSql In {
            "INSERT INTO STRINGS (ID, STRING_FIX_DE, STRING_FIX_GB) VALUES (1, N'Schließen', N'Close')",
            "INSERT INTO STRINGS (ID, STRING_FIX_DE, STRING_FIX_GB, STRING_CUST_GB) VALUES (2, N'Name', N'Name', N'Owner')",
            "INSERT INTO STRINGS (ID, STRING_FIX_DE) VALUES (3, N'Hilfe')",
            "INSERT INTO STRINGS (ID, STRING_FIX_DE, STRING_FIX_GB) VALUES (4, N'Testmaske', N'Test form')",
            "INSERT INTO STRINGS (ID, STRING_FIX_DE, STRING_FIX_GB) VALUES (5, N'Speichern', N'Save')",
            "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (1, N'F_LocTest', N'btnClose', 1)",
            "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (2, N'F_LocTest', N'lblName', 2)",
            "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (3, N'F_LocTest', N'btnHelp', 3)",
            "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (4, N'F_LocTest', NULL, 4)",
            "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (5, NULL, N'bbiSave', 5)",
            "INSERT INTO CONTROLS (ID, FORM_NAME, CONTROL, ID_STRINGS) VALUES (6, N'F_Other', N'btnHelp', 1)",
            "INSERT INTO CONTROLS_TOOLTIP (ID, ID_CONTROLS, HEADER_GB, BODY_GB) VALUES (1, 2, N'Owner', N'Name of the owner')",
            "INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'IN-GL-42', N'{0} steht in {1}', N'{0} is used in {1}')"}
            C_Data.ExecuteSQL(vSql)
        Next
    End Sub

    ''' <summary>
    ''' Walks up from the test binaries' folder until it finds one that holds db/01_schema.sql, and
    ''' returns that db folder.
    ''' </summary>
    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' German is set first because SetLanguage changes the thread culture; the captured
        ' cultures are then restored over it.
        C_Loc.SetLanguage("DE")
        Thread.CurrentThread.CurrentCulture = _culture
        Thread.CurrentThread.CurrentUICulture = _uiCulture
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub LoadFormStrings_SetsTheTextsOfTheLanguage_LeavesTheOthers()
        C_Loc.SetLanguage("GB")
        Using f As New F_LocTest
            C_Loc.LoadFormStrings(f, True)

            Assert.Equal("Test form", f.Text)
            Assert.Equal("Close", f.btnClose.Text)
            Assert.Equal("Owner", f.lblName.Text)
            ' The tooltip's English header and body are joined with a line feed.
            Assert.Equal("Owner" & vbLf & "Name of the owner", f.lblName.SuperTip.ToString)
            Assert.Equal("btnHelp", f.btnHelp.Text)   ' German text only: the designer's text stays
            Assert.Equal("Save", f.bbiSave.Caption)   ' row without form name: every form
        End Using
    End Sub

    <Fact>
    Public Sub SetLanguage_UnknownCode_FallsBackToGerman()
        C_Loc.SetLanguage("XX")

        ' An unknown code ends up as German, with the STRINGS table and the de-DE culture.
        Assert.Equal("DE", C_Loc.Language)
        Assert.Equal("STRINGS", C_Loc.StringTable)
        Assert.Equal("de-DE", Thread.CurrentThread.CurrentCulture.Name)
        Using f As New F_LocTest
            C_Loc.LoadFormStrings(f, "F_LocTest", True)
            Assert.Equal("Schließen", f.btnClose.Text)
            Assert.Equal("Hilfe", f.btnHelp.Text)
            Assert.Null(f.lblName.SuperTip)   ' the tooltip has no German header
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingTheLanguage_TakesTheTableOfItsGroupAndItsCulture()
        C_Loc.SetLanguage("DE")
        ' Setting the Language property alone switches the table: BG uses STRINGS_I, and CZ uses
        ' STRINGS_II with cs-CZ.
        C_Loc.Language = "BG"
        Assert.Equal("STRINGS_I", C_Loc.StringTable)

        C_Loc.SetLanguage("CZ")
        Assert.Equal("STRINGS_II", C_Loc.StringTable)
        Assert.Equal("cs-CZ", Thread.CurrentThread.CurrentCulture.Name)
    End Sub

    <Fact>
    Public Sub MeldungTextAndLoadColString_ReadTheLanguage()
        C_Loc.SetLanguage("GB")

        ' The braced parts after the message number fill the placeholders in order: {0}=Close and
        ' {1}=F_LocTest in TEXT_GB. A number with no row comes back as "<number> is NOT DEFINED".
        Assert.Equal("Close is used in F_LocTest", C_Loc.MeldungText("IN-GL-42{Close}{F_LocTest}"))
        Assert.Equal("FE-XX-99 is NOT DEFINED", C_Loc.MeldungText("FE-XX-99"))
        ' The collection is keyed by ID as a string. ID 2 gives its custom English text. ID 3 has
        ' no English text and ID 99 has no row, and both give "ID=n is NOT DEFINED".
        Dim vCol As Collection = C_Loc.LoadColString(0, C_Loc.createFilterList({2, 3, 99}))
        Assert.Equal("Owner", vCol.Item("2"))
        Assert.Equal("ID=3 is NOT DEFINED", vCol.Item("3"))   ' no English text
        Assert.Equal("ID=99 is NOT DEFINED", vCol.Item("99"))
    End Sub

    <Fact>
    Public Sub LoadSvgImageCollections_PutsTheProgramsIconsInPlace()
        Dim vSmall As New DevExpress.Utils.SvgImageCollection
        vSmall.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
        vSmall.Add("onlyInTheGallery", "MidetorSVGImageGallery.Icons.onlyInTheGallery.svg", "MidetorSVGImageGallery")
        ' The entry object is kept so the test can check later that the call left it as the same
        ' instance.
        Dim vOther = vSmall("onlyInTheGallery")

        C_Loc.LoadSvgImageCollections(Nothing, vSmall, Nothing)

        ' After the call, the first entry holds SVG markup, while the second is still the very
        ' same object.
        Assert.Contains("<svg", vSmall("3trafficlightsrimmed").Text)
        Assert.Same(vOther, vSmall("onlyInTheGallery"))
    End Sub
End Class
