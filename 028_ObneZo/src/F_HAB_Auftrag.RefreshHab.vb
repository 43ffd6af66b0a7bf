' Lets the user set an order and five cost codes on HAB rows. The scope is a single HAB row, every
' HAB row with the focused ID_LOS_KOPF or ID_POLTER, or every row of the form's ID_HAB_KOPF,
' depending on the selected tab. Each tab's FocusedRowChanged handler builds a WHERE clause for
' that scope, and FillCodes shows the codes that all rows in scope share. bbiBearbeiten calls
' EnableButtons(False), and a disabled bbiClose counts as edit mode, which blocks row changes,
' tab-click reloads, code refills and closing. Saving runs a check procedure, an UPDATE on HAB
' with the same WHERE clause and an update procedure, then links the order if the user confirms,
' ends edit mode and reloads the tab.
Option Explicit On
Option Strict Off
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports command = Microsoft.Data.SqlClient.SqlCommand
Imports config = System.Configuration.ConfigurationManager
Imports frmcore = DevExpress.XtraEditors
Imports grid = DevExpress.XtraGrid.Views.Grid
Imports gridview = DevExpress.XtraGrid.Views
Imports Mssg = LanviVo.C_MssgBox
Imports params = Microsoft.Data.SqlClient.SqlParameter
Imports rep = DevExpress.XtraReports

Partial Public Class F_HAB_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads gvHabdaten for the form's IdHabKopf. When pSelID is not 0, focus goes back to the
    ''' row whose ID column shows that value. Tabellenfeld is still "" at the RefreshData call, so
    ''' that call takes its clearing branch and, in view mode, empties the code fields before the
    ''' grid is rebuilt.
    ''' </summary>
    Private Sub RefreshHab(pSelID As Int32)
        Dim Tabellenfeld As String = ""
        Dim idx As Integer
        Dim ID As Integer = 0
        RefreshData(Tabellenfeld)
        ID = 0
        'GridData einlesen
        gvHabdaten.FocusInvalidRow()
        ' ID is still 0 here, so the procedure receives pID_T_HABART = 0 alongside the header ID.
        gcHabdaten.DataSource = C_Data.Table("wfp_HAB_SEL", New params() {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("pID_T_HABART", ID)})
        With gvHabdaten
            ' Columns are whatever the procedure returns. Each known field name gets its caption
            ' from colStringGrid. Any other column, including ID, is hidden and kept out of the
            ' customization form, so the user cannot show it again. ID stays in the view, which
            ' the row search below relies on.
            For i As Integer = 0 To .Columns.Count - 1
                Tabellenfeld = .Columns(i).FieldName
                Select Case Tabellenfeld
                    Case "HAB_LK_LOSNR"
                        .Columns(i).Caption = colStringGrid("566") 'Kennung
                    Case "POLTER_NUMMER"
                        .Columns(i).Caption = colStringGrid("567") 'Nummer
                    Case "T_KLST_KURZ"
                        .Columns(i).Caption = colStringGrid("503") 'LSK
                    Case "T_FARBE_KURZ"
                        .Columns(i).Caption = colStringGrid("507") 'Farbe
                    Case "T_HOLZART_KURZ"
                        .Columns(i).Caption = colStringGrid("487") 'Holzart Kurz
                    Case "T_HOLZSORTE_KURZ"
                        .Columns(i).Caption = colStringGrid("491") 'Holzsorte Kurz
                    Case "T_GKL_KURZ"
                        .Columns(i).Caption = colStringGrid("495") 'GKL
                    Case "T_STKL_KURZ"
                        .Columns(i).Caption = colStringGrid("499") 'SKL
                    Case "T_NA_KURZ"
                        .Columns(i).Caption = colStringGrid("340") 'NA Kurz
                    Case "T_KALAMITAET_KURZ"
                        .Columns(i).Caption = colStringGrid("949") 'Kalamität
                    Case "LAENGE"
                        .Columns(i).Caption = colStringGrid("571") 'Länge
                    Case "DM"
                        .Columns(i).Caption = colStringGrid("572") 'Durchm.
                    Case "STK"
                        .Columns(i).Caption = colStringGrid("573") 'Stk.
                    Case "MENGE"
                        .Columns(i).Caption = colStringGrid("575") 'Menge
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = colStringGrid("511") 'ME
                    Case "UFAKT"
                        .Columns(i).Caption = colStringGrid("574")
                    Case "KUBATUR"
                        .Columns(i).Caption = colStringGrid("576")
                    Case "NUMMER"
                        .Columns(i).Caption = colStringGrid("568") 'Nummer
                    Case "T_HABART_KURZ"
                        .Columns(i).Caption = colStringGrid("431") 'Habart
                    Case "T_ERFASUNG_KURZ"
                        .Columns(i).Caption = colStringGrid("483") 'Erfassungsart
                    Case "T_RINDENKENNZ_KURZ"
                        .Columns(i).Caption = colStringGrid("515") 'Rindenkennz.
                    Case "RINDE_WERT"
                        .Columns(i).Caption = colStringGrid("569") 'Rinde cm
                    Case "RINDE_PROZENT_GRID"
                        .Columns(i).Caption = colStringGrid("570") 'Rinde %
                    Case "TROCKEN"
                        .Columns(i).Caption = colStringGrid("1019") 'trocken
                    Case "WASSERGEHALT"
                        .Columns(i).Caption = colStringGrid("1020") 'Wassergehalt
                    Case "ZOPFDURCHMESSER"
                        .Columns(i).Caption = colStringGrid("868")
                    Case "ZUS_FREITEXT1"
                        .Columns(i).Caption = colStringGrid("553") 'Text 1
                    Case "ZUS_FREITEXT2"
                        .Columns(i).Caption = colStringGrid("554") 'Text 2
                    Case "ZUS_FREITEXT3"
                        .Columns(i).Caption = colStringGrid("555") 'Text 3
                    Case "ZUS_FREITEXT4"
                        .Columns(i).Caption = colStringGrid("556") 'Text 4
                    Case "ZUS_FREITEXT5"
                        .Columns(i).Caption = colStringGrid("557") 'Text 5
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next i
        End With
        ' Clearing the grouping leaves only data rows, whose handles are non-negative.
        gvHabdaten.ClearGrouping()

        gcHabdaten.ForceInitialize()
        gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        'Cursor auf letzte Pos. setzen
        If pSelID <> 0 Then
            ' idx is still 0, so the search in the ID column starts at the first row and compares
            ' display text, e.g. pSelID 42 matches the row showing "42". With no match the grid
            ' returns its invalid row handle, which equals Int32.MinValue.
            idx = gvHabdaten.LocateByDisplayText(idx, gvHabdaten.Columns("ID"), pSelID)
            If idx <> Int32.MinValue Then
                gvHabdaten.FocusedRowHandle = idx
                ' The handler is called directly so the code fields follow the new focus. It reads
                ' gvHabdaten itself and uses neither argument.
                gvHabdaten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode only when the form is not read-only and the selected tab has a focused data
    ''' row. The list tab also needs a focused gvKopf row, even though its scope is the whole
    ''' header. The code check below runs whichever branch was taken.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        'Übernahme Filter-Selektion
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Hinweis)
        ElseIf xtcMain.SelectedTabPage.Name = xtpStamm.Name AndAlso gvHabdaten.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis)
        ElseIf xtcMain.SelectedTabPage.Name = xtpLos.Name AndAlso gvLosdaten.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis)
        ElseIf xtcMain.SelectedTabPage.Name = xtpListe.Name AndAlso gvKopf.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis)
        ElseIf xtcMain.SelectedTabPage.Name = xtpPolter.Name AndAlso gvPolterdaten.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweis)
        Else
            EnableButtons(False)
        End If

        ' Only the five codes are passed to ValueCheck; the order field is not.
        If tsAuftragPrufung.Checked Then
            uchBetriebsNr.ValueCheck()
            uchErlossGruppe.ValueCheck()
            uchProjekt.ValueCheck()
            uchObrinoMassnahme.ValueCheck()
            uchKostentrager.ValueCheck()
        End If
    End Sub

    ''' <summary>
    ''' Saves the order and codes for the scope of the selected tab. For example, a focused lot row
    ''' with ID 42 gives HogID 42 and "HAB.ID_LOS_KOPF = 042", which SQL Server reads as 42. All
    ''' returns before the confirmation happen before any write and leave the buttons as they are.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim HogID As Integer = 0
        Dim HabTable As String = ""
        Dim WhereStr As String = ""
        Dim Dialog As String = ""
        Dim tblResult As DataTable

        'erst prüfen welches grid abgespeichert werden soll
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If gvHabdaten.FocusedRowHandle < 0 Then Return
                HabTable = "HAB"
                ' Under Option Strict Off the cell text is converted back to Integer on
                ' assignment.
                HogID = gvHabdaten.GetFocusedRowCellValue("ID").ToString()
                WhereStr = "HAB.ID = 0" & HogID
                Dialog = colString("2939")
            Case xtpLos.Name
                If gvLosdaten.FocusedRowHandle < 0 Then Return
                HabTable = "HAB_LOS_KOPF"
                HogID = gvLosdaten.GetFocusedRowCellValue("ID").ToString()
                WhereStr = "HAB.ID_LOS_KOPF = 0" & HogID
                Dialog = colString("2937")
            Case xtpPolter.Name
                If gvPolterdaten.FocusedRowHandle < 0 Then Return
                HabTable = "POLTER"
                HogID = gvPolterdaten.GetFocusedRowCellValue("ID").ToString()
                WhereStr = "HAB.ID_POLTER = 0" & HogID
                Dialog = colString("2938")
            ' The list tab needs no focused row: its scope is every HAB row of the form's header.
            Case xtpListe.Name
                HabTable = "HAB_KOPF"
                HogID = IdHabKopf
                WhereStr = "HAB.ID_HAB_KOPF = 0" & IdHabKopf
                Dialog = colString("2936")
            Case Else
                Return
        End Select

        ' A failed required-field check on gcControls stops the save with nothing written.
        If (C_Layout.RequiredCheckDX("", gcControls) = False) Then Exit Sub

        'Dialog InfoText
        If C_MssgBox.Meldung("SI-HE-21{" & Dialog & "}", ucMssgBoxTyp.Ja_Nein) <> MsgBoxResult.Yes Then Exit Sub

        ' The check procedure runs before anything is written. A non-blank first cell of its
        ' result is shown as an information message, and the save then goes on regardless.
        Dim Command As String = "cust_wfp_HAB_PRUF"
        Dim params() As params = {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                  C_Data.ParBindNVarCh("pHabTable", 12, HabTable),
                                  C_Data.ParBindInt32("pID_HabTable", HogID)}

        tblResult = C_Data.Table(Command, params)
        If tblResult.Rows(0).Item(0).ToString().Trim <> "" Then C_MssgBox.Meldung("IN-SP-01{" & tblResult.Rows(0).Item(0).ToString() & "}", ucMssgBoxTyp.Information)

        ' An empty order field writes NULL. For each of the other five codes, an empty field
        ' writes NULL only when its matching ucc checkbox is checked; otherwise the column is
        ' assigned to itself, so each row keeps its own value. This pairs with FillCodes, which
        ' leaves a field empty when rows in scope differ, so saving without touching such a field
        ' keeps the mixed values. A filled field writes its ID to all rows matched by WhereStr,
        ' and every matched row gets the change date and user.
        C_Data.ExecuteSQL(" UPDATE HAB SET " &
                         " ID_AUFTRAG_KOPF = " & If(uchAuftrag_Kopf.ValueID = "", "NULL", CStr(CInt(uchAuftrag_Kopf.ValueID))) &
                         " ,ID_OBRINO_KOPF = " & If(uchObrinoMassnahme.ValueID = "", IIf(uccObrinoMassnahme.ValueChecked, "NULL", "ID_OBRINO_KOPF"), CStr(CInt(uchObrinoMassnahme.ValueID))) &
                         " ,ID_T_KLR_BETRIEBSNR = " & If(uchBetriebsNr.ValueID = "", IIf(uccBetriebsNr.ValueChecked, "NULL", "ID_T_KLR_BETRIEBSNR"), CStr(CInt(uchBetriebsNr.ValueID))) &
                         " ,ID_T_KLR_PROJEKT = " & If(uchProjekt.ValueID = "", IIf(uccProjekt.ValueChecked, "NULL", "ID_T_KLR_PROJEKT"), CStr(CInt(uchProjekt.ValueID))) &
                         " ,ID_T_KLR_ERLOESGRUPPE = " & If(uchErlossGruppe.ValueID = "", IIf(uccErlossGruppe.ValueChecked, "NULL", "ID_T_KLR_ERLOESGRUPPE"), CStr(CInt(uchErlossGruppe.ValueID))) &
                         " ,ID_T_KLR_KOSTENTRAEGER = " & If(uchKostentrager.ValueID = "", IIf(uccKostentrager.ValueChecked, "NULL", "ID_T_KLR_KOSTENTRAEGER"), CStr(CInt(uchKostentrager.ValueID))) &
                         " ,DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                         " WHERE " & WhereStr)
        ' The update procedure gets the same five parameters as the check. Its message text is
        ' shown as is through ucMssgBox, not as a message code.
        Command = "cust_wfp_HAB_UPD"
        params = {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                  C_Data.ParBindNVarCh("pHabTable", 12, HabTable),
                  C_Data.ParBindInt32("pID_HabTable", HogID)}

        tblResult = C_Data.Table(Command, params)
        If tblResult.Rows(0).Item(0).ToString().Trim <> "" Then C_MssgBox.ucMssgBox(tblResult.Rows(0).Item(0).ToString(), ucMssgBoxTyp.Information)

        ' nachdem das Holz gespeichert wurde muss auch der Auftrag gespeichert oder entfernt werden
        If uchAuftrag_Kopf.ValueID <> "" AndAlso C_MssgBox.Meldung("SI-HE-18", ucMssgBoxTyp.Ja_Nein) = MsgBoxResult.Yes Then
            ' Linking needs a filled order and the user's consent. The procedure works on the
            ' whole header through pID_HAB_KOPF, while UpdateHabRechdataFromAuftrag gets the tab's
            ' WhereStr.
            Command = "cust_wfp_AUFTRAG_HAB"
            params = {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                      C_Data.ParBindInt32("pID_AUFTRAG_KOPF", uchAuftrag_Kopf.ValueID),
                      C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                      C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
            tblResult = C_Data.Table(Command, params)

            If tblResult.Rows(0).Item(0).ToString().Trim <> "" Then C_MssgBox.ucMssgBox(tblResult.Rows(0).Item(0).ToString(), ucMssgBoxTyp.Information)

            C_HAB.UpdateHabRechdataFromAuftrag(uchAuftrag_Kopf.ValueID, WhereStr)
        End If

        ' bolChange records that data was written. EnableButtons(True) ends edit mode before the
        ' selected tab's grid is reloaded.
        bolChange = True
        EnableButtons(True)
        RefreshSelectedTab_Grid()
    End Sub

    ''' <summary>
    ''' PerformClick runs the save handler first. The form is closed only if bbiBearbeiten is
    ''' enabled afterwards, and FormClosing refuses anyway while bbiClose is disabled.
    ''' </summary>
    Private Sub BbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Cancel writes nothing: it leaves edit mode and reloads the selected tab's grid.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshSelectedTab_Grid()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiHabAuftragCheck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabAuftragCheck.ItemClick
        ' Opens the order check of this record; changes made there reload the selected tab.
        Dim frm As New F_HAB_AuftragPrufung
        If frm.Run(IdHabKopf, bolReadOnly) Then
            bolChange = True
            RefreshSelectedTab_Grid()
        End If
        frm.Dispose()
    End Sub

    Private Sub F_HAB_Auftrag_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while edits are neither saved nor cancelled.
        If Not bbiClose.Enabled Then
            e.Cancel = True
            Exit Sub
        End If
        ' Reached only when closing is allowed. The form and its four grid controls are handed to
        ' C_Position.SaveFormDX.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcLosdaten, gcPolterdaten, gcHabdaten, gcKopf})
    End Sub

    ''' <summary>
    ''' bbiClose.Enabled serves as the view-mode flag throughout the form. Blocking row changes in
    ''' edit mode keeps the focused row fixed until save or cancel, and with it the scope that
    ''' bbiSpeichern reads from that row.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvHabdaten.BeforeLeaveRow, gvKopf.BeforeLeaveRow, gvLosdaten.BeforeLeaveRow, gvPolterdaten.BeforeLeaveRow
        ' Leaving a row is allowed only in view mode.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        RefreshSelectedTab_Grid()
    End Sub

    Private Sub tsAuftragPrufung_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tsAuftragPrufung.CheckedChanged
        ' With order checking switched on, the entered codes are checked against the order at once.
        If tsAuftragPrufung.Checked Then
            uchBetriebsNr.ValueCheck()
            uchErlossGruppe.ValueCheck()
            uchProjekt.ValueCheck()
            uchObrinoMassnahme.ValueCheck()
            uchKostentrager.ValueCheck()
        End If
    End Sub

    ''' <summary>
    ''' pColKey names the tab whose focused row gives the codes (LISTE, LOS, POLTER, STAMM); "" clears
    ''' the codes before a grid is reloaded. The fields are left alone in edit mode.
    ''' </summary>
    Private Sub RefreshData(pColKey As String)
        Select Case pColKey
            ' Each handler is called with its own view and no event args. It reads the focus of
            ' its own view and uses neither argument.
            Case "LISTE" : gvKopf_FocusedRowChanged(gvKopf, Nothing)
            Case "LOS" : gvLosdaten_FocusedRowChanged(gvLosdaten, Nothing)
            Case "POLTER" : gvPolterdaten_FocusedRowChanged(gvPolterdaten, Nothing)
            Case "STAMM" : gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)
            Case Else
                ' In edit mode the user's entries are kept.
                If Not bbiClose.Enabled Then Exit Sub
                ' Clears the order and all five codes.
                For Each uch As ObraBex.ucHelp In {uchAuftrag_Kopf, uchObrinoMassnahme, uchBetriebsNr, uchProjekt, uchErlossGruppe, uchKostentrager}
                    uch.ValueFill("", "", "")
                Next
        End Select
    End Sub

    Private Sub F_HAB_Auftrag_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The hint images of the codes are set once the form is on screen.
        uchKlr_ValueChanged()
    End Sub

    Private Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        ' A click on the tabs reloads the grid of the selected page, in view mode only.
        If Not bbiClose.Enabled Then Exit Sub
        RefreshSelectedTab_Grid()
    End Sub

    ''' <summary>
    ''' Declared without parameters, so the same method handles the ValueChanged events of four code
    ''' fields and can also be called directly from Shown. uchObrinoMassnahme has no hint image
    ''' here.
    ''' </summary>
    Private Sub uchKlr_ValueChanged() Handles uchBetriebsNr.ValueChanged, uchErlossGruppe.ValueChanged, uchKostentrager.ValueChanged, uchProjekt.ValueChanged
        ' With order checking on, the image beside a code shows that the code is not linked to the chosen order.
        ShowOrderHint(uchBetriebsNr, imgBetriebsNr, "T_KLR_BETRIEBSNR")
        ShowOrderHint(uchErlossGruppe, imgErlossGruppe, "T_KLR_ERLOESGRUPPE")
        ShowOrderHint(uchProjekt, imgProjekt, "T_KLR_PROJEKT")
        ShowOrderHint(uchKostentrager, imgKostentrager, "T_KLR_KOSTENTRAEGER")
    End Sub

    ''' <summary>
    ''' Sets the hint image for one code. pTable is one of the fixed names passed above and is
    ''' joined into both the table and column names, e.g. "T_KLR_PROJEKT" queries ID_T_KLR_PROJEKT
    ''' in AUFTRAG_T_KLR_PROJEKT, while both IDs go in as parameters. The image is shown only when
    ''' checking is on, both the code and the order are filled, and no row links that order to that
    ''' code. In every other case it is hidden.
    ''' </summary>
    Private Sub ShowOrderHint(uch As ObraBex.ucHelp, img As DevExpress.XtraEditors.PictureEdit, pTable As String)
        Dim show As Boolean = False
        If tsAuftragPrufung.Checked AndAlso uch.ValueID <> "" AndAlso uchAuftrag_Kopf.ValueID <> "" Then
            show = C_Data.Table("SELECT ID_" & pTable & " FROM AUFTRAG_" & pTable & " WHERE ID_AUFTRAG_KOPF = @ID_AUFTRAG_KOPF AND ID_" & pTable & " = @ID",
                                New Microsoft.Data.SqlClient.SqlParameter("@ID_AUFTRAG_KOPF", CInt(uchAuftrag_Kopf.ValueID)),
                                New Microsoft.Data.SqlClient.SqlParameter("@ID", CInt(uch.ValueID))).Rows.Count = 0
        End If
        img.Visible = show
    End Sub

    Private Sub imgErlossGruppe_EditValueChanged(sender As Object, e As EventArgs) Handles imgErlossGruppe.EditValueChanged
        ' A hint image without a picture is never shown.
        If imgErlossGruppe.EditValue Is Nothing Then imgErlossGruppe.Visible = False
    End Sub

    ''' <summary>
    ''' On the list tab any focused data row gives the whole header as scope, the same clause
    ''' bbiSpeichern builds for xtpListe.
    ''' </summary>
    Private Sub gvKopf_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvKopf.FocusedRowChanged
        If gvKopf.FocusedRowHandle >= 0 Then FillCodes("HAB.ID_HAB_KOPF = 0" & IdHabKopf)
    End Sub

    ''' <summary>
    ''' This handler and the two beside it build the same WHERE clause that bbiSpeichern uses for
    ''' their tab, so the fields show the values a save on that scope would overwrite.
    ''' </summary>
    Private Sub gvLosdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLosdaten.FocusedRowChanged
        If gvLosdaten.FocusedRowHandle >= 0 Then FillCodes("HAB.ID_LOS_KOPF = 0" & CInt(gvLosdaten.GetFocusedRowCellValue("ID")))
    End Sub

    Private Sub gvPolterdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvPolterdaten.FocusedRowChanged
        If gvPolterdaten.FocusedRowHandle >= 0 Then FillCodes("HAB.ID_POLTER = 0" & CInt(gvPolterdaten.GetFocusedRowCellValue("ID")))
    End Sub

    Private Sub gvHabdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvHabdaten.FocusedRowChanged
        If gvHabdaten.FocusedRowHandle >= 0 Then FillCodes("HAB.ID = 0" & CInt(gvHabdaten.GetFocusedRowCellValue("ID")))
    End Sub

    Private Sub gv_RowCountChanged(sender As Object, e As EventArgs) Handles gvHabdaten.RowCountChanged, gvLosdaten.RowCountChanged, gvPolterdaten.RowCountChanged
        ' Keeps the code fields in step when rows are added or removed, while a data row has focus.
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = sender
        If gv.FocusedRowHandle >= 0 Then
            ' Dispatch is by view name, so the matching focus handler rebuilds the scope.
            Select Case gv.Name
                Case gvHabdaten.Name : gvHabdaten_FocusedRowChanged(gv, Nothing)
                Case gvLosdaten.Name : gvLosdaten_FocusedRowChanged(gv, Nothing)
                Case gvPolterdaten.Name : gvPolterdaten_FocusedRowChanged(gv, Nothing)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the codes stored on the HAB rows of the scope (pWhere as in bbiSpeichern). A code is
    ''' shown only when every row of the scope carries the same one; otherwise its field is empty.
    ''' The fields are left alone in edit mode.
    ''' </summary>
    Private Sub FillCodes(pWhere As String)
        ' In edit mode the fields hold the user's entries and are left as they are.
        If Not bbiClose.Enabled Then Exit Sub
        ' Each CASE yields a value only when MIN equals MAX and COUNT(column) equals COUNT(*),
        ' that is, when all rows share one non-NULL value. For example, values 5, 5, 5 give 5;
        ' values 5 and 7 give NULL because MIN differs from MAX; values 5, 5, NULL give NULL
        ' because COUNT is 2 against 3. Without GROUP BY the aggregate returns one row even for an
        ' empty scope, with every column NULL.
        Dim tbl As DataTable = C_Data.Table("SELECT " &
            "CASE WHEN MIN(ID_AUFTRAG_KOPF) = MAX(ID_AUFTRAG_KOPF) AND COUNT(ID_AUFTRAG_KOPF) = COUNT(*) THEN MIN(ID_AUFTRAG_KOPF) END AS ID_AUFTRAG_KOPF, " &
            "CASE WHEN MIN(ID_OBRINO_KOPF) = MAX(ID_OBRINO_KOPF) AND COUNT(ID_OBRINO_KOPF) = COUNT(*) THEN MIN(ID_OBRINO_KOPF) END AS ID_OBRINO_KOPF, " &
            "CASE WHEN MIN(ID_T_KLR_BETRIEBSNR) = MAX(ID_T_KLR_BETRIEBSNR) AND COUNT(ID_T_KLR_BETRIEBSNR) = COUNT(*) THEN MIN(ID_T_KLR_BETRIEBSNR) END AS ID_T_KLR_BETRIEBSNR, " &
            "CASE WHEN MIN(ID_T_KLR_PROJEKT) = MAX(ID_T_KLR_PROJEKT) AND COUNT(ID_T_KLR_PROJEKT) = COUNT(*) THEN MIN(ID_T_KLR_PROJEKT) END AS ID_T_KLR_PROJEKT, " &
            "CASE WHEN MIN(ID_T_KLR_ERLOESGRUPPE) = MAX(ID_T_KLR_ERLOESGRUPPE) AND COUNT(ID_T_KLR_ERLOESGRUPPE) = COUNT(*) THEN MIN(ID_T_KLR_ERLOESGRUPPE) END AS ID_T_KLR_ERLOESGRUPPE, " &
            "CASE WHEN MIN(ID_T_KLR_KOSTENTRAEGER) = MAX(ID_T_KLR_KOSTENTRAEGER) AND COUNT(ID_T_KLR_KOSTENTRAEGER) = COUNT(*) THEN MIN(ID_T_KLR_KOSTENTRAEGER) END AS ID_T_KLR_KOSTENTRAEGER " &
            "FROM HAB WHERE " & pWhere)
        If tbl.Rows.Count = 0 Then Exit Sub
        With tbl.Rows(0)
            ' A NULL column arrives as DBNull, whose ToString is an empty string, so that field
            ' receives an empty ID.
            uchAuftrag_Kopf.ValueFillByID(.Item("ID_AUFTRAG_KOPF").ToString)
            uchObrinoMassnahme.ValueFillByID(.Item("ID_OBRINO_KOPF").ToString)
            uchBetriebsNr.ValueFillByID(.Item("ID_T_KLR_BETRIEBSNR").ToString)
            uchProjekt.ValueFillByID(.Item("ID_T_KLR_PROJEKT").ToString)
            uchErlossGruppe.ValueFillByID(.Item("ID_T_KLR_ERLOESGRUPPE").ToString)
            uchKostentrager.ValueFillByID(.Item("ID_T_KLR_KOSTENTRAEGER").ToString)
        End With
    End Sub

End Class
