' Shows the KAUFNR records in a grid, mirrors the focused row into editor controls, and handles
' creating, editing, saving, deleting, exporting, printing and picking a record. FocusedRowChanged
' copies the focused row into the editors and calls EnableButtons(True). New and Edit call
' EnableButtons(False) and prefill some editors. Save either inserts or updates depending on the
' "NEW" flag in bbiNeu.Tag, writes the editor values and then reloads through RefreshGrid, which
' refocuses the saved ID. BeforeLeaveRow keeps the focused row fixed while the close button is
' disabled, so the editors stay tied to the row being saved.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports MidetorNGgen

Partial Public Class F_A_KAUFNUMMER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid from midetor_KAUFNR_SEL and takes each known column's caption from its
    ''' editor's ValueCaption, so headers match the field labels. Any other column is hidden,
    ''' including ID, which is still used for lookups. A SelID of 0 leaves the focus wherever the
    ''' grid puts it after loading.
    ''' </summary>
    Private Sub RefreshGrid(SelID As Integer)
        Dim iRow As Integer

        Me.gcKaufNummer.DataSource = C_Data.Table("midetor_KAUFNR_SEL")

        With Me.gvKaufNummer
            For i As Integer = 0 To .Columns.Count - 1 Step 1
                Select Case .Columns.Item(i).FieldName
                    Case "NR_WERK" : .Columns.Item(i).Caption = Me.uctNrWerk.ValueCaption
                    Case "NR_INTERN" : .Columns.Item(i).Caption = Me.uctNrIntern.ValueCaption
                    Case "ACL_KURZ" : .Columns.Item(i).Caption = Me.uchACL.ValueCaption
                    Case "ACL_ORG_KURZ" : .Columns.Item(i).Caption = Me.uchACLOrg.ValueCaption
                    Case "USERS_KURZ" : .Columns.Item(i).Caption = Me.uctErstellerName.ValueCaption
                    Case "USERS_AND_KURZ" : .Columns.Item(i).Caption = Me.uctBenutzerName.ValueCaption
                    Case "DATUM" : .Columns.Item(i).Caption = Me.ucdErstellung.ValueCaption
                    Case "DATUM_ANDERUNG" : .Columns.Item(i).Caption = Me.ucdBearbeitung.ValueCaption
                    Case "ADR_KURZ" : .Columns.Item(i).Caption = Me.uchAdrKunde.ValueCaption
                    Case "BEMERKUNG" : .Columns.Item(i).Caption = Me.ucRTFBemerkung.ValueCaption
                    Case Else : .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        ' Forces the grid to build its rows before the ID lookup below, so LocateByDisplayText can
        ' find the row.
        Me.gvKaufNummer.ClearGrouping()
        Me.gcKaufNummer.ForceInitialize()
        Me.gvKaufNummer.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            ' iRow is still 0 here, so the search starts at the first row; Integer.MinValue means
            ' no row shows that ID.
            iRow = Me.gvKaufNummer.LocateByDisplayText(iRow, Me.gvKaufNummer.Columns("ID"), CStr(SelID))
            If iRow <> Integer.MinValue Then
                Me.gvKaufNummer.FocusedRowHandle = iRow
                ' Fills the editors straight from the located row rather than waiting for the
                ' focus-change event.
                Me.gvKaufNummer_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub ValueData()
        ' Loads the selectable entries of the organisation ACL editor.
        Call C_Comm.uchSQL(Me.uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
    End Sub

    ''' <summary>
    ''' Builds the customer address lookup from the FROM and WHERE parts that MainFromWhere returns
    ''' for "ADR_KUNDE_HELP" and the current ACL. When the WHERE part comes back empty, the WHERE
    ''' keyword is left out entirely, giving just "SELECT ... FROM &lt;tables&gt;".
    ''' </summary>
    Private Sub uchAdrKunde_ValueDataSource() Handles uchAdrKunde.ValueDataSource
        Dim strTabelleFrom As String = ""
        Dim strTabelleWhere As String = ""
        Call C_Selection.MainFromWhere("ADR_KUNDE_HELP", strTabelleFrom, strTabelleWhere, C_SharedData.ID_ACL)
        Call C_Comm.uchSQL(Me.uchAdrKunde, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strTabelleFrom & IIf(strTabelleWhere = "", "", " WHERE " & strTabelleWhere))
    End Sub

    ''' <summary>
    ''' Ctrl on the customer field opens the address search dialog, starting from the current
    ''' ValueID. ValuePressCtrlOK is set only when the dialog returns True.
    ''' </summary>
    Private Sub uchAdrKunde_ValuePressCtrl() Handles uchAdrKunde.ValuePressCtrl
        Using F_Adresse_Suchen = New F_Adresse_Suchen
            If F_Adresse_Suchen.Run(Me.uchAdrKunde.ValueID, "ADR_KUNDE_HELP", C_SharedData.ID_ACL) = True Then Me.uchAdrKunde.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub F_KAUFNUMMER_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim i As Integer
        ' i starts at 0, so the search covers the whole grid for the row whose ID matches
        ' ID_KaufNr; that row is then scrolled to the top.
        i = Me.gvKaufNummer.LocateByDisplayText(i, Me.gvKaufNummer.Columns("ID"), Me.ID_KaufNr)
        Me.gvKaufNummer.TopRowIndex = i
    End Sub

    Private Sub F_KAUFNUMMER_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled save button means an edit is still pending, so the user is asked first.
        If Me.bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Me.bbiSpeichern.PerformClick()
                    ' If save is still enabled after the click, the save did not finish (for
                    ' example, the required check failed), so the form stays open.
                    If Me.bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' Choosing No reverts the editors to the focused row, but only when ID_KaufNr
                    ' is not 0.
                    If Me.ID_KaufNr <> 0 Then
                        Me.bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The grid and form layout is stored only when closing actually goes ahead.
        Call C_Position.SaveFormDX(Me, {Me.gcKaufNummer})
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Enters edit mode, and the "NEW" tag makes the next save insert a row instead of updating
        ' one.
        Call EnableButtons(False)
        Me.bbiNeu.Tag = "NEW"

        Dim dr As DataRow
        ' Both ACL editors start with the current user's ACL, so a new record's ACL and
        ' organisation ACL are the same at first.
        dr = C_Data.Table("SELECT ACL.ID AS ACLID,ACL.KURZ AS ACLKURZ,ACL.LANG AS ACLLANG FROM ACL WHERE ACL.ID = " & C_SharedData.ID_ACL).Rows(0)
        Me.uchACL.ValueID = dr("ACLID").ToString
        Me.uchACL.Value = dr("ACLKURZ").ToString
        Me.uchACL.ValueLong = dr("ACLLANG").ToString

        Me.uchACLOrg.ValueID = Me.uchACL.ValueID   'ACL lesen
        Me.uchACLOrg.Value = Me.uchACL.Value
        Me.uchACLOrg.ValueLong = Me.uchACL.ValueLong

        ' Creator and last editor are both the current user, and both dates are now.
        dr = C_Data.Table("SELECT USERS.KURZ AS USERSKURZ FROM USERS WHERE USERS.ID = " & C_SharedData.ID_User).Rows(0)
        Me.uctErstellerName.Value = dr("USERSKURZ").ToString
        Me.ucdErstellung.Value = Date.Now           'Aktuellen Tag setzen
        Me.uctBenutzerName.Value = dr("USERSKURZ").ToString
        Me.ucdBearbeitung.Value = Date.Now          'Aktuellen Tag setzen

        Me.uctNrWerk.Value = ""
        Me.uctNrIntern.Value = ""

        Me.uchAdrKunde.ValueID = ""
        Me.uchAdrKunde.Value = ""
        Me.uchAdrKunde.ValueLong = ""

        Me.ucRTFBemerkung.Value = ""

        Me.uctNrWerk.Focus()
    End Sub


    ''' <summary>
    ''' Editing keeps the creator, creation date and ACL from the focused row. Only the last editor,
    ''' the edit date and the organisation ACL are reset to the current user's values, and the empty
    ''' tag makes the save an update.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        Me.bbiNeu.Tag = ""

        Dim dr As DataRow
        dr = C_Data.Table("SELECT USERS.KURZ AS USERSKURZ FROM USERS WHERE USERS.ID = " & C_SharedData.ID_User).Rows(0)
        Me.uctBenutzerName.Value = dr("USERSKURZ").ToString
        Me.ucdBearbeitung.Value = Date.Now          'Aktuellen Tag setzen

        dr = C_Data.Table("SELECT ACL.ID AS ACLID,ACL.KURZ AS ACLKURZ,ACL.LANG AS ACLLANG FROM ACL WHERE ACL.ID = " & C_SharedData.ID_ACL).Rows(0)
        Me.uchACLOrg.ValueID = dr("ACLID").ToString
        Me.uchACLOrg.Value = dr("ACLKURZ").ToString
        Me.uchACLOrg.ValueLong = dr("ACLLANG").ToString

        Me.uctNrWerk.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim iID As Integer
        Dim SQLPara As SqlParameter()

        ' Nothing is written unless RequiredCheckDX passes for gcKaufNr.
        If LanviVo.C_Layout.RequiredCheckDX("", gcKaufNr) Then
            If Me.bbiNeu.Tag = "NEW" Then
                ' The insert procedure receives only the key fields (NR_WERK at most 20
                ' characters, both ACLs, the user as creator and editor). The first cell of its
                ' first result row is taken as the new ID.
                SQLPara = {C_Data.ParBindNVarCh("NR_WERK", 20, Me.uctNrWerk.Value),
                           C_Data.ParBindInt32("ID_ACL", Me.uchACL.ValueID),
                           C_Data.ParBindInt32("ID_ACL_ORG", Me.uchACLOrg.ValueID),
                           C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                           C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}
                iID = C_Data.Table("midetor_KAUFNR_INS", SQLPara).Rows(0).Item(0) 'Datensatz in der DB anlegen
            Else
                ' On update the ID comes from the focused row; row changes are blocked while
                ' editing, so this is the row that was opened for editing.
                iID = Me.gvKaufNummer.GetDataRow(Me.gvKaufNummer.FocusedRowHandle)("ID").ToString
            End If

            ' Both paths then write the same editor values into KAUFNR for that ID. DATUM_ANDERUNG
            ' is passed as the text GETDATE() rather than as a client-side date.
            LanviVo.C_Layout.ExecuteFormatSQL("KAUFNR", "ID", iID, {{"NR_WERK", Me.uctNrWerk},
                                                            {"NR_INTERN", Me.uctNrIntern},
                                                            {"ID_ADR_KUNDE", Me.uchAdrKunde},
                                                            {"ID_ACL_ORG", Me.uchACLOrg},
                                                            {"DATUM_ANDERUNG", "GETDATE()"},
                                                            {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                            {"BEMERKUNG", Me.ucRTFBemerkung}})

            ' Reloads and refocuses the saved record, leaves edit mode, and clears the insert
            ' flag.
            Call RefreshGrid(iID)
            Call EnableButtons(True)
            Me.bbiNeu.Tag = ""
        End If
    End Sub


    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim dr As DataRow
        Dim iID As Integer

        iID = Me.gvKaufNummer.GetDataRow(Me.gvKaufNummer.FocusedRowHandle)("ID").ToString

        ' The row is removed from the grid only if C_Delete.KAUFNUMMER reports success.
        If C_Delete.KAUFNUMMER(iID) Then
            Me.gvKaufNummer.GetFocusedDataRow.Delete()
            ' Lets the grid process the removal, so the focus has moved to a neighbouring row
            ' before it is read.
            Application.DoEvents()

            dr = Me.gvKaufNummer.GetDataRow(Me.gvKaufNummer.FocusedRowHandle)
            ' A negative handle means no rows are left. The ID then becomes 0, and RefreshGrid
            ' selects nothing; otherwise the neighbour's ID is refocused after the reload.
            If Me.gvKaufNummer.FocusedRowHandle < 0 Then
                iID = 0
            Else
                iID = dr("ID").ToString
            End If
            dr = Nothing

            Call RefreshGrid(iID)
            Call EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling reloads the editors from the focused row, which discards the unsaved input,
        ' and then leaves edit mode.
        Call Me.gvKaufNummer_FocusedRowChanged(Nothing, Nothing)
        Call EnableButtons(True)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        ' A single handler serves every export button; the clicked item decides the format.
        Call c_grid.Export(Me.gcKaufNummer, Me.gvKaufNummer, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview uses the form's caption as its title.
        Call JalviVia.C_PrintXtra.DruckPreview(Me.gcKaufNummer, Me.Text, 1)
    End Sub

    Private Sub gvKaufNummer_DoubleClick(sender As Object, e As EventArgs) Handles gvKaufNummer.DoubleClick
        ' Double-clicking a row acts like the select button.
        Me.bbiAuswahl.PerformClick()
    End Sub

    Private Sub gvKaufNummer_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKaufNummer.FocusedRowChanged
        Dim dr As DataRow

        dr = Me.gvKaufNummer.GetDataRow(Me.gvKaufNummer.FocusedRowHandle)
        ' A negative handle (no rows, or a group row) clears every editor instead of reading a
        ' row.
        If Me.gvKaufNummer.FocusedRowHandle < 0 Then
            Me.uctNrWerk.Value = ""
            Me.uctNrIntern.Value = ""

            Me.uchAdrKunde.ValueID = ""
            Me.uchAdrKunde.Value = ""
            Me.uchAdrKunde.ValueLong = ""

            Me.ucRTFBemerkung.Value = ""

            Me.uchACL.ValueID = ""
            Me.uchACL.Value = ""
            Me.uchACL.ValueLong = ""

            Me.uchACLOrg.ValueID = ""
            Me.uchACLOrg.Value = ""
            Me.uchACLOrg.ValueLong = ""

            Me.uctErstellerName.Value = ""
            Me.ucdErstellung.Value = ""

            Me.uctBenutzerName.Value = ""
            Me.ucdBearbeitung.Value = ""
        Else
            Me.uctNrWerk.Value = dr("NR_WERK").ToString
            Me.uctNrIntern.Value = dr("NR_INTERN").ToString

            Me.uchAdrKunde.ValueID = dr("ID_ADR_KUNDE").ToString
            Me.uchAdrKunde.Value = dr("ADR_NUMMER").ToString
            Me.uchAdrKunde.ValueLong = dr("ADR_KURZ").ToString

            Me.ucRTFBemerkung.Value = dr("BEMERKUNG").ToString

            Me.uchACL.ValueID = dr("ID_ACL").ToString
            Me.uchACL.Value = dr("ACL_KURZ").ToString
            Me.uchACL.ValueLong = dr("ACL_LANG").ToString

            Me.uchACLOrg.ValueID = dr("ID_ACL_ORG").ToString
            Me.uchACLOrg.Value = dr("ACL_ORG_KURZ").ToString
            Me.uchACLOrg.ValueLong = dr("ACL_ORG_LANG").ToString

            Me.uctErstellerName.Value = dr("USERS_KURZ").ToString
            Me.ucdErstellung.Value = dr("DATUM")

            Me.uctBenutzerName.Value = dr("USERS_AND_KURZ").ToString
            Me.ucdBearbeitung.Value = dr("DATUM_ANDERUNG")
        End If

        dr = Nothing
        ' Every call ends in view mode, which is why cancel and refocusing go through this method.
        Call EnableButtons(True)
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' Selection needs at least one selected row. bAusWahl marks the close as a pick, and
        ' FormClosing still runs afterwards.
        If Me.gvKaufNummer.SelectedRowsCount <> 0 Then
            Me.bAusWahl = True
            Me.Close()
        End If
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the mouse cursor.
        Me.pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub gvKaufNummer_RowCountChanged(sender As Object, e As EventArgs) Handles gvKaufNummer.RowCountChanged
        ' After the row count changes, the editors are refreshed only if the focused handle still
        ' points at a data row. sender is late-bound here.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then Call Me.gvKaufNummer_FocusedRowChanged(Me.gvKaufNummer, Nothing)
    End Sub

    Private Sub gvKaufNummer_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKaufNummer.BeforeLeaveRow
        ' Leaving the row is allowed only while the close button is enabled, so the record being
        ' edited can't change under the editors.
        e.Allow = Me.bbiClose.Enabled
    End Sub

End Class
