' Tests notice headers, series changes of notices, the map of a pile, the notice form and time
' records, each against a database created for the test: rows are inserted with plain SQL, a
' routine or form is run, and the tables are read back. The form tests share one pattern. A Shown
' handler queues its steps with BeginInvoke so they run once the modal loop is up. The m lambda
' reaches non-public controls by reflection. An exception inside the dialog is stored in failure
' and rethrown after ShowDialog returns, so it fails the test instead of being lost in the UI
' callback.
Imports System.IO
Imports Xunit

''' <summary>
''' 028's time recording, machine book header and series change of notices on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoBmTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' _dir and _connStr, used below, are not declared here and come from the FreshDatabaseTest
    ''' base, which gets this prefix.
    ''' </summary>
    Public Sub New()
        MyBase.New("obnezo-bm-")
    End Sub

    <Fact>
    Public Sub ZeitKommGehen_Delete_AsksOnce_ThenDeletesEachGivenRecord()
        ' On the fresh table the three records for worker 5 get IDs 1, 2 and 3, which the ID list
        ' and the assertions below rely on.
        For Each t In {"07:00", "08:00", "09:00"}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ZEIT_KOMM_GEHEN (ID_ADR_ARB, DATUM_BUCHUNG, KOMMEN) VALUES (5, '2026-03-02', '2026-03-02 " & t & "')")
        Next

        ' The IDs go in as one comma-separated string, so "1,3" should remove the first and last
        ' record and keep ID 2.
        Assert.True(Global.ObneZo.c_Lohn.ZEIT_KOMM_GEHEN_DEL("1,3"))

        Dim left = DorlaVex.C_Data.Table("SELECT ID FROM ZEIT_KOMM_GEHEN")
        Assert.Equal(1, left.Rows.Count)
        Assert.Equal(2, CInt(left.Rows(0)("ID")))
        ' The only trace of the question being asked is the messages.log file in the test folder.
        Assert.True(File.Exists(Path.Combine(_dir, "messages.log")))
    End Sub

    <Fact>
    Public Sub ucKopfBM_edit_NewHeader_SaveAndWeiter_WritesTheNotice()
        ' Set before the control is built, because its lookup lists are filled through this
        ' separate connection and not through DorlaVex.C_Data.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does: the list generators' own connection
        ' On the fresh table this delivery type gets ID 1, the value chosen through
        ' uchLieferart.ValueID below and expected in ID_T_LIEFERART.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_LIEFERART (KURZ, LANG) VALUES (N'FH', N'frei Halde')")
        ' As the wizard does: a new header first, then its edit page in a dialog (c_BM.ShowKopf).
        Dim id As Integer = DorlaVex.C_Data.Table("wfp_BM_KOPF_INS", New Microsoft.Data.SqlClient.SqlParameter() {
            DorlaVex.C_Data.ParBindInt32("ID_ACL", 1), DorlaVex.C_Data.ParBindInt32("ID_USERS", 1)}).Rows(0).Item(0)
        ' Holds an exception raised inside the dialog, because the steps run on the form's message
        ' loop and not directly in the test method.
        Dim failure As Exception = Nothing
        Dim uc As New Global.ObneZo.ucKopfBM_edit()
        Using f As New DevExpress.XtraEditors.XtraForm()
            ' Controls declared with WithEvents are non-public properties of the control, so they
            ' are fetched with GetProperty and NonPublic instance flags, not GetField.
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.ucKopfBM_edit).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc)
            ' The test expects this call to leave the control in edit mode, which is checked first
            ' once the form is shown.
            uc.Run(id, False, True, True)
            f.Controls.Add(uc)
            ' BeginInvoke defers the steps until after Shown has returned, so they run while
            ' ShowDialog is pumping messages.
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        Assert.True(uc.IsEditing)
                        m("uctName").Value = "BM-7"
                        m("uctFreiText1").Value = "Halde Nord"
                        m("uchLieferart").ValueID = "1"
                        ' A successful save is expected to end edit mode and mark the control as
                        ' changed.
                        m("bbiSpeichern").PerformClick()
                        Assert.False(uc.IsEditing)
                        Assert.True(uc.IsChanged)
                        ' The success path never closes the form here, so this click must end the
                        ' dialog, or ShowDialog would not return.
                        m("bbiWeiter").PerformClick()
                    Catch ex As Exception
                        failure = ex
                        ' The form is closed only on failure, so ShowDialog returns and the stored
                        ' exception can be rethrown.
                        f.Close()
                    End Try
                End Sub))
            f.ShowDialog()
        End Using
        ' Wrapping keeps the original assertion or exception as the inner exception.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.True(uc.IsWeiter)
        ' The LEFT JOIN keeps the header row even without a BM_KOPF_FREE row, so a missing
        ' free-text row fails on its value and not on a missing row.
        Dim t = DorlaVex.C_Data.Table("SELECT BM_KOPF.NAME, BM_KOPF.ID_T_LIEFERART, BM_KOPF.ID_ACL, BM_KOPF_FREE.FREITEXT1 FROM BM_KOPF LEFT JOIN BM_KOPF_FREE ON BM_KOPF_FREE.ID_BM_KOPF = BM_KOPF.ID WHERE BM_KOPF.ID = " & id)
        Assert.Equal("BM-7", t.Rows(0)("NAME").ToString)
        Assert.Equal(1, CInt(t.Rows(0)("ID_T_LIEFERART")))
        ' ID_ACL 1 comes from the parameter given to wfp_BM_KOPF_INS, and saving must keep it.
        Assert.Equal(1, CInt(t.Rows(0)("ID_ACL")))
        Assert.Equal("Halde Nord", t.Rows(0)("FREITEXT1").ToString)
    End Sub

    <Fact>
    Public Sub ucKopfBM_edit_SeveralIDs_Save_WritesTheSetFieldToEachNotice_KeepsTheirOwnPurchaseNumbers()
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_LIEFERART (KURZ, LANG) VALUES (N'FH', N'frei Halde')")
        ' Two notices, IDs 1 and 2, with different purchase numbers, so the shared edit page has
        ' no single value to show for that field.
        For Each n In {"1", "2"}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_KOPF (NAME, KAUFNUMMER, ID_ACL) VALUES (N'BM-" & n & "', N'K-" & n & "', 1)")
        Next
        Dim failure As Exception = Nothing
        ' As F_BM_SerienAnderung's bbiKopfdaten opens it.
        Dim uc As New Global.ObneZo.ucKopfBM_edit(True)
        Using f As New DevExpress.XtraEditors.XtraForm()
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.ucKopfBM_edit).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc)
            ' The notice IDs are set before Run, which then gets 0 instead of a single header ID.
            uc.IDs = New ArrayList From {1, 2}
            uc.Run(0, False, True, False)
            f.Controls.Add(uc)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        ' Values that differ between the selected notices are shown empty.
                        Assert.Equal("", m("uctKaufnummer").Value) ' differs between the two
                        m("uchLieferart").ValueID = "1"
                        m("bbiSpeichern").PerformClick()
                        Assert.True(uc.IsChanged)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    ' This test closes the form whether or not the steps succeed.
                    f.Close()
                End Sub))
            f.ShowDialog()
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim t = DorlaVex.C_Data.Table("SELECT KAUFNUMMER, ID_T_LIEFERART FROM BM_KOPF ORDER BY ID")
        ' Only the field that was set is written to both notices, so each row keeps its own
        ' purchase number and both get delivery type 1.
        Assert.Equal({"K-1|1", "K-2|1"}, t.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r("KAUFNUMMER").ToString & "|" & r("ID_T_LIEFERART").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub F_BM_SerienAnderung_NurUbersicht_SetsTheFlagOnEachSelectedNotice()
        ' The fresh table gives these notices IDs 1, 2 and 3, matching the ID list given to Run.
        For Each n In {"BM-1", "BM-2", "BM-3"}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_KOPF (NAME, ID_ACL) VALUES (N'" & n & "', 1)")
        Next
        Dim failure As Exception = Nothing
        Using f As New Global.ObneZo.F_BM_SerienAnderung()
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_BM_SerienAnderung).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        ' Notices 1 and 3 ticked, 2 not.
                        For Each r As System.Data.DataRow In CType(m("gcMain").DataSource, System.Data.DataTable).Rows
                            ' AUSWAHL is the selection column of the grid's DataTable, set to True
                            ' for every row except ID 2.
                            r("AUSWAHL") = CInt(r("ID")) <> 2
                        Next
                        m("bbiNurUbersicht").PerformClick()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            ' Run shows the form itself, so the Shown handler fires inside this call; the IDs go
            ' in as a comma-separated string.
            Assert.True(f.Run(False, "1,2,3"))
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim t = DorlaVex.C_Data.Table("SELECT ID, DRUCK_NUR_UBERSICH FROM BM_KOPF ORDER BY ID")
        ' Notices 1 and 3 must be flagged and notice 2 left False, in ID order.
        Assert.Equal({True, False, True}, t.Rows.Cast(Of System.Data.DataRow).Select(Function(r) CBool(r("DRUCK_NUR_UBERSICH"))).ToArray())
    End Sub

    <Fact>
    Public Sub F_BM_Map_SaveImage_WithAPileFocused_StoresThePilesMap_AndRunReportsTheChange()
        ' The procedure returns the new header's ID in the first cell of its first row.
        Dim id As Integer = DorlaVex.C_Data.Table("wfp_BM_KOPF_INS", New Microsoft.Data.SqlClient.SqlParameter() {
            DorlaVex.C_Data.ParBindInt32("ID_ACL", 1), DorlaVex.C_Data.ParBindInt32("ID_USERS", 1)}).Rows(0).Item(0)
        ' One pile with a position, on the notice through its HAB row.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (14.45 48.14)')")
        ' The pile refers to the position with ID 1, created just above.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO POLTER (NUMMER, ID_GEO_POSITION) VALUES (N'P-1', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME) VALUES (N'HAB-1')")
        ' The entry links header 1 to pile 1, so the chain runs from notice to BM_HAB, HAB, POLTER
        ' and GEO_POSITION.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, 1, 3, 12.5, 12.5)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, " & id & ")")
        ' The map control needs an entry assembly, as ZenroRaTests gives the runner's domain one.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        Dim failure As Exception = Nothing
        Dim changed As Boolean
        ' As F_BM's MapKarteErtellen opens it, on the piles' tab: the map as shown is stored as the focused pile's map.
        Using f As New Global.ObneZo.F_BM_Map(True)
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_BM_Map).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        ' Row 0 is the only pile, the one whose map is stored.
                        m("gvItems").FocusedRowHandle = 0
                        m("bbiSaveImage").PerformClick()
                        ' The preview only shows whether an image was produced; the stored bytes
                        ' are checked after the form closes.
                        Assert.NotNull(m("peImgPreview").EditValue)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            ' Run returns whether anything was changed, which must be True after the image is
            ' saved.
            changed = f.Run(id, False)
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.True(changed)
        ' The map is stored on the POLTER row itself, as a byte array.
        Dim karte = DorlaVex.C_Data.Table("SELECT BM_KARTE FROM POLTER WHERE ID = 1").Rows(0)("BM_KARTE")
        Assert.IsType(Of Byte())(karte)
        Assert.True(CType(karte, Byte()).Length > 0)
    End Sub

    <Fact>
    Public Sub F_BM_RunModal_OpensTheNotice_WithItsEUDRStatements()
        ' The list generators need their own connection before the notice form loads.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME) VALUES (N'KUNDE', N'Kunde')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_KOPF (NAME, ID_ACL, ID_ADR_KU) VALUES (N'BM-7', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME) VALUES (N'HAB-1')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, STK, MENGE, KUBATUR) VALUES (1, 3, 12.5, 12.5)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1)")
        ' Two statements, one linked to this notice.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EUDR_KOPF (REFERENZNUMMER, NAME) VALUES (N'R-1', N'E1'), (N'R-2', N'E2')")
        ' Only statement 2, R-2, is linked to notice 1; statement 1 exists so the grid can be seen
        ' to filter.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_EUDR_KOPF (ID_EUDR_KOPF, ID_BM_KOPF) VALUES (2, 1)")
        ' The shared login values are saved here and restored in the Finally, so later tests see
        ' the values they had before.
        Dim userBefore = LanviVo.C_SharedData.ID_User, aclBefore = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1 ' as the login sets them
        Dim caption As String = Nothing
        Dim eudr As System.Data.DataTable = Nothing
        Try
            ' As C_Module.RunModalForm opens a "BM_KOPF" record.
            Using f As New Global.ObneZo.F_BM()
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        caption = f.Text
                        ' objEUDR is a field and not a WithEvents property, so it is read with
                        ' GetField; its Grid member is reached late-bound.
                        Dim uc = GetType(Global.ObneZo.F_BM).GetField("objEUDR", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                        eudr = CType(uc.Grid.DataSource, System.Data.DataTable)
                        f.Close()
                    End Sub))
                ' Opens notice 1; the Shown handler reads the caption and the statement grid, then
                ' closes the form.
                f.RunModal(1, False)
            End Using
        Finally
            LanviVo.C_SharedData.ID_User = userBefore : LanviVo.C_SharedData.ID_ACL = aclBefore
        End Try
        ' The caption has to end with the notice name after a space.
        Assert.EndsWith(" BM-7", caption)
        Assert.Equal({"R-2"}, eudr.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r("REFERENZNUMMER").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub UpdateAdrKunde_CustomerRemoved_DropsTheOldContractFromThePileData()
        ' The address category is marked as customer and as outgoing invoice.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_KOPF (NAME, ID_ACL, ID_ADR_KU) VALUES (N'BM-1', 1, 5)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1)")
        ' The pile's invoicing data points at address 5, the notice's current customer, and
        ' carries contract 3 and contract quantities 4.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR, ID_VERTRAG_KOPF, ID_VERTRAG_MENGEN) VALUES (1, 1, 5, 3, 4)")

        ' The notice's customer is taken away (address 0), as the address search can leave it.
        Assert.True(Global.ObneZo.c_BM.UpdateAdrKunde(1, 0))

        ' With the customer gone, the address and both contract columns must all be NULL, not just
        ' the address.
        Dim r = DorlaVex.C_Data.Table("SELECT ID_ADR, ID_VERTRAG_KOPF, ID_VERTRAG_MENGEN FROM HAB_RECH_DATA").Rows(0)
        Assert.True(IsDBNull(r("ID_ADR")))
        Assert.True(IsDBNull(r("ID_VERTRAG_KOPF")))
        Assert.True(IsDBNull(r("ID_VERTRAG_MENGEN")))
    End Sub
End Class
