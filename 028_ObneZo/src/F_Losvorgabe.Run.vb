' Runs an editing form for lot presets (LOS_VORGABE rows): a grid lists the stored rows, and a
' group of edit controls shows or edits one row. Run prepares the form, fills the lookup lists,
' loads the grid and shows the form. EnableButtons switches between browse mode (True) and edit
' mode (False). The New, Edit, Save, Cancel and Delete handlers use it together with IdLosVorgabe,
' where 0 marks a record not yet inserted. Saving and deleting both reload the grid, which then
' refocuses the row whose ID is in IdLosVorgabe. bolChange records whether anything was saved, and
' closing passes it on to MDIFormClose.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports WfpNGgen
Imports CalneRio
Imports WfpLocCore
Imports System.Runtime.InteropServices

Partial Public Class F_Losvorgabe
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIdLosVorgabe chooses the row to focus after the first grid load, and pReadOnly blocks
    ''' creating, editing and deleting for the whole life of the form.
    ''' </summary>
    Public Sub Run(ByRef pIdLosVorgabe As Integer, ByVal pReadOnly As Boolean)
        Call LoadFormStrings(Me, True)

        Dim o As New C_FormAction(Me)
        o.InitCustomActionMenu()
        ' The custom ribbon action reads the current record through GetSelectedIDs, so it always
        ' sees the latest IdLosVorgabe.
        o.CustomRibbonAction("LOSVORGABE", AddressOf GetSelectedIDs)

        ' The length fields take 5 digits plus the configured decimals, so ValueDecimal ends up
        ' equal to LAENGE_DEC; for LAENGE_DEC = 2 that gives ValueSize 7 with 2 decimals.
        ucnLaengeVon.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaengeVon.ValueDecimal = ucnLaengeVon.ValueSize - 5
        ucnLaengeBis.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaengeBis.ValueDecimal = ucnLaengeBis.ValueSize - 5

        IdLosVorgabe = pIdLosVorgabe
        bolReadOnly = pReadOnly
        bolChange = False
        ' Lookups are filled before the grid loads, so focusing the initial row can show its
        ' values in the edit controls.
        Call ValueData()
        Call RefreshGrid()
        ' The form opens in browse mode, with the edit group disabled and only navigation, export
        ' and close available.
        Call EnableButtons(True)
        Call C_Position.LoadFormDX(Me, {gcMain})

        Me.Show()
    End Sub

    Public Function GetSelectedIDs() As String
        ' The Integer ID is converted implicitly to String. It is 0 while a new record is being
        ' entered.
        Return IdLosVorgabe
    End Function

    ''' <summary>
    ''' Value True means browse mode and False means edit mode. Most items are enabled for one mode
    ''' and disabled for the other, so Save, Cancel and the edit group are active only while
    ''' editing.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcGroup)
        bbiNeu.Enabled = Not bolReadOnly And Value
        ' Edit also needs a focused data row, because an empty grid (negative handle) has no
        ' record to edit.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvMain.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        ' Delete copies Edit's state, so this line must come after the Edit assignment.
        bbiLoschen.Enabled = bbiBearbeiten.Enabled
        bbiInfo.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        bbiExport.Visibility = BarItemVisibility.Always
        bbiPrintPreview.Visibility = BarItemVisibility.Always
        rpgExport.Visible = True
        bbiClose.Enabled = Value
        If Value Then
            gvMain.Focus()
        End If
        C_Menu.SetRibbonObjectVisibility(rc)
    End Sub

    Private Sub ValueData()
        ' The company list holds only ACL entries assigned to the acting user: the deputy when
        ' ID_USER_VERTRETER is nonzero, otherwise the logged-in user. Entries flagged UNZULASSIG
        ' are left out.
        C_Comm.uchSQL(uchACL, " SELECT ACL.ID,ACL.KURZ,ACL.LANG " &
                               "FROM ACL WHERE ID IN (SELECT ACL.ID " &
                               "FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) & ")" &
                               " ORDER BY ACL.KURZ")
        ' Each lookup below leaves out rows flagged UNZULASSIG, treating NULL as 0, and is sorted
        ' by LDNR instead of by code.
        C_Comm.uchSQL(uchHolzsorte, " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
                                     "FROM T_HOLZSORTE " &
                                     "WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " &
                                     "ORDER BY T_HOLZSORTE.LDNR")
        C_Comm.uchSQL(uchRindenkennz, " SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG  " &
                                       " FROM T_RINDENKENNZ " &
                                       " WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG, 0) = 0" &
                                       " ORDER BY T_RINDENKENNZ.LDNR ")
        C_Comm.uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  " &
                                     "FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 " &
                                     "ORDER BY T_KALAMITAET.LDNR")

        C_Comm.uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  " &
                              "FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 " &
                              "ORDER BY T_NA.LDNR")

    End Sub

    Private Sub RefreshGrid()
        Dim intRowHandle As Integer
        Dim strMainFromWhere As String = ""

        ' MainFromWhere supplies the row filter for the LOSVORGABE context and the current ACL. It
        ' becomes the whole WHERE clause below.
        Call MainFromWhere("LOSVORGABE", "", strMainFromWhere, C_SharedData.ID_ACL)

        Dim strSQL As String

        ' Every lookup uses a LEFT JOIN, so presets with unset reference IDs still appear, with
        ' empty text columns. T_STKL is joined twice under aliases for the from and to classes.
        strSQL = " SELECT LOS_VORGABE.ID, LOS_VORGABE.ID_ACL_ORG, ACL.KURZ AS ACLKURZ, ACL.LANG AS ACLLANG, LOS_VORGABE.ORDNUNG, LOS_VORGABE.LOSNR, LOS_VORGABE.ID_T_HOLZSORTE, T_HOLZSORTE.KURZ AS T_HOLZSORTEKURZ, T_HOLZSORTE.LANG AS T_HOLZSORTELANG, LOS_VORGABE.ID_T_HOLZART, T_HOLZART.KURZ AS T_HOLZARTKURZ, T_HOLZART.LANG AS T_HOLZARTLANG, LOS_VORGABE.ID_T_GKL, T_GKL.KURZ AS T_GKLKURZ, T_GKL.LANG AS T_GKLLANG, LOS_VORGABE.ID_T_STKL_VON, T_STKLVON.KURZ AS T_STKLVONKURZ, LOS_VORGABE.ID_T_STKL_BIS, T_STKLBIS.KURZ AS T_STKLBISKURZ, LOS_VORGABE.LAENGE_VON, LOS_VORGABE.LAENGE_BIS, LOS_VORGABE.ID_T_NA, T_NA.KURZ As T_NA_KURZ, T_NA.LANG As T_NA_LANG, LOS_VORGABE.ID_T_KALAMITAET, T_KALAMITAET.KURZ As T_KALAMITAET_KURZ, T_KALAMITAET.LANG As T_KALAMITAET_LANG, " &
                     "LOS_VORGABE.ID_T_RINDENKENNZ, T_RINDENKENNZ.KURZ AS T_RINDENKENNZKURZ, T_RINDENKENNZ.LANG AS T_RINDENKENNZLANG, LOS_VORGABE.ID_ADR,ADR.NUMMER AS ADRNUMMER, ADR.KURZBEZEICHNUNG  AS ADRKURZBEZEICHNUNG " &
                     "FROM LOS_VORGABE " &
                     "LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG " &
                     "LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE " &
                     "LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART " &
                     "LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL " &
                     "LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON " &
                     "LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS " &
                     "LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ " &
                     "LEFT JOIN ADR  ON ADR.ID = LOS_VORGABE.ID_ADR " &
                     "LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET " &
                     "LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA " &
                     "WHERE " & strMainFromWhere & " ORDER BY LOS_VORGABE.ORDNUNG"

        ' The current ID is captured before the data source is replaced, so the same record can be
        ' found again in the new data.
        Dim idzeile As Integer = IdLosVorgabe
        gcMain.DataSource = C_Data.Table(strSQL)
        With gvMain

            For index = 0 To .Columns.Count - 1
                ' Only the listed display columns stay visible, each captioned like its edit
                ' control. Every other field, including ID and the foreign keys, is hidden.
                Select Case .Columns.Item(index).FieldName
                    Case "LOSNR"
                        .Columns.Item(index).Caption = uctLos.ValueCaption
                    Case "T_HOLZSORTEKURZ"
                        .Columns.Item(index).Caption = uchHolzsorte.ValueCaption
                    Case "T_HOLZARTKURZ"
                        .Columns.Item(index).Caption = uchHolzart.ValueCaption
                    Case "T_GKLKURZ"
                        .Columns.Item(index).Caption = uchGkl.ValueCaption
                    Case "T_STKLVONKURZ"
                        .Columns.Item(index).Caption = uchStklVon.ValueCaption & " " & lcStklVon.Text
                    Case "T_STKLBISKURZ"
                        ' Both class range columns use the StklVon control's caption and differ
                        ' only by the from or to layout text. The length columns below work the
                        ' same way.
                        .Columns.Item(index).Caption = uchStklVon.ValueCaption & " " & lcStklBis.Text
                    Case "LAENGE_VON"
                        .Columns.Item(index).Caption = ucnLaengeVon.ValueCaption & " " & lcLaengeVon.Text
                        ' The display mask follows LAENGE_DEC; for example, 2 gives "##,##0.00".
                        .Columns.Item(index).ColumnEdit = C_GridDX.FormatColNum("##,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
                    Case "LAENGE_BIS"
                        .Columns.Item(index).Caption = ucnLaengeVon.ValueCaption & " " & lcLaengeBis.Text
                        .Columns.Item(index).ColumnEdit = C_GridDX.FormatColNum("##,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
                    Case "T_NA_KURZ"
                        .Columns.Item(index).Caption = uchNA.ValueCaption
                    Case "T_KALAMITAET_KURZ"
                        .Columns.Item(index).Caption = uchKalamitat.ValueCaption
                    Case "T_RINDENKENNZKURZ"
                        .Columns.Item(index).Caption = uchRindenkennz.ValueCaption
                    Case "ADRKURZBEZEICHNUNG"
                        .Columns(index).Caption = uchKunde.ValueCaption
                    Case Else
                        .Columns.Item(index).Visible = False
                End Select
            Next
        End With
        If idzeile <> 0 Then
            ' The search starts at row handle 0 (intRowHandle's default) and matches the ID
            ' column's display text. Integer.MinValue means no row was found, and focus is then
            ' left unchanged.
            intRowHandle = gvMain.LocateByDisplayText(intRowHandle, gvMain.Columns.Item("ID"), idzeile)
            If intRowHandle <> Integer.MinValue Then
                gvMain.FocusedRowHandle = intRowHandle
                ' Calling the focused-row handler directly loads the relocated row into the edit
                ' controls.
                gvStamm_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub

    Private Sub F_Losvorgabe_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is the only sign that the form is in edit mode and may hold
        ' unsaved input.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save stays enabled when the required-field check fails, so the close is
                    ' cancelled to keep the input.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' For a new record (ID 0) Cancel would itself call Me.Close, so it is clicked
                    ' only for an existing record, to restore its stored values.
                    If IdLosVorgabe <> 0 Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        Call C_Position.SaveFormDX(Me, {gcMain})
        ' The caller learns whether anything was saved and which record was current last.
        Call MDIFormClose(Me.Handle, bolChange, IdLosVorgabe)
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Nothing is written unless every required control in the edit group holds a value.
        If LanviVo.C_Layout.RequiredCheckDX("", gcGroup) Then
            ' Each pair links a LOS_VORGABE column to a control or value. The IIf entries give an
            ' empty column name in the case they do not fit: the creator ACL and user go in only
            ' on insert (ID 0), and the change date only on update. GETDATE() is given as text.
            Call LanviVo.C_Layout.ExecuteFormatSQL("LOS_VORGABE", "ID", IdLosVorgabe, New Object(,) {
                                               {IIf(IdLosVorgabe = 0, "ID_ACL", ""), C_SharedData.ID_ACL},
                                               {IIf(IdLosVorgabe = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                               {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                               {IIf(IdLosVorgabe = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                               {"ID_ACL_ORG", uchACL},
                                               {"ORDNUNG", ucnOrdnung},
                                               {"LOSNR", uctLos},
                                               {"ID_T_HOLZSORTE", uchHolzsorte},
                                               {"ID_T_HOLZART", uchHolzart},
                                               {"ID_T_GKL", uchGkl},
                                               {"ID_T_STKL_VON", uchStklVon},
                                               {"ID_T_STKL_BIS", uchStklBis},
                                               {"LAENGE_VON", ucnLaengeVon},
                                               {"LAENGE_BIS", ucnLaengeBis},
                                               {"ID_T_NA", uchNA},
                                               {"ID_T_KALAMITAET", uchKalamitat},
                                               {"ID_T_RINDENKENNZ", uchRindenkennz},
                                               {"ID_ADR", uchKunde}})
            Call EnableButtons(True)
            Call RefreshGrid()
            Call SetFocus(Me, bbiNeu)
            ' The flag is only ever set to True here, so MDIFormClose is told of a change even if
            ' later edits are cancelled.
            bolChange = True
        End If
    End Sub
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        Call SetFocus(Me, uchACL)
    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Call EnableButtons(False)
        ' ID 0 marks the pending record as an insert for Save, Cancel and FormClosing.
        IdLosVorgabe = 0

        ' The order number continues from the previously shown record, so 4 becomes 5. An empty
        ' field starts at 1. The ACL selection is left unchanged.
        If ucnOrdnung.Value = "" Then
            ucnOrdnung.Value = 1
        Else
            ucnOrdnung.Value += 1
        End If
        uctLos.Value = ""
        uchHolzsorte.Value = ""
        uchHolzart.Value = ""
        uchGkl.Value = ""
        uchStklVon.Value = ""
        uchStklBis.Value = ""
        ucnLaengeVon.Value = ""
        ucnLaengeBis.Value = ""
        uchNA.Value = ""
        uchKalamitat.Value = ""
        uchRindenkennz.Value = ""
        uchKunde.Value = ""

        Call EnableButtons(False)
        Call SetFocus(Me, uctLos)
    End Sub
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The grid row is removed only after the database delete reports success.
        If C_Losvorgabe.Delete(IdLosVorgabe) Then
            gvMain.GetFocusedDataRow().Delete()
            ' Pending messages are processed so the grid can move focus to a neighbouring row
            ' before the new focus is read.
            Application.DoEvents()
            With gvMain.GetDataRow(gvMain.FocusedRowHandle)
                ' A negative handle means no row is left, so 0 is stored instead. The data row is
                ' then never dereferenced.
                If gvMain.FocusedRowHandle < 0 Then
                    IdLosVorgabe = 0
                Else
                    IdLosVorgabe = .Item("ID").ToString
                End If
            End With
            ' Reloading the grid refocuses the neighbouring record read above.
            Call RefreshGrid()
            Call EnableButtons(True)
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling a new record closes the whole form, not just the edit. EnableButtons(True)
        ' runs first, so FormClosing does not ask again.
        If IdLosVorgabe = 0 Then
            Call EnableButtons(True)
            Me.Close()
            Exit Sub
        End If
        ' Reloading the focused row throws away the edits and restores the stored values.
        Call gvStamm_FocusedRowChanged(Nothing, Nothing)
        Call EnableButtons(True)
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        ' One handler serves every export format, and the clicked item is passed on to choose it.
        c_grid.Export(New DevExpress.XtraGrid.GridControl(), gvMain, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call DruckPreview(gcMain, Me.Text, 1)
    End Sub

End Class
