' Maintains the T_TEXTBAUSTEIN records through a grid of all rows and a set of editor controls
' that show the focused row. Selecting a row copies its values into the editors. New and edit put
' the form into an editing state, and bbiNeu.Tag records which one is active ("NEW" or ""). Save
' checks the input, writes the row and reloads the grid with the saved ID focused. UniqueID and
' UniqueKurz run both while typing and again on save, and the form asks about unsaved edits before
' it closes.
Partial Public Class F_A_T_TEXTBAUSTEIN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '=========================================================================================
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' Captions come from the matching editors' ValueCaption, so grid headers and editor labels
        ' stay the same; any column not listed is hidden.
        gcTextBaus.DataSource = DorlaVex.C_Data.Table("midetor_T_TEXTBAUSTEIN_SEL")

        With gvTextBaus
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption

                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption

                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption

                    Case "LANG"
                        .Columns(i).Caption = ucrLang.ValueCaption

                    Case "RANG"
                        .Columns(i).Caption = ucnRang.ValueCaption

                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption


                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption

                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption

                    Case "IST_VERTRAG"
                        .Columns(i).Caption = "Ist Vertrag$"

                    Case "IST_RECHNUNG"
                        .Columns(i).Caption = "Ist Rechnung$"

                    Case "PACKAGE_AUFRUF"
                        .Columns(i).Caption = ucrAufruf.ValueCaption

                    Case Else
                        .Columns(i).Visible = False


                End Select
            Next
        End With

        ' Grouping is cleared so that each row handle points to a data row, which
        ' LocateByDisplayText and FocusedRowHandle rely on.
        gvTextBaus.ClearGrouping()

        gcTextBaus.ForceInitialize()
        gvTextBaus.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 means nothing to reselect; sbLoschen_Click passes Nothing, which becomes 0
        ' for an Integer.
        If pSelID <> 0 Then
            Dim rowhandle As Integer
            ' rowhandle is still 0 here, so the search starts at the first row; a miss returns
            ' Integer.MinValue, which the next check filters out.
            rowhandle = gvTextBaus.LocateByDisplayText(rowhandle, gvTextBaus.Columns("ID"), pSelID)
            If Not rowhandle = Integer.MinValue Then
                gvTextBaus.FocusedRowHandle = rowhandle
                ' Called directly so the editors reload from the located row even when the focus
                ' change raises no event, for example when the handle is unchanged.
                gvTextBaus_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor is read-only outside new mode; bbiNeu_ItemClick unlocks it.
        ucnID.ValueLock = True

    End Sub

    '*****************************************************************************************
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)


        ' An empty Tag marks an edit of the focused row, as opposed to "NEW" set by
        ' bbiNeu_ItemClick; save and both uniqueness checks branch on it.
        bbiNeu.Tag = ""
        ucnNummer.Focus()


    End Sub

    '*****************************************************************************************
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Returns without saving when the required-field check on gcMain fails; the form stays in
        ' its editing state.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub

        '***** Langtext und Package_Aufruf gemeinsam
        If (ucrLang.Value = "" And ucrAufruf.Value = "") Or (ucrLang.Value <> "" And ucrAufruf.Value <> "") Then
            'Je nach Modul müssen Felder (%1%,%2%) gefüllt werden!
            LanviVo.C_MssgBox.Meldung("FE-SD-04{" & ucrLang.ValueCaption & "}{" & ucrAufruf.ValueCaption & "}")
            ucrLang.Focus()
            Exit Sub
        End If

        '***** ID Check
        If UniqueID() Then
            'Text ist bereits erfasst!
            LanviVo.C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
            Exit Sub
        End If

        '***** Kurz Check
        If UniqueKurz() Then
            'Text ist bereits erfasst!
            LanviVo.C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
            Exit Sub
        End If


        Dim NewID As Integer
        Dim pPar As Microsoft.Data.SqlClient.SqlParameter()
        ' A new row is first inserted through the stored procedure; its parameters carry no IST_*
        ' flags, so those flags reach the table only through ExecuteFormatSQL below. Empty LANG
        ' and LDNR are sent as Nothing.
        If bbiNeu.Tag = "NEW" Then

            Dim cmd As String = "midetor_T_TEXTBAUSTEIN_INS"
            pPar = New Microsoft.Data.SqlClient.SqlParameter() _
           {DorlaVex.C_Data.ParBindInt32("ID", ucnID.Value),
            DorlaVex.C_Data.ParBindDec("NUMMER", 3, 0, ucnNummer.Value),
            DorlaVex.C_Data.ParBindNVarCh("KURZ", 30, uctKurz.Value),
            DorlaVex.C_Data.ParBindNVarCh("LANG", 250, IIf(ucrLang.Value = "", Nothing, ucrLang.Value)),
            DorlaVex.C_Data.ParBindDec("RANG", 3, 0, ucnRang.Value),
            DorlaVex.C_Data.ParBindNVarCh("PACKAGE_AUFRUF", 100, ucrAufruf.Value),
            DorlaVex.C_Data.ParBindDec("LDNR", 4, 0, If(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
            DorlaVex.C_Data.ParBindDec("STANDART", 1, 0, If(uccStandart.ValueChecked, 1, 0)),
            DorlaVex.C_Data.ParBindDec("UNZULASSIG", 1, 0, If(uccUnzulassig.ValueChecked, 1, 0))}

            DorlaVex.C_Data.Table(cmd, pPar)
            NewID = ucnID.Value
        Else
            ' In edit mode the key is the focused row's ID, not the editor value, so the row being
            ' changed is found even if ucnID was altered.
            NewID = gvTextBaus.GetDataRow(gvTextBaus.FocusedRowHandle).Item("ID").ToString
        End If

        '===== T_TEXTBAUSTEIN einfügen oder bearbeiten 
        Const pTNam As String = "T_TEXTBAUSTEIN"
        Const pKNam As String = "ID"
        Dim pKWrt As String = NewID

        ' Maps each column to its editor or value; the module flags come from the single choice in
        ' rgModul. Example: EditValue "IST_BM" gives IST_BM = 1 and the other four flags 0.
        Dim pSqlFier As Object(,) = _
                                                       {{"ID", ucnID},
                                                        {"NUMMER", ucnNummer},
                                                        {"KURZ", uctKurz},
                                                        {"LANG", ucrLang},
                                                         {"RANG", ucnRang},
                                                        {"PACKAGE_AUFRUF", ucrAufruf},
                                                        {"LDNR", ucnLDNR},
                                                        {"STANDART", uccStandart},
                                                        {"IST_VERTRAG", IIf(rgModul.EditValue = "IST_VERTRAG", 1, 0)},
                                                        {"IST_RECHNUNG", IIf(rgModul.EditValue = "IST_RECHNUNG", 1, 0)},
                                                        {"IST_ANGEBOT", IIf(rgModul.EditValue = "IST_ANGEBOT", 1, 0)},
                                                        {"IST_BM", IIf(rgModul.EditValue = "IST_BM", 1, 0)},
                                                        {"IST_AUFTRAG_WAREN", IIf(rgModul.EditValue = "IST_AUFTRAG_WAREN", 1, 0)},
                                                        {"UNZULASSIG", uccUnzulassig}
                                                        }

        LanviVo.C_Layout.ExecuteFormatSQL(pTNam, pKNam, pKWrt, pSqlFier)
        ' NewID is read back from pKWrt after the call, so the grid reselects whatever key value
        ' pKWrt holds at that point.
        NewID = pKWrt

        If uccStandart.ValueChecked Then
            ' When the saved row is marked standard, the flag is cleared on every other row, so
            ' that row is the only one marked.
            DorlaVex.C_Data.ExecuteSQL("UPDATE T_TEXTBAUSTEIN SET STANDART = 0 WHERE ID <> " & NewID)
        End If

        EnableButtons(True)
        RefreshGrid(NewID)


    End Sub

    '*****************************************************************************************
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)


        bbiNeu.Tag = "NEW"


        'Höchste Nummer ermitteln
        Dim pSql As String
        ' Next ID is the highest ID plus 1, or 1 for an empty table. Example: a largest ID of 41
        ' proposes 42; the user may still overwrite it because the ID editor is unlocked below.
        pSql = " SELECT CASE WHEN MAX(T_TEXTBAUSTEIN.ID) IS NULL THEN 1 ELSE MAX(T_TEXTBAUSTEIN.ID) + 1 END AS NEW_ID FROM T_TEXTBAUSTEIN "
        Dim pRet As DataTable
        pRet = DorlaVex.C_Data.Table(pSql)
        ucnID.Value = pRet.Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        ucrLang.Value = ""
        ucnRang.Value = ""
        ucrAufruf.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ucnID.ValueLock = False
        ucnID.Focus()

    End Sub

    '*****************************************************************************************
    Private Sub gvTextBaus_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvTextBaus.BeforeLeaveRow

        ' Leaving the row is only allowed while bbiClose is enabled, which ties grid navigation to
        ' the button state set through EnableButtons.
        e.Allow = bbiClose.Enabled

    End Sub

    '*****************************************************************************************
    Private Sub gvTextBaus_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvTextBaus.FocusedRowChanged

        Dim mRow As DataRow

        ' A negative handle means no data row is focused; the editors are then blanked instead of
        ' read from mRow.
        mRow = gvTextBaus.GetDataRow(gvTextBaus.FocusedRowHandle)

        If gvTextBaus.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            ucrLang.Value = ""
            ucnRang.Value = ""
            ucrAufruf.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = mRow.Item("ID").ToString
            ucnNummer.Value = mRow.Item("NUMMER").ToString
            uctKurz.Value = mRow.Item("KURZ").ToString
            ucrLang.Value = mRow.Item("LANG").ToString
            ucnRang.Value = mRow.Item("RANG").ToString
            ucrAufruf.Value = mRow.Item("PACKAGE_AUFRUF").ToString
            ucnLDNR.Value = mRow.Item("LDNR").ToString

            ' The two flags are assigned from the row's values, relying on implicit conversion to
            ' Boolean.
            uccUnzulassig.ValueChecked = mRow.Item("UNZULASSIG")
            uccStandart.ValueChecked = mRow.Item("STANDART")

            ' If several module flags are set, the first in this order wins (Rechnung, Vertrag,
            ' Angebot, BM, Auftrag Waren); if none are set, the selection is cleared.
            If mRow.Item("IST_RECHNUNG") = True Then
                rgModul.EditValue = "IST_RECHNUNG"
            ElseIf mRow.Item("IST_VERTRAG") = True Then
                rgModul.EditValue = "IST_VERTRAG"
            ElseIf mRow.Item("IST_ANGEBOT") = True Then
                rgModul.EditValue = "IST_ANGEBOT"
            ElseIf mRow.Item("IST_BM") = True Then
                rgModul.EditValue = "IST_BM"
            ElseIf mRow.Item("IST_AUFTRAG_WAREN") = True Then
                rgModul.EditValue = "IST_AUFTRAG_WAREN"
            Else
                rgModul.EditValue = Nothing
            End If

        End If


        EnableButtons(True)

    End Sub

    '*****************************************************************************************
    Private Sub sbAbbrechen_Click(sender As System.Object, e As System.EventArgs) Handles bbiAbbrechen.ItemClick

        ' Cancel discards edits by reloading the editors from the focused row, then locks the ID
        ' again.
        gvTextBaus_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)

    End Sub

    '*****************************************************************************************
    Private Sub sbLoschen_Click(sender As System.Object, e As System.EventArgs) Handles bbiLoschen.ItemClick

        Dim NewID As Integer

        ' The ID comes from the focused row; the row is removed from the grid only when
        ' C_Delete.T_TEXTBAUSTEIN returns True.
        NewID = gvTextBaus.GetDataRow(gvTextBaus.FocusedRowHandle).Item("ID").ToString

        If C_Delete.T_TEXTBAUSTEIN(NewID) Then
            gvTextBaus.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid move focus to a neighbouring row before that row's ID is read
            ' for reselection.
            System.Windows.Forms.Application.DoEvents()
            Dim mRow As DataRow
            mRow = gvTextBaus.GetDataRow(gvTextBaus.FocusedRowHandle)
            If gvTextBaus.FocusedRowHandle < 0 Then
                NewID = Nothing
            Else
                NewID = mRow.Item("ID").ToString
            End If
            RefreshGrid(NewID)
            EnableButtons(True)
        End If


    End Sub

    '*****************************************************************************************
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    '*****************************************************************************************
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
       bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiexportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick

        ' The clicked bar item is passed on, so this one handler serves all seven export buttons.
        LanviVo.c_grid.Export(gcTextBaus, gvTextBaus, e.Item)

    End Sub

    '*****************************************************************************************
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        JalviVia.C_PrintXtra.DruckPreview(gcTextBaus, Me.Text, 1)

    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the mouse position.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    '*****************************************************************************************
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged

        ' Checked on every change so a duplicate shows at once; save repeats the check and blocks
        ' on it.
        If UniqueKurz() Then
            'Text ist bereits erfasst!
            LanviVo.C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
        End If

    End Sub

    '*****************************************************************************************
    Private Function UniqueID() As Boolean

        Dim mRet As Boolean = False
        Dim mRow As DataRow
        Dim mIDneu As String

        ' No check is made when the ID is empty or no row is focused, so on an empty grid a new ID
        ' is not checked at all.
        If Not (ucnID.Value = "" Or gvTextBaus.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                mIDneu = ""
            Else
                mRow = gvTextBaus.GetDataRow(gvTextBaus.FocusedRowHandle)
                ' When editing, the row's own ID is excluded so that an unchanged record does not
                ' count as its own duplicate.
                mIDneu = " AND T_TEXTBAUSTEIN.ID <> " & mRow.Item("ID").ToString
            End If
            ' The count is converted to Boolean: 0 gives False, and any positive count gives True,
            ' meaning the ID is taken.
            mRet = DorlaVex.C_Data.Table("SELECT COUNT(T_TEXTBAUSTEIN.ID) AS POCET " & _
                                " FROM T_TEXTBAUSTEIN " & _
                                " WHERE T_TEXTBAUSTEIN.ID =" & CInt(ucnID.Value) & mIDneu).Rows(0).Item("POCET")

        End If


        Return mRet

    End Function

    '*****************************************************************************************
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged

        ' Fired whenever the ID value changes; it only warns, and save checks again.
        If UniqueID() Then
            'Text ist bereits erfasst!
            LanviVo.C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If

    End Sub
    '*****************************************************************************************
    Private Function UniqueKurz() As Boolean

        Dim mRet As Boolean = False
        Dim mRow As DataRow
        Dim mIDneu As String

        ' The same skip rule as UniqueID applies: empty text or no focused row returns False.
        If Not (uctKurz.Value = "" Or gvTextBaus.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                mIDneu = ""
            Else
                mRow = gvTextBaus.GetDataRow(gvTextBaus.FocusedRowHandle)
                mIDneu = " AND T_TEXTBAUSTEIN.ID <> " & mRow.Item("ID").ToString
            End If
            ' Duplicates are counted only among rows with the same UNZULASSIG flag, so one short
            ' text may exist once as allowed and once as not allowed. Single quotes are doubled,
            ' e.g. A'B becomes 'A''B'.
            mRet = DorlaVex.C_Data.Table("SELECT COUNT(T_TEXTBAUSTEIN.KURZ) AS POCET " & _
                                " FROM T_TEXTBAUSTEIN " & _
                                " WHERE T_TEXTBAUSTEIN.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_TEXTBAUSTEIN.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & mIDneu).Rows(0).Item("POCET")

        End If

        Return mRet

    End Function

    '*****************************************************************************************
    Private Sub F_A_T_TEXTBAUSTEIN_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' An enabled bbiSpeichern signals an edit in progress; Yes saves, No cancels the edit, and
        ' Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Still enabled after the click means the save returned early at a check, so
                    ' closing is stopped to keep the edit.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Position and grid layout are saved on each close that is not cancelled.
        LanviVo.C_Position.SaveFormDX(Me, gcTextBaus)

    End Sub

    Private Sub gvTextBaus_DoubleClick(sender As Object, e As EventArgs) Handles gvTextBaus.DoubleClick
        ' Double-click starts editing only when the edit button is enabled and visible, and only
        ' when a data row is hit rather than a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)

            ' Check if the double-click occurred on a row
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvTextBaus_RowCountChanged(sender As Object, e As EventArgs) Handles gvTextBaus.RowCountChanged

        ' sender is the view and is used late-bound; the editors reload only when a data row is
        ' focused after the row count changes.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvTextBaus_FocusedRowChanged(gvTextBaus, Nothing)
        End If

    End Sub

End Class
