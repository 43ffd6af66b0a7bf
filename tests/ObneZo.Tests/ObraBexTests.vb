' Tests for the shared editor controls and dialogs, each driven through its public value
' properties without a running application form. The date and number editors run under the German
' culture that German sets. The pick dialog, the multi-select grid control and the two help
' editors get an in-memory table whose NUMMER, KURZ and LANG columns come back as ValueID, Value
' and ValueLong. Modal dialogs are ended from their own Shown event through BeginInvoke, so Run
' and Action return inside the test and their result can be asserted.
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports ObraBex
Imports ObraBex.dxEnumHelper
Imports Xunit

Public Class ObraBexTests

    ''' <summary>
    ''' Sets only the current thread's culture and never resets it; tests that parse or format call
    ''' it first, so day-first dates and comma decimals apply whatever state the thread had before.
    ''' </summary>
    Private Shared Sub German()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

    <Fact>
    Public Sub UcDate_ReadsGermanDateText_AndClearsOnBadText()
        German()
        Using uc As New ucDate()
            ' The German day.month.year text is read day first into the nullable ValueEdit and
            ' written back unchanged through Value.
            uc.Value = "05.03.2024"
            Assert.Equal(New Date(2024, 3, 5), uc.ValueEdit.Value)
            Assert.Equal("05.03.2024", uc.Value)
            ' A month that is not a number cannot be parsed, so the nullable value is cleared;
            ' ValueDate then reports a fixed fallback date instead of Nothing.
            uc.Value = "5.x.2024"
            Assert.False(uc.ValueEdit.HasValue)
            Assert.Equal(New Date(1901, 1, 1), uc.ValueDate)
        End Using
    End Sub

    <Fact>
    Public Sub UcNumber_FormatsToItsDecimals_AndReadsBack()
        German()
        Using uc As New ucNumber()
            ' The decimals are set before the value: 1234.5 is shown as 1234,50, with the German
            ' comma and no thousands separator, and reads back as the same decimal.
            uc.ValueDecimal = 2
            uc.ValueEdit = 1234.5D
            Assert.Equal(1234.5D, uc.ValueEdit.Value)
            Assert.Equal("1234,50", uc.Value)
            ' Clearing the nullable value gives empty text, not a zero.
            uc.ValueEdit = Nothing
            Assert.Equal("", uc.Value)
        End Using
    End Sub

    Private Enum Farbe
        Rot
        Gruen
    End Enum

    ''' <summary>
    ''' Target shape for GetItemsList: one read-only enum value and its title, filled through the
    ''' two-argument constructor.
    ''' </summary>
    Private Class Item
        Public ReadOnly Wert As Farbe, Titel As String
        Public Sub New(w As Farbe, t As String)
            Wert = w : Titel = t
        End Sub
    End Class

    <Fact>
    Public Sub EnumTitlesKeeper_ListsEveryValue_WithRegisteredOrDefaultTitle()
        ' Only Rot gets a title; Gruen falls back to its member name, and the list keeps
        ' declaration order, so index 0 is Rot.
        EnumTitlesKeeper(Of Farbe).RegisterTitle(Farbe.Rot, "rot")
        Dim items = EnumTitlesKeeper(Of Farbe).GetItemsList(Of Item)()
        Assert.Equal(2, items.Count)
        Assert.Equal("rot", items(0).Titel)
        Assert.Equal("Gruen", items(1).Titel)
    End Sub

    <Fact>
    Public Sub GridHelp_Run_ReturnsTheRowPreselectedById()
        Dim dt As New DataTable()
        dt.Columns.Add("NUMMER", GetType(String))
        dt.Columns.Add("KURZ", GetType(String))
        dt.Columns.Add("LANG", GetType(String))
        dt.Rows.Add("1", "EI", "Eiche")
        dt.Rows.Add("2", "BU", "Buche")
        Using g As New GridHelp()
            ' Presses OK as soon as the dialog is up (it preselects the row of the given ID on Shown).
            AddHandler g.Shown, Sub() g.BeginInvoke(New Action(Sub() g.AcceptButton.PerformClick()))
            ' The third argument "2" is the ID to preselect; OK is pressed from Shown, so Run
            ' returns True and all three values come from the row whose NUMMER is 2.
            Dim picked = g.Run("DE", "Holzart", "2", dt, "", 0, 0, 300, 300, 0, 0, 100)
            Assert.True(picked)
            Assert.Equal("2", g.ValueID)
            Assert.Equal("BU", g.Value)
            Assert.Equal("Buche", g.ValueLong)
        End Using
    End Sub

    <Fact>
    Public Sub UcGridHelp_SelectsTheRowsOfTheGivenIds_AndReadsThemBack()
        Dim dt As New DataTable()
        dt.Columns.Add("NUMMER", GetType(String))
        dt.Columns.Add("KURZ", GetType(String))
        dt.Columns.Add("LANG", GetType(String))
        dt.Rows.Add("1", "EI", "Eiche")
        dt.Rows.Add("2", "BU", "Buche")
        dt.Rows.Add("3", "FI", "Fichte")
        Using uc As New ucGridHelp()
            uc.ValueMultiselect = True
            ' IDs are passed in reverse order as "3,1"; the values read back follow table order,
            ' "1,3", with the short and long texts joined the same way.
            uc.Run("3,1", dt, "")
            ' The control is never shown, so OnShowing is called by hand before the selection is
            ' read.
            uc.OnShowing()
            Assert.True(uc.GetSelectedValue())
            Assert.Equal("1,3", uc.ValueID)
            Assert.Equal("EI,FI", uc.Value)
            Assert.Equal("Eiche,Fichte", uc.ValueLong)
        End Using
    End Sub

    <Fact>
    Public Sub MsgBoxForm_YesNoCancelClosedWithoutAButton_AnswersCancel()
        Using f As New MsgBoxForm("Ja", "Nein", "OK", "Abbrechen")
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(Sub() f.Close()))
            ' The yes/no/cancel type, closed without any button press, answers Cancel.
            Assert.Equal(MsgBoxResult.Cancel, f.Action("Änderungen speichern?", MsgBoxForm.MsgBoxTyp.SicherAbrech, "Frage"))
        End Using
    End Sub

    <Fact>
    Public Sub HelpFields_FillById_FindTheRowOfATextId()
        Dim dt As New DataTable()
        dt.Columns.Add("NUMMER", GetType(String))
        dt.Columns.Add("KURZ", GetType(String))
        dt.Columns.Add("LANG", GetType(String))
        dt.Rows.Add("FI", "Fi", "Fichte")
        dt.Rows.Add("BU", "Bu", "Buche")
        Using uc As New ucHelp()
            uc.valueDataTableSQL = "SELECT NUMMER, KURZ, LANG FROM HOLZART"
            uc.valueDataTable = dt
            ' Text IDs such as BU are matched against NUMMER; both help editors get the SQL first
            ' and the table second, before the lookup.
            uc.ValueFillByID("BU")
            Assert.Equal("BU", uc.ValueID)
            Assert.Equal("Bu", uc.Value)
            Assert.Equal("Buche", uc.ValueLong)
        End Using
        Using we As New WfpHelpEdit()
            we.ValueDataTableSQL = "SELECT NUMMER, KURZ, LANG FROM HOLZART"
            we.ValueDataTable = dt
            we.ValueFillByID("FI")
            Assert.Equal("FI", we.ValueID)
            Assert.Equal("Fi", we.Value)
            Assert.Equal("Fichte", we.ValueLong)
        End Using
    End Sub

End Class
