' A modal ribbon dialog for maintaining the rows of the T_ABSCHLAG_TYP table. A grid lists the
' rows returned by wfp_T_ABSCHLAG_TYP_SEL, and focusing a row copies its values into the editor
' controls. The ribbon buttons switch between a browse mode and an edit mode. Saving writes the
' editors back to the table, then reloads the grid and refocuses the saved ID. Three pieces of
' state are shared across the handlers: isReadOnly, gvMem and bbiNeu.Tag, where a value of "NEW"
' means the pending save inserts a row. EnableButtons(True) is the browse state and
' EnableButtons(False) is the edit state.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Imports System.Windows.Forms

Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports DorlaVex
Imports DorlaVex.C_Data

Imports CalbeTra
Imports CalbeTra.C_Str
Imports WfpLocCore

Imports JalviVia
Imports JalviVia.C_Layout
Imports JalviVia.C_PrintXtra


Partial Public Class F_A_T_ABSCHLAG_TYP : Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Sets up the dialog and blocks in ShowDialog until it closes. The return value is simply the
    ''' negation of pReadOnly, whether or not anything was saved.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean) As Boolean
        isReadOnly = pReadOnly

        ' gvMem has to exist before EnableButtons runs a few lines below, because EnableButtons
        ' calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvAbschlagTyp)
        C_Loc.LoadFormStrings(Me, True)

        Dim fa As C_FormAction = New C_FormAction(Me)
        fa.InitCustomActionMenu()

        ' The MENGE_AUS lookup list is filled before the grid loads and the first row's value is
        ' copied into uchMengeAus.
        ValueData()
        RefreshGrid()
        EnableButtons(True)
        C_Position.LoadFormDX(Me, {gcAbschlagTyp})
        rpgAktionen.Visible = True
        Me.ShowDialog()
        Return Not isReadOnly
    End Function


    Private Sub ValueData()
        Dim strSql As String

        ' This is a fixed list of twelve ID/KURZ pairs built inline instead of read from a table.
        ' The numbering must match both Select Case blocks in this class, for example 7 ↔
        ' HOLZ_PREIS, so adding an entry means changing all three places.
        strSql = "SELECT ID,KURZ FROM " &
                    "(SELECT 1 AS ID,'MWH' AS KURZ UNION ALL " &
                    "SELECT 2 AS ID,'ATTO' AS KURZ UNION ALL " &
                    "SELECT 3 AS ID,'RECH_PREIS' AS KURZ UNION ALL " &
                    "SELECT 4 AS ID,'SUMME' AS KURZ UNION ALL " &
                     "SELECT 5 AS ID,'SRM' AS KURZ UNION ALL " &
                    "SELECT 6 AS ID,'ART_PREIS' AS KURZ UNION ALL " &
                     "SELECT 7 AS ID,'HOLZ_PREIS' AS KURZ UNION ALL " & "SELECT 8 AS ID,'LUTRO' AS KURZ UNION ALL " &
                     "SELECT 9 AS ID,'RM' AS KURZ UNION ALL " &
                     "SELECT 10 AS ID,'STK' AS KURZ UNION ALL " & "SELECT 11 AS ID,'FM' AS KURZ UNION ALL " &
                     "SELECT 12 AS ID,'TRANSP' AS KURZ   ) A ORDER BY ID"
        uchSQL(uchMengeAus, strSql)
    End Sub

    ''' <summary>
    ''' pValue True is browse mode and False is edit mode. In edit mode the editors in gcMain are
    ''' enabled and only Save and Cancel are active. In browse mode New requires a writable form,
    ''' and Edit and Delete additionally require a focused row (handle &gt;= 0).
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not isReadOnly And pValue
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvAbschlagTyp.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvAbschlagTyp.FocusedRowHandle >= 0
        ' bbiClose.Enabled also serves as the browse-mode flag that gvAbschlagTyp_BeforeLeaveRow
        ' reads.
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)
        If pValue = True Then gvAbschlagTyp.Focus()
    End Sub

    ''' <summary>
    ''' The default Nothing becomes 0 for an Integer, so 0 means "no row to refocus". A row whose ID
    ''' is 0 therefore cannot be reselected.
    ''' </summary>
    Private Sub RefreshGrid(Optional pSelID As Integer = Nothing)

        Dim tblT_ABSCHLAG_TYP As DataTable = Table("wfp_T_ABSCHLAG_TYP_SEL")

        gcAbschlagTyp.DataSource = tblT_ABSCHLAG_TYP
        With gvAbschlagTyp

            ' Each known column takes its caption from the matching editor control, so the grid
            ' headers and the editor labels agree. Every column not listed here is hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName

                    Case "ID" : .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "IST_BRUTTO_CALC" : .Columns(i).Caption = uccIstWert.ValueCaption
                    Case "IST_SELEKTION" : .Columns(i).Caption = uccIstSelektion.ValueCaption
                    Case "IST_BEZUGSZEILE" : .Columns(i).Caption = uccIstBezugszeile.ValueCaption
                    Case "IST_PROZENT" : .Columns(i).Caption = uccIstWertInProzent.ValueCaption
                    Case "IST_MWST" : .Columns(i).Caption = uccIstMwst.ValueCaption
                    Case "IST_SKONTO" : .Columns(i).Caption = uccIstSkonto.ValueCaption
                    Case "MENGE_AUS" : .Columns(i).Caption = uchMengeAus.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption

                    Case "IST_CUST_SP" : .Columns(i).Caption = lcIST_CUST_SP.Text

                    Case Else : .Columns(i).Visible = False
                End Select
            Next i
        End With

        gvAbschlagTyp.ClearGrouping()
        gcAbschlagTyp.ForceInitialize()

        gvAbschlagTyp.OptionsSelection.EnableAppearanceFocusedCell = False

        Dim intRow As Integer

        ' The comparison is the same as pSelID <> 0.
        If pSelID <> Nothing Then
            ' Searches the ID column by display text, starting from row handle 0 (intRow's
            ' default). When nothing matches, the result is Integer.MinValue.
            intRow = gvAbschlagTyp.LocateByDisplayText(intRow, gvAbschlagTyp.Columns("ID"), pSelID)
            If intRow <> Integer.MinValue Then
                gvAbschlagTyp.FocusedRowHandle = intRow
                ' The handler is called directly so the editors are refilled from the freshly
                ' loaded data, including when the focused handle did not change.
                Call gvAbschlagTyp_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A negative handle means no data row is focused, so every editor is cleared. Otherwise each
    ''' editor is loaded from the matching column of the focused DataRow.
    ''' </summary>
    Private Sub gvAbschlagTyp_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAbschlagTyp.FocusedRowChanged
        Dim datRow As DataRow = gvAbschlagTyp.GetDataRow(gvAbschlagTyp.FocusedRowHandle)

        If (gvAbschlagTyp.FocusedRowHandle < 0) Then

            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uccIstWert.ValueChecked = False
            uccIstSelektion.ValueChecked = False
            uccIstBezugszeile.ValueChecked = False
            uccIstWertInProzent.ValueChecked = False
            uccIstMwst.ValueChecked = False
            uchMengeAus.ValueID = ""
            uchMengeAus.Value = ""
            ucnLDNR.Value = ""

            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uccIstSkonto.ValueChecked = False
            uccIST_CUST_SP.ValueChecked = False
        Else
            ucnID.Value = datRow("ID").ToString
            ucnNummer.Value = datRow("NUMMER").ToString
            uctKurz.Value = datRow("KURZ").ToString
            uctLang.Value = datRow("LANG").ToString
            uccIstWert.ValueChecked = datRow("IST_BRUTTO_CALC")
            uccIstSelektion.ValueChecked = datRow("IST_SELEKTION")
            uccIstBezugszeile.ValueChecked = datRow("IST_BEZUGSZEILE")
            uccIstWertInProzent.ValueChecked = datRow("IST_PROZENT")
            uccIstMwst.ValueChecked = datRow("IST_MWST")

            ' Maps the stored text to the lookup entry without regard to case. For example,
            ' "holz_preis" gives Value HOLZ_PREIS and ValueID 7. Any text not in the list,
            ' including an empty one, clears the lookup.
            Select Case datRow("MENGE_AUS").ToString.ToUpper
                Case "MWH".ToUpper
                    uchMengeAus.Value = "MWH"
                    uchMengeAus.ValueID = "1"

                Case "ATTO".ToUpper
                    uchMengeAus.Value = "ATTO"
                    uchMengeAus.ValueID = "2"

                Case "RECH_PREIS".ToUpper
                    uchMengeAus.Value = "RECH_PREIS"
                    uchMengeAus.ValueID = "3"

                Case "SUMME".ToUpper
                    uchMengeAus.Value = "SUMME"
                    uchMengeAus.ValueID = "4"

                Case "SRM".ToUpper
                    uchMengeAus.Value = "SRM"
                    uchMengeAus.ValueID = "5"

                Case "ART_PREIS".ToUpper
                    uchMengeAus.Value = "ART_PREIS"
                    uchMengeAus.ValueID = "6"


                Case "HOLZ_PREIS".ToUpper
                    uchMengeAus.Value = "HOLZ_PREIS"
                    uchMengeAus.ValueID = "7"
                Case "LUTRO".ToUpper
                    uchMengeAus.Value = "LUTRO"
                    uchMengeAus.ValueID = "8"
                Case "RM".ToUpper
                    uchMengeAus.Value = "RM"
                    uchMengeAus.ValueID = "9"
                Case "STK".ToUpper
                    uchMengeAus.Value = "STK"
                    uchMengeAus.ValueID = "10"
                Case "FM".ToUpper
                    uchMengeAus.Value = "FM"
                    uchMengeAus.ValueID = "11"
                Case "TRANSP".ToUpper
                    uchMengeAus.Value = "TRANSP"
                    uchMengeAus.ValueID = "12"

                Case Else
                    uchMengeAus.Value = ""
                    uchMengeAus.ValueID = ""
            End Select

            ucnLDNR.Value = datRow("LDNR").ToString

            uccUnzulassig.ValueChecked = datRow("UNZULASSIG")
            uccStandart.ValueChecked = datRow("STANDART")
            uccIstSkonto.ValueChecked = datRow("IST_SKONTO")
            uccIST_CUST_SP.ValueChecked = datRow("IST_CUST_SP")
        End If


        datRow = Nothing
        ' Re-evaluates whether Edit and Delete are allowed for the newly focused row.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Enters edit mode for a new row. The Tag is what later makes Save insert instead of update.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strSQL As String

        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ' Proposes the next ID as the current maximum + 1, for example 12 → 13. On an empty table
        ' the maximum is NULL, so the proposal is 1.
        strSQL = " SELECT  CASE WHEN  MAX(T_ABSCHLAG_TYP.ID) IS NULL THEN 1 ELSE MAX(T_ABSCHLAG_TYP.ID)+1 END AS NEW_ID " &
                 " FROM T_ABSCHLAG_TYP "

        ucnID.Value = Table(strSQL).Rows(0)("NEW_ID")

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uccIstWert.ValueChecked = False
        uccIstSelektion.ValueChecked = False
        uccIstBezugszeile.ValueChecked = False
        uccIstWertInProzent.ValueChecked = False
        uccIstMwst.ValueChecked = False
        ' A new row starts with IST_SKONTO checked, while every other check box starts cleared.
        uccIstSkonto.ValueChecked = True
        uchMengeAus.ValueID = ""
        uchMengeAus.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        uccIST_CUST_SP.ValueChecked = False

        ' Only in new mode is the ID editable, and any change to it is checked by
        ' ucnID_ValueChanged.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    ''' <summary>
    ''' Clearing the Tag makes the next Save update the focused row. Because the ID editor stays
    ''' locked, the key cannot change here.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intID As Integer
        Dim strSql As String
        Dim strMengeAus As String

        ' The save stops here without leaving edit mode when a required field in gcMain is empty.
        If Not RequiredCheckDX("", gcMain) Then Exit Sub

        ' UniqueID returning True means the typed ID already belongs to another row.
        If UniqueID() Then
            Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If

        ' bbiNeu.Tag is the mode flag: "NEW" is set by bbiNeu and cleared by bbiBearbeiten, save and cancel.
        If bbiNeu.Tag = "NEW" Then

            ' In new mode a row is first inserted with only ID, LANG, UNZULASSIG and IST_MWST.
            ' Single quotes in LANG are doubled for the SQL literal. The full field set is written
            ' to this row by the ExecuteFormatSQL call below.
            ExecuteSQL("INSERT INTO T_ABSCHLAG_TYP(ID, LANG, UNZULASSIG,IST_MWST) " &
                       "VALUES (" & CInt(ucnID.Value) & ",'" & uctLang.Value.Replace("'", "''") & "'," &
                       IIf(uccUnzulassig.ValueChecked = True, 1, 0) & "," &
                       IIf(uccIstMwst.ValueChecked = True, 1, 0) & ")")

            intID = ucnID.Value

        Else


            ' In edit mode the key comes from the focused grid row, not from the editor.
            intID = gvAbschlagTyp.GetDataRow(gvAbschlagTyp.FocusedRowHandle).Item("ID").ToString

        End If

        ' Reverse of the mapping in gvAbschlagTyp_FocusedRowChanged. An unselected lookup stores
        ' an empty MENGE_AUS.
        Select Case uchMengeAus.ValueID

            Case "1"
                strMengeAus = "MWH"
            Case "2"
                strMengeAus = "ATTO"
            Case "3"
                strMengeAus = "RECH_PREIS"
            Case "4"
                strMengeAus = "SUMME"
            Case "5"
                strMengeAus = "SRM"
            Case "6"
                strMengeAus = "ART_PREIS"

            Case "7"
                strMengeAus = "HOLZ_PREIS"
            Case "8"
                strMengeAus = "LUTRO"
            Case "9"
                strMengeAus = "RM"
            Case "10"
                strMengeAus = "STK"
            Case "11"
                strMengeAus = "FM"
            Case "12"
                strMengeAus = "TRANSP"

            Case Else
                strMengeAus = ""
        End Select

        ' Writes every editable column to the row whose ID equals intID. Most values are passed as
        ' the editor controls themselves, while KURZ and MENGE_AUS are passed as plain values.
        ExecuteFormatSQL("T_ABSCHLAG_TYP", "ID", intID,
                         {{"ID", ucnID},
                          {"NUMMER", ucnNummer},
                          {"KURZ", uctKurz.Value},
                          {"LANG", uctLang},
                          {"IST_BRUTTO_CALC", uccIstWert},
                          {"IST_SELEKTION", uccIstSelektion},
                          {"IST_BEZUGSZEILE", uccIstBezugszeile},
                          {"IST_PROZENT", uccIstWertInProzent},
                          {"IST_MWST", uccIstMwst},
                          {"IST_SKONTO", uccIstSkonto},
                          {"MENGE_AUS", strMengeAus},
                          {"LDNR", ucnLDNR},
                          {"STANDART", uccStandart},
                          {"UNZULASSIG", uccUnzulassig},
                          {"IST_CUST_SP", uccIST_CUST_SP}})

        ' Keeps at most one row flagged STANDART. After saving a default row, the flag is cleared
        ' on all other rows.
        If uccStandart.ValueChecked Then
            strSql = "UPDATE T_ABSCHLAG_TYP SET STANDART = 0 WHERE ID <> " & intID
            ExecuteSQL(strSql)
        End If

        ' Returns to browse mode and reloads the grid, with the focus placed on the row just
        ' saved.
        ucnID.ValueLock = True
        bbiNeu.Tag = ""
        EnableButtons(True)
        RefreshGrid(intID)

    End Sub

    ''' <summary>
    ''' C_Delete.T_ABSCHLAG_TYP decides whether the row is removed. Only when it returns True is the
    ''' row also deleted from the bound DataTable.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim intID As Integer = gvAbschlagTyp.GetDataRow(gvAbschlagTyp.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_ABSCHLAG_TYP(intID) Then
            gvAbschlagTyp.GetFocusedDataRow.Delete()
            ' Lets the grid process the removal so that FocusedRowHandle points at the row that
            ' took the deleted one's place.
            Application.DoEvents()

            Dim datRow As DataRow = gvAbschlagTyp.GetDataRow(gvAbschlagTyp.FocusedRowHandle)
            If gvAbschlagTyp.FocusedRowHandle < 0 Then
                ' With no row left, the ID becomes 0, so RefreshGrid selects nothing.
                intID = Nothing
            Else
                intID = datRow.Item("ID").ToString
            End If
            datRow = Nothing
            RefreshGrid(intID)
            EnableButtons(True)

        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Discards the edits by reloading the editors from the focused row. After a cancelled New,
    ''' this brings back the row that was focused before.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        Call gvAbschlagTyp_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Keeps the user on the current row while editing, since bbiClose is disabled in edit mode.
    ''' </summary>
    Private Sub gvAbschlagTyp_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvAbschlagTyp.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled Save button means an edit is in progress. Yes tries to save, and if the save
    ''' stopped on a check, the form stays in edit mode and closing is cancelled. No discards the
    ''' edit. Cancel keeps the form open.
    ''' </summary>
    Private Sub F_A_T_ABSCHLAG_TYP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vbYes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case vbNo
                    bbiAbbrechen.PerformClick()
                Case vbCancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is stored only when the close goes ahead.
        C_Position.SaveFormDX(Me, {gcAbschlagTyp})
    End Sub
    ''' <summary>
    ''' Returns True when ucnID holds an ID used by another row. In edit mode the focused row's own
    ''' ID is excluded. When the ID is empty or no row is focused, the function returns False
    ''' without querying, so on an empty grid no check happens. The count converts to Boolean, so 1
    ''' becomes True.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim strSql As String
        Dim strWhere As String
        Dim blnResult As Boolean = False
        If Not (ucnID.Value = "" Or gvAbschlagTyp.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                strWhere = ""
            Else
                strWhere = " AND T_ABSCHLAG_TYP.ID <> " & gvAbschlagTyp.GetDataRow(gvAbschlagTyp.FocusedRowHandle)("ID").ToString
            End If
            strSql = "SELECT COUNT(T_ABSCHLAG_TYP.ID) AS POCET " &
                            " FROM T_ABSCHLAG_TYP " &
                            " WHERE T_ABSCHLAG_TYP.ID =" & CInt(ucnID.Value) & strWhere
            blnResult = Table(strSql).Rows(0)("POCET")
        End If
        Return blnResult
    End Function
    ''' <summary>
    ''' Warns as soon as a duplicate ID is typed, but leaves the value unchanged. The Save handler
    ''' repeats the check and refuses to save it.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then

            Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")

            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick,
                                                                                bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick,
                                                                                bbiExportToText.ItemClick, bbiExportToXLS.ItemClick,
                                                                                bbiExportToXLSX.ItemClick
        ' All seven export items share this handler. The clicked item is passed on together with
        ' the grid.
        c_grid.Export(gcAbschlagTyp, gvAbschlagTyp, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews the grid for printing, using the form title as the heading.
        DruckPreview(gcAbschlagTyp, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup menu at the mouse position when the group's caption button is
        ' clicked.
        Me.pmExport.ShowPopup(MousePosition)
    End Sub

End Class
