' A ribbon form that loads CIM header rows and delivery-note detail rows from a stored procedure,
' links them in a master-detail grid, and lets the user run a match for the headers that have
' data. Run and RunModal both go through the private Run. That method calls RefreshData, which
' builds dsSource and binds the grid, and then shows the form. IDsCIM is shared state: it filters
' both queries, selects the saved layout key, and decides whether a finished match closes the form
' or reloads it. bolCheck becomes the return value of Run.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DorlaVex
Imports LanviVo
Imports WfpLocCore
Imports ValvaLia

Partial Public Class F_CIM_AbgleichLfs
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

    Public Function Run() As Boolean
        Return Run(False)
    End Function

    Public Function RunModal(pIDsCIM As String) As Boolean
        IDsCIM = pIDsCIM
        Return Run(True)
    End Function

    ''' <summary>
    ''' With Show() the call returns at once, so only a modal run reports what bolCheck became while
    ''' the form was open.
    ''' </summary>
    Private Function Run(pRunModal As Boolean) As Boolean

        bolReadOnly = False


        C_Loc.LoadFormStrings(Me, True)

        Dim pfa As New CalneRio.C_FormAction(Me)
        pfa.InitCustomActionMenu()
        ' When no row is focused, FocusedRowHandle is negative and the action gets 0 instead of a
        ' row ID.
        pfa.CustomRibbonAction("CIM", Function() If(gvCIM.FocusedRowHandle >= 0, gvCIM.GetDataRow(gvCIM.FocusedRowHandle)("ID").ToString(), 0))

        dMsgList.Add("IN-LG-02", C_Loc.MeldungText("IN-LG-02{" & ColString("432") & "}"))
        isAutoAblegleich = C_Optionen.GetNumber("CIM_AUTO_ABGLEICH") = 1

        RefreshData()

        SetColumnKopf()

        ' Position aus Datenbank herauslesen und setzen
        If Not C_Position.LoadFormDX(Me, Name & If(IDsCIM = "", "", "_SIMPLE"), gcCIM) Then
            ' Columns are fitted to their content only when no saved layout was restored for this
            ' form key.
            gvCIM.BestFitColumns()
        End If
        gvCIM.SynchronizeClones = True

        ' Formular anzeigen
        If pRunModal Then ShowDialog() Else Show()

        ' bolCheck is set to True by the match handler once at least one header qualifies.
        Return bolCheck
    End Function


    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub


    Private Sub bbiAlleZuordnen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlleZuordnen.ItemClick
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        ' Mode 0 is the same prefill that RefreshData runs after loading.
        PrefillData(0)
        WaitFormDialog.CloseForm()
    End Sub


    Private Sub bbiLeerZuordnen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLeerZuordnen.ItemClick
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        ' Differs from the all-rows handler only in passing mode 1 to PrefillData.
        PrefillData(1)
        WaitFormDialog.CloseForm()
    End Sub

    Private Sub bbiAbgleich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbgleich.ItemClick
        ' Committing the open cell editor first makes the DATA_CNT values read below include an
        ' unsaved edit.
        gvCIM.CloseEditor()
        Dim lstID As New List(Of Integer)
        For i As Integer = 0 To gvCIM.DataRowCount - 1
            ' Prefixing "0" lets an empty value parse as 0: "" becomes "0", and "5" becomes "05",
            ' which is 5.
            If CInt("0" & gvCIM.GetDataRow(i)("DATA_CNT").ToString()) > 0 Then
                lstID.Add(gvCIM.GetDataRow(i)("ID"))
            End If
        Next

        If lstID.Count = 0 Then
            C_MssgBox.Meldung("FE-LG-28",,)
            Exit Sub
        End If

        bolCheck = True
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))


        Dim lstRep As New List(Of String)

        Dim dt As DataTable = dsSource.Tables("DETAIL")
        Dim bolOK As Boolean = False
        Try
        ' Rows Markieren
        For zk As Integer = 0 To lstID.Count - 1
            WaitFormDialog.SetWaitFormDescription(ColString("3658") & "  " & (zk + 1) & "/" & lstID.Count)
            Dim ID_CIM_KOPF As Integer = lstID(zk)

            Dim ids As String = ""
            Dim erows As EnumerableRowCollection(Of DataRow) = dt.AsEnumerable()
            ' Picks the DETAIL rows linked to this header and joins their IDs, so rows 7 and 9
            ' give "7,9".
            Dim rows As List(Of DataRow) = erows _
                                         .Where(Function(d) d("ID_CIM_KOPF") = ID_CIM_KOPF).ToList()
            For i As Integer = 0 To rows.Count - 1
                ids = ids & If(ids = "", "", ",") & rows(i)("ID")
            Next
            ' A header with no detail rows is skipped. If every header is skipped, bolOK stays
            ' False and the error message below is shown.
            If ids <> "" Then
                bolOK = True
                lstRep.AddRange(C_CIM.AbgleichLfs(ID_CIM_KOPF, ids))
            End If
        Next
        Finally
        WaitFormDialog.CloseForm()
        End Try

        If Not bolOK Then
            C_MssgBox.Meldung("FE-LG-28",,)
            Exit Sub
        End If


        ' A run limited to given IDs closes after matching, and IDsCIM is cleared first. An
        ' unfiltered run reloads instead.
        If IDsCIM <> "" Then
            IDsCIM = ""
            Me.Close()

        Else
            RefreshData()
        End If

    End Sub

    Private Sub RefreshData()
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        Try
        ' neue Rohdaten holen 
        Dim pSQLsp As String = "wfp_CIM_LIEFERSCHEIN_ABGLEICH_DATA_SEL"
        ' A non-empty option value replaces the default procedure name for both queries.
        Dim SQLspZw As String = C_Optionen.GetText("SQLspCIM_LFS_ABGLEICH_SEL")
        If SQLspZw <> "" Then
            pSQLsp = SQLspZw
        End If
        ' The same procedure is called twice: pTYP "CIM" returns the header rows and "LFS" the
        ' delivery-note rows. Both calls use the same ID filter.
        Dim dtCIM As DataTable = C_Data.Table(pSQLsp,
                                                   C_Data.ParBindNVarCh("pTYP", 20, "CIM"),
                                                   C_Data.ParBindNVarCh("pIDs", IDsCIM.Length, IDsCIM),
                                                   C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                   C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

        RefreshDataMasterCustomFields(dtCIM)

        _dataSourceLFS = C_Data.Table(pSQLsp,
                                   C_Data.ParBindNVarCh("pTYP", 20, "LFS"),
                                   C_Data.ParBindNVarCh("pIDs", IDsCIM.Length, IDsCIM),
                                   C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                   C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

        RefreshDataDetailCustomFields(_dataSourceLFS)

        Dim s_ID_CIM_KOPF As String = ""
        Dim s_ID_LIEFERSCHEIN_DETAIL As String = ""

        ' Builds comma lists of the loaded IDs, so headers 3 and 5 give "3,5", for the assignment
        ' procedure.
        For i As Integer = 0 To dtCIM.Rows.Count - 1
            s_ID_CIM_KOPF = s_ID_CIM_KOPF & If(s_ID_CIM_KOPF = "", "", ",") & dtCIM.Rows(i)("ID")
        Next
        For i As Integer = 0 To _dataSourceLFS.Rows.Count - 1
            s_ID_LIEFERSCHEIN_DETAIL = s_ID_LIEFERSCHEIN_DETAIL & If(s_ID_LIEFERSCHEIN_DETAIL = "", "", ",") & _dataSourceLFS.Rows(i)("ID")
        Next

        ' Gibt es schon eine Zuordnung ?

        C_Data.BeginTransaction()
        ' On failure the transaction is rolled back and an empty table is used, so loading
        ' continues without existing assignments.
        Try
            _dataSourceZuorden = C_Data.Table("cust_wfp_CIM_ABGLEICH_LIEFERSCHEIN_ZUORDNEN",
                                                C_Data.ParBindNVarCh("pIDs_CIM_KOPF", s_ID_CIM_KOPF.Length, s_ID_CIM_KOPF),
                                                C_Data.ParBindNVarCh("pIDs_LIEFERSCHEIN_DETAIL", s_ID_LIEFERSCHEIN_DETAIL.Length, s_ID_LIEFERSCHEIN_DETAIL),
                                                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.Meldung($"FE-G1-14{{{vbCrLf}SQL Cust Stored procedure [cust_wfp_CIM_ABGLEICH_LIEFERSCHEIN_ZUORDNEN]{vbCrLf}{ex.Message}}}",,)
            _dataSourceZuorden = New DataTable
        End Try

        ' A result without both key columns is also replaced by an empty table.
        If Not (_dataSourceZuorden.Columns.Contains("ID_CIM_KOPF") And _dataSourceZuorden.Columns.Contains("ID_LIEFERSCHEIN_DETAIL")) Then
            C_MssgBox.Meldung($"FE-G1-14{{{vbCrLf}SQL Cust Stored procedure [cust_wfp_CIM_ABGLEICH_LIEFERSCHEIN_ZUORDNEN]{vbCrLf}Ungültige Spalten}}",,)
            _dataSourceZuorden = New DataTable
        End If

        ' Clone copies only the columns, so DETAIL starts with no rows.
        Dim dtDetail = _dataSourceLFS.Clone
        dsSource = New DataSet

        dtCIM.TableName = "KOPF"
        dtDetail.TableName = "DETAIL"

        dsSource.Tables.Add(dtCIM)
        dsSource.Tables.Add(dtDetail)

        ' Passing False creates no constraints, so detail rows without a matching header don't
        ' raise errors.
        dsSource.Relations.Add("Detail", dtCIM.Columns("ID"), dtDetail.Columns("ID_CIM_KOPF"), False)

        PrefillData(0)

        ' The grid is bound only after the prefill, so it shows the filled dataset.
        gcCIM.DataSource = dtCIM
        gcCIM.ForceInitialize()
        Finally
        WaitFormDialog.CloseForm()
        End Try

    End Sub
End Class
