' Ribbon commands and field events for a form that maintains T_ABSCHLAG records shown in the
' gvAbschlag grid. New and Edit put the form into edit mode, Save validates and writes the record,
' and Cancel reloads the focused row. bbiNeu.Tag is shared state: "NEW" tells Save and UniqueID
' that the row does not exist yet, and an empty tag means an update of the focused row. strSubSet
' carries the selection subset into SUBSET_DEF, and ID_ACL limits the ACL and activity lookups.
' Closing asks what to do with unsaved edits before the layout is stored.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_SharedData
Imports LanviVo.c_grid
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports JalviVia.C_PrintXtra
Imports DorlaVex.C_Data

Partial Public Class F_A_T_ABSCHLAG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)

        ' Marks insert mode; Save and UniqueID read this tag, and Save clears it again at the end.
        bbiNeu.Tag = "NEW"

        ' Proposes the next ID as the highest existing ID plus one, or 1 on an empty table; for
        ' example, a maximum of 41 gives 42.
        Dim strSQL As String =
            " SELECT  CASE WHEN  MAX(T_ABSCHLAG.ID) IS NULL THEN 1 ELSE MAX(T_ABSCHLAG.ID)+1 END AS NEW_ID  FROM T_ABSCHLAG "
        ucnID.Value = CStr(Table(strSQL).Rows(0).Item("NEW_ID"))

        strSubSet = ""
        uctNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uchAbschlagstatistik.Value = ""
        ucnLDNR.Value = ""
        ucnWert.Value = ""
        ' The ACL lookup is preset to the row for the current ID_ACL, reading its ID, short and
        ' long text from the first returned row.
        Dim dt = Table("SELECT ID,KURZ,LANG FROM ACL WHERE ID = " & ID_ACL)
        uchACL.ValueID = dt.Rows(0).Item("ID").ToString
        uchACL.Value = dt.Rows(0).Item("KURZ").ToString
        uchACL.ValueLong = dt.Rows(0).Item("LANG").ToString
        dt = Nothing

        uchKontoErlos.ValueFillDefault()
        uchKontoAufwand.ValueFillDefault()

        uccSubset_Def_Ist.ValueChecked = False
        uccUnzulassig.ValueChecked = False
        ' Of the checkboxes, only MWST_WIE_HOLZ starts out checked for a new record.
        uccMWST_WIE_HOLZ.ValueChecked = True
        uccSKONTO.ValueChecked = False
        uccWHEN_0_UNTERDRUCK.ValueChecked = False
        uccERLOESRELEVANT.ValueChecked = False
        uccStandart.ValueChecked = False
        ' Unlocks the ID field so the proposed number can be changed; Cancel locks it again.
        ucnID.ValueLock = False

        uctNummer.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' An empty tag makes Save update the focused row instead of inserting one.
        bbiNeu.Tag = ""

        EnableButtons(False)
        uctNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer

        ' For an update, the target ID comes from the focused grid row; for an insert it is
        ' replaced below.
        If gvAbschlag.FocusedRowHandle >= 0 Then
            ID = gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle).Item("ID").ToString
        End If

        If RequiredCheckDX("", gcMain) = False Then Exit Sub

        ' Rejects the save when another record already uses the entered ID; the form stays in edit
        ' mode.
        If UniqueID() Then
            Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If

        ' An insert first creates a minimal row through the stored procedure, so that the full
        ' write below finds a row with this ID.
        If bbiNeu.Tag = "NEW" Then
            Dim strSQL As String = "midetor_T_ABSCHLAG_INS"
            Dim par() As SqlParameter = {
                ParBindInt32("ID", ucnID.Value),
                ParBindNVarCh("NUMMER", uctKurz.ValueMaxLenght, uctNummer.Value),
                ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                ParBindInt32("ID_T_ABSCHLAG_TYP", uchAbschlagstatistik.ValueID)
            }
            Table(strSQL, par)
            ID = ucnID.Value
        End If

        ' Writes every bound control, plus strSubSet as SUBSET_DEF, to the T_ABSCHLAG row with key
        ' ID.
        ExecuteFormatSQL("T_ABSCHLAG", "ID", ID,
        {{"ID", ucnID},
        {"NUMMER", uctNummer},
        {"KURZ", uctKurz},
        {"LANG", uctLang},
        {"ID_T_ABSCHLAG_TYP", uchAbschlagstatistik},
        {"SUBSET_DEF", strSubSet},
        {"LDNR", ucnLDNR},
        {"STANDART", uccStandart},
        {"UNZULASSIG", uccUnzulassig},
        {"MWST_WIE_HOLZ", uccMWST_WIE_HOLZ},
        {"SKONTO", uccSKONTO},
        {"WHEN_0_UNTERDRUCK", uccWHEN_0_UNTERDRUCK},
        {"ERLOESRELEVANT", uccERLOESRELEVANT},
        {"WERT", ucnWert},
        {"ID_ACL_ORG", uchACL},
        {"ID_T_KLR_KOSTENTRAEGER", uchKostenTraeger},
        {"ID_T_KLR_TAETIGKEIT", uchTaetigKeit},
        {"ID_T_KLR_KOSTENART", uchKostenArt},
        {"ID_T_KLR_ERLOSART", uchErlosArt},
        {"ID_T_KONTO_ERLOS", uchKontoErlos},
        {"ID_T_KONTO_AUFWAND", uchKontoAufwand}})

        ' Only one record can keep STANDART set: checking it on this record clears the flag on
        ' every other row.
        If uccStandart.ValueChecked Then
            ExecuteSQL("UPDATE T_ABSCHLAG SET STANDART = 0 WHERE ID <> " & ID)

        End If

        ' Buttons are re-enabled only after a successful save; the closing handler depends on this
        ' to detect a failed save.
        EnableButtons(True)
        RefreshGrid(ID)
        bbiNeu.Tag = ""
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloads the focused row's stored values into the controls, which discards the edits.
        gvAbschlag_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The ID of the focused row is converted from its text form to Integer.
        Dim ID As Integer = gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle).Item("ID").ToString

        ' The grid row is removed only when the delete routine reports success.
        If C_Delete.T_ABSCHLAG(ID) Then
            gvAbschlag.GetFocusedDataRow.Delete()
            ' Lets the grid settle its new focus before the next focused row is read.
            System.Windows.Forms.Application.DoEvents()
            Dim dr As DataRow
            dr = gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle)
            ' When no row remains focused, 0 is passed to RefreshGrid.
            If gvAbschlag.FocusedRowHandle < 0 Then ID = 0 Else ID = dr.Item("ID").ToString
            dr = Nothing
            RefreshGrid(ID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcAbschlag, Me.Text, 1)
    End Sub

    ''' <summary>
    ''' One handler serves every export button; e.Item tells Export which format was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToXLSX.ItemClick, bbiExportToXlS.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick
        Export(gcAbschlag, gvAbschlag, e.Item)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' Selection mode needs at least one selected row; bAusWahl tells the caller that a choice
        ' was made.
        If gvAbschlag.SelectedRowsCount = 0 Then Exit Sub
        bAusWahl = True

        Close()
    End Sub

    ''' <summary>
    ''' Returns True when the entered ID is already taken. An empty ID returns False, and in edit
    ''' mode the focused row's own ID is excluded so that an unchanged ID does not count as a
    ''' duplicate.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False

        If ucnID.Value = "" Then Exit Function

        Dim strID As String

        If bbiNeu.Tag = "NEW" Then
            strID = ""
        Else
            strID = " AND T_ABSCHLAG.ID <> " & gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle).Item("ID").ToString
        End If

        ' The COUNT is converted to Boolean: 0 gives False and any other count gives True. For
        ' example, a new record with ID 42 while 42 exists gives 1, which is True.
        UniqueID = Table("SELECT COUNT(T_ABSCHLAG.ID) AS POCET " &
                    " FROM T_ABSCHLAG " &
                    " WHERE T_ABSCHLAG.ID =" & ucnID.Value & strID).Rows(0).Item("POCET")
    End Function

    Private Sub F_A_T_ABSCHLAG_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means there are edits in progress.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' Save leaves the button enabled when validation fails, so the close is
                    ' cancelled and the user can correct the input.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' Choosing No discards the edits through Cancel and lets the form close.
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Stores the form and grid layout on every close that is not cancelled.
        SaveFormDX(Me, gcAbschlag)
    End Sub

    ''' <summary>
    ''' Checks the ID as soon as it changes, before Save repeats the same check.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The Selektion button is enabled only when the chosen type has IST_SELEKTION set; an empty
    ''' type leaves it disabled.
    ''' </summary>
    Private Sub uchAbschlagstatistik_ValueChanged() Handles uchAbschlagstatistik.ValueChanged
        Dim dtTyp As DataTable = Nothing
        If uchAbschlagstatistik.ValueID <> "" Then
            dtTyp = Table("SELECT T_ABSCHLAG_TYP.IST_SELEKTION FROM T_ABSCHLAG_TYP WHERE T_ABSCHLAG_TYP.ID =  " &
                 uchAbschlagstatistik.ValueID)
        End If
        If dtTyp IsNot Nothing AndAlso dtTyp.Rows.Count > 0 AndAlso dtTyp.Rows(0)(0) Then
            sbSelektion.Enabled = True
        Else
            sbSelektion.Enabled = False
        End If
        ' A subset built for the previous type is dropped whenever the type changes.
        strSubSet = ""
    End Sub

    Private Sub sbSelektion_Click(sender As Object, e As EventArgs) Handles sbSelektion.Click
        Dim F As New F_Selection

        ' Types with MENGE_AUS = 'ART_PREIS' open the selection dialog in the RECHFADOC context,
        ' and all other types use ABSCHLAG.
        If uchAbschlagstatistik.ValueID <> "" AndAlso
           Table("SELECT T_ABSCHLAG_TYP.IST_SELEKTION FROM T_ABSCHLAG_TYP WHERE MENGE_AUS = 'ART_PREIS' AND T_ABSCHLAG_TYP.ID =  " &
                  uchAbschlagstatistik.ValueID).Rows.Count = 1 Then ' "ART_PREIS" mit Artikel-Verknüpfung
            F.Run("RECHFADOC", "SEL_ABSCHLAG", -1, strSubSet)
        Else
            F.Run("ABSCHLAG", "SEL_ABSCHLAG", -1, strSubSet)
        End If
        F.Dispose()
    End Sub

    Private Sub gvAbschlag_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvAbschlag.BeforeLeaveRow
        ' Row changes follow the enabled state of bbiClose, so the focus cannot leave the edited
        ' row while that button is disabled.
        If bbiClose.Enabled Then
            e.Allow = True
        Else
            e.Allow = False
        End If
    End Sub

    Private Sub gvAbschlag_DoubleClick(sender As Object, e As EventArgs) Handles gvAbschlag.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Converts the screen position of the mouse into grid coordinates for the hit test.
            Dim popupMenuLocation As System.Drawing.Point = View.GridControl.PointToClient(MousePosition)
            Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(popupMenuLocation)
            ' Only a double-click on a data row starts editing, not one on headers or empty space.
            If ((hi.InRow)) Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    Private Sub gvAbschlag_RowCountChanged(sender As Object, e As EventArgs) Handles gvAbschlag.RowCountChanged
        ' When the row count changes, the controls are refreshed from the focused row only if that
        ' row holds data.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvAbschlag_FocusedRowChanged(gvAbschlag, Nothing)
        End If

    End Sub

    Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource
        ' Lists only permitted cost objects, with a NULL UNZULASSIG counted as permitted. LANG is
        ' aliased as KURZ. CInt("0" & ValueID) turns an empty ACL into 0 and "7" into 7.
        Dim strSQL As String = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER," &
                               "T_KLR_KOSTENTRAEGER.LANG As KURZ " &
                               "FROM T_KLR_KOSTENTRAEGER " &
                               "WHERE ISNULL(T_KLR_KOSTENTRAEGER.UNZULASSIG,0) =0  " &
                               MidetorNGgen.C_Selection.ACL("T_KLR_KOSTENTRAEGER", CInt("0" & uchACL.ValueID)) &
                               " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"

        uchSQL(uchKostenTraeger, strSQL)

    End Sub

    Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource

        ' Activities with no ACL organisation are treated as belonging to the current ID_ACL, so
        ' they are always listed.
        Dim strSQL As String = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ " &
                               "From T_KLR_TAETIGKEIT " &
                               "WHERE ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & ID_ACL & ") = " & ID_ACL &
                               " ORDER BY T_KLR_TAETIGKEIT.NUMMER"

        uchSQL(uchTaetigKeit, strSQL)

    End Sub

    ''' <summary>
    ''' The cost object and account lists depend on the chosen ACL, so their current values are
    ''' checked again.
    ''' </summary>
    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged
        uchKostenTraeger.ValueCheck()

        uchKontoErlos.ValueCheck()
        uchKontoAufwand.ValueCheck()
    End Sub

    ''' <summary>
    ''' The ACL lookup offers only the row for the current ID_ACL.
    ''' </summary>
    Private Sub uchACL_ValueDataSource() Handles uchACL.ValueDataSource
        uchSQL(uchACL,
               "SELECT ACL.ID,ACL.KURZ,ACL.LANG " & "FROM ACL " & "WHERE ID = " & ID_ACL)
    End Sub

    Private Sub uchKontoErlos_ValueDataSource() Handles uchKontoErlos.ValueDataSource
        ' Revenue and expense accounts use the same query and differ only in KONTOART, 3 here and
        ' 4 below. Both are filtered by the chosen ACL and ordered by LDNR.
        uchSQL(uchKontoErlos,
               "SELECT T_KONTO.ID, T_KONTO.NUMMER, T_KONTO.LANG, T_KONTO.STANDART AS _STANDART " &
               "FROM T_KONTO " &
               "WHERE T_KONTO.UNZULASSIG=0 AND KONTOART=3 " &
               MidetorNGgen.C_Selection.ACL_ORG("T_KONTO", CInt("0" & uchACL.ValueID)) &
               " ORDER BY T_KONTO.LDNR")
    End Sub

    Private Sub uchKontoAufwand_ValueDataSource() Handles uchKontoAufwand.ValueDataSource
        ' Same account query with KONTOART 4.
        uchSQL(uchKontoAufwand,
               "SELECT T_KONTO.ID, T_KONTO.NUMMER, T_KONTO.LANG, T_KONTO.STANDART AS _STANDART " &
               "FROM T_KONTO " &
               "WHERE T_KONTO.UNZULASSIG=0 AND KONTOART=4 " &
               MidetorNGgen.C_Selection.ACL_ORG("T_KONTO", CInt("0" & uchACL.ValueID)) &
               " ORDER BY T_KONTO.LDNR")
    End Sub
End Class
