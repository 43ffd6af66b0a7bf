Imports System.Drawing
Imports DorlaVex
Imports Xunit

''' <summary>
''' The handlers of the forest-owner tab's association and of F_BM_Map's new map, items grid style and
''' overview changes, on a fresh stand-in database (made from db/).
''' </summary>
Public Class HandlerTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-handlers-")
    End Sub

    Private Shared Function Field(o As Object, name As String) As Object
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(o)
    End Function

    Private Function Messages() As String
        Dim log As String = IO.Path.Combine(_dir, "messages.log")
        Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
    End Function

    <Fact>
    Public Sub AdrTabWaldb_AssociationChosen_TheLocalAssociationFollowsIt()
        C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES ('100', N'Waldbesitzer', N'WB'), ('900', N'FBG Mühlviertel', N'FBG Nord')")
        ' The picker lists the addresses of the association category (WBFBG).
        C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'FBG', N'Forstbetriebsgemeinschaft', N'WBFBG')")
        C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (2, 1)")
        ' User 1 may write on the tab (at every organisation level).
        C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0, LESEN_1, SCHREIBEN_1, LESEN_2, SCHREIBEN_2, LESEN_3, SCHREIBEN_3, LESEN_4, SCHREIBEN_4) VALUES (N'ADR_TAB_WALDB', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)")
        C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ADR_TAB_WALDB', 1, 1)")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does: the list generators' own connection
        Dim userBefore = LanviVo.C_SharedData.ID_User, aclBefore = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1 ' as the login sets them
        Try
            ' As C_Adr's tab form makes and runs it.
            Using uc As CalneRio.ucAdrTabWaldb = CalneRio.C_Adr.GetAdrTabUserControl(CalneRio.C_Adr.TabWB, New CalneRio.C_AdrFormParameter(0))
                uc.IdAdr = 1
                uc.AdrTab = CalneRio.C_Adr.TabWB
                uc.Run()
                Assert.True(uc.ActionEdit(False), Messages())
                Dim fbg As ObraBex.ucHelp = Field(uc, "uchWBadrWbFbg")
                ' As the picker takes the address F_Adresse_Suchen returned (ValuePressCtrlOK = "ID").
                fbg.ValueID = "2"
                GetType(ObraBex.ucHelp).GetMethod("Valid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fbg, {True, "ID"})
                Assert.Equal("FBG Nord", Field(uc, "uctWBortsverband").Value)
                Assert.True(uc.ActionSave() > 0, Messages())
            End Using
        Finally
            LanviVo.C_SharedData.ID_User = userBefore : LanviVo.C_SharedData.ID_ACL = aclBefore
        End Try
        Dim r = C_Data.Table("SELECT ID_ADR_WBFBG, ORTSVERBAND FROM ADR_WB WHERE ID_ADR = 1").Rows(0)
        Assert.Equal(2, CInt(r("ID_ADR_WBFBG")))
        Assert.Equal("FBG Nord", r("ORTSVERBAND").ToString)
    End Sub

    Private Shared Function Png(pColor As Color) As Byte()
        Using bmp As New Bitmap(2, 2), ms As New IO.MemoryStream
            bmp.SetPixel(0, 0, pColor)
            bmp.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>A notice with piles P-1 (at 48.14/14.45) and P-2, the second with a stored map; returns the notice's ID.</summary>
    Private Shared Function NoticeWithPiles() As Integer
        Dim id As Integer = C_Data.Table("wfp_BM_KOPF_INS", New Microsoft.Data.SqlClient.SqlParameter() {
            C_Data.ParBindInt32("ID_ACL", 1), C_Data.ParBindInt32("ID_USERS", 1)}).Rows(0).Item(0)
        C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (14.45 48.14)'), ('SRID=4326;POINT (14.50 48.20)')")
        C_Data.ExecuteSQL("INSERT INTO POLTER (NUMMER, ID_GEO_POSITION) VALUES (N'P-1', 1), (N'P-2', 2)")
        C_Data.ExecuteSQL("UPDATE POLTER SET BM_KARTE = @K WHERE ID = 2", C_Data.ParBindVarBinary("@K", Png(Color.Red)))
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME) VALUES (N'HAB-1')")
        C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, 1, 3, 12.5, 12.5), (1, 2, 2, 8, 8)")
        C_Data.ExecuteSQL("INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, " & id & "), (2, " & id & ")")
        ' The map control needs an entry assembly, as ZenroRaTests gives the runner's domain one.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        Return id
    End Function

    ''' <summary>Opens F_BM_Map as F_BM's map buttons do and runs pAct (with the form's members by name) once it is shown.</summary>
    Private Shared Function RunMap(pIdBM As Integer, pOverview As Boolean, pAct As Action(Of Func(Of String, Object))) As Boolean
        Dim failure As Exception = Nothing
        Dim changed As Boolean
        Using f As New Global.ObneZo.F_BM_Map(True)
            Dim m As Func(Of String, Object) = Function(n) Field(f, n)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        pAct(m)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            changed = f.Run(pIdBM, pOverview)
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Return changed
    End Function

    <Fact>
    Public Sub F_BM_Map_NewImage_CentresTheFocusedPile_AndStoresItsMap()
        Dim id As Integer = NoticeWithPiles()
        Assert.True(RunMap(id, False,
            Sub(m)
                m("gvItems").FocusedRowHandle = 0
                m("MapControl").Position = New GMap.NET.PointLatLng(10, 10)
                m("bbiNewImage").PerformClick()
                Dim pos As GMap.NET.PointLatLng = m("MapControl").Position
                Assert.Equal(48.14, pos.Lat, 3)
                Assert.Equal(14.45, pos.Lng, 3)
            End Sub))
        Assert.IsType(Of Byte())(C_Data.Table("SELECT BM_KARTE FROM POLTER WHERE ID = 1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub F_BM_Map_ItemsGrid_MarksThePileWithoutAMap()
        Dim id As Integer = NoticeWithPiles()
        Dim colours As New List(Of Color)
        RunMap(id, False,
            Sub(m)
                Dim gc As Control = m("gcItems")
                ' Each row is looked at while the other one is focused (a focused row is drawn highlighted).
                For row As Integer = 0 To 1
                    m("gvItems").FocusedRowHandle = 1 - row
                    Using bmp As New Bitmap(gc.Width, gc.Height)
                        gc.DrawToBitmap(bmp, New Rectangle(0, 0, gc.Width, gc.Height))
                        colours.Add(bmp.GetPixel(2, (row + 1) * (gc.Font.Height + 6) + 2))
                    End Using
                Next
            End Sub)
        Assert.Equal(Color.DarkOrange.ToArgb, colours(0).ToArgb)
        Assert.NotEqual(Color.DarkOrange.ToArgb, colours(1).ToArgb)
    End Sub

    <Fact>
    Public Sub F_BM_Map_OverviewMapChanged_StoresThePilesMap_AndShowsIt()
        Dim id As Integer = NoticeWithPiles()
        Dim newMap As Byte() = Png(Color.Blue)
        Assert.True(RunMap(id, True,
            Sub(m)
                m("gvOverview").FocusedRowHandle = 0
                m("gvOverview").SetRowCellValue(0, "MapImage", newMap)
                Assert.Equal(Color.Blue.ToArgb, CType(m("peImgPreview").EditValue, Bitmap).GetPixel(0, 0).ToArgb)
            End Sub))
        Assert.Equal(newMap, C_Data.Table("SELECT BM_KARTE FROM POLTER WHERE ID = 2").Rows(0)(0))
    End Sub

    ''' <summary>Invoice 1 (printed, to the customer) sold entry 1 (10 fm) at 80 per fm; invoice 2 to the forest owner holds the
    ''' same entry. The settlement opened as F_Rech's button opens it from invoice 1; bbiFixpreis clicked (after the forest owners'
    ''' category where pCategory), the fixed amount 5 confirmed.</summary>
    Private Sub Fixpreis(pCategory As Boolean)
        For Each q In {"INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_LEER_HABART) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1, 1, 1)",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 1)",
                       "INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES ('100', N'Waldbesitzer', N'WB')",
                       "INSERT INTO HAB_KOPF (NAME) VALUES (N'HAB-1')",
                       "INSERT INTO HAB (ID_HAB_KOPF, ID_T_ME, STK, MENGE, KUBATUR) VALUES (1, 1, 3, 10, 10)",
                       "INSERT INTO RECH_KOPF (ID_T_KAT_ADRESS, ID_ADR_KU, RE_NUMMER) VALUES (2, 1, N'R-1'), (1, 1, N'R-2')",
                       "INSERT INTO RECH_KOPF_DOKUMENTE (ID_RECH_KOPF, DATUM_RECH_DOKUMENT) VALUES (1, '2026-01-05')",
                       "INSERT INTO RECH_HOLZ (ID_RECH_KOPF, ID_T_ME, MENGE, PREIS_EINH) VALUES (1, 1, 10, 80)",
                       "INSERT INTO RECH_HOLZ_HAB (ID_RECH_KOPF, ID_RECH_HOLZ, ID_HAB) VALUES (1, 1, 1), (2, NULL, 1)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR) VALUES (1, 1, 1)",
                       "INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0, LESEN_1, SCHREIBEN_1, LESEN_2, SCHREIBEN_2, LESEN_3, SCHREIBEN_3, LESEN_4, SCHREIBEN_4) VALUES (N'RECHFA_WALDB', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)",
                       "INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_WALDB', 1, 1)"}
            C_Data.ExecuteSQL(q)
        Next
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does
        Dim userBefore = LanviVo.C_SharedData.ID_User, aclBefore = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1 ' as the login sets them
        Dim failure As Exception = Nothing
        Dim clicked As Boolean
        ' The fixed amount 5 asked by F_Rech_Autom_Fixpreis, confirmed.
        Dim ask As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler ask.Tick, Sub()
                                 Dim f = Windows.Forms.Application.OpenForms.OfType(Of Global.ObneZo.F_Rech_Autom_Fixpreis)().FirstOrDefault()
                                 If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                 ask.Stop()
                                 Field(f, "ucnFIXBETRAG").Value = "5"
                                 CType(Field(f, "bbiOK"), DevExpress.XtraBars.BarButtonItem).PerformClick()
                             End Sub
        ' In the settlement (as F_Rech's button opens it from invoice 1): invoice 2 focused, then bbiFixpreis.
        Dim run As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler run.Tick, Sub()
                                 Dim f = Windows.Forms.Application.OpenForms.OfType(Of Global.ObneZo.F_Rech_AutomAbrech)().FirstOrDefault()
                                 If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                 run.Stop()
                                 Try
                                     If pCategory Then
                                         ' The forest owners' category clicked in the list (its focus comes anew, as when the list is bound).
                                         CType(Field(f, "gvAbr"), DevExpress.XtraGrid.Views.Base.ColumnView).FocusInvalidRow()
                                         Field(f, "gvAbr").FocusedRowHandle = 0
                                         Field(f, "gvMain").FocusedRowHandle = 0
                                     Else
                                         Field(f, "gvMain").FindFilterText = "xyz" ' a search in the invoice list that finds none
                                     End If
                                     ask.Start()
                                     CType(Field(f, "bbiFixpreis"), DevExpress.XtraBars.BarButtonItem).PerformClick()
                                     clicked = True
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 f.Close()
                             End Sub
        run.Start()
        Try
            Global.ObneZo.C_Rech.RunAutomAbrech(1)
        Finally
            run.Dispose() : ask.Dispose()
            LanviVo.C_SharedData.ID_User = userBefore : LanviVo.C_SharedData.ID_ACL = aclBefore
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.True(clicked, Messages())
    End Sub

    <Fact>
    Public Sub AutomAbrech_Fixpreis_TheInvoiceTakesTheSourcePricesLessTheFixedAmount()
        Fixpreis(True)
        Assert.Equal(5D, CDec(C_Data.Table("SELECT PREISKALK_FIXBETRAG FROM HAB_KOPF").Rows(0)(0)))
        ' Its line (beside the total line) and its entry's link to it.
        Dim r = C_Data.Table("SELECT PREIS_EINH, MENGE FROM RECH_HOLZ INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID WHERE RECH_HOLZ.ID_RECH_KOPF = 2 AND RECH_HOLZ.SUBTOTAL = 0").Rows.Cast(Of DataRow).Single()
        Assert.Equal("75 10", CDec(r(0)).ToString("0.##") & " " & CDec(r(1)).ToString("0.##"))
    End Sub

    <Fact>
    Public Sub AutomAbrech_Fixpreis_WithoutAFocusedInvoice_IsRefused()
        Fixpreis(False)
        Assert.Contains("FE-GL-01", Messages())
        Assert.True(IsDBNull(C_Data.Table("SELECT PREISKALK_FIXBETRAG FROM HAB_KOPF").Rows(0)(0)))
    End Sub

End Class
