' Shows the T_KLR_LOHNARTEN records in a grid as a modal dialog and lets the user browse them,
' start a new record or edit the focused one. Run sets the read-only flag and creates the grid
' menu helper (gvMem). It then loads the lookup queries and the grid, sets browse-mode buttons and
' shows the form. Moving the focus in the grid copies the focused row into the editor controls and
' returns the form to browse mode. EnableButtons switches between browse mode and edit mode,
' reading the shared bolReadOnly flag and the grid focus. gvMem must exist before EnableButtons
' runs, because EnableButtons calls it.
Imports LanviVo.C_Comm
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports CalbeTra.C_Frm
Imports JalviVia.C_Layout
Imports DevExpress.XtraGrid.Views.Base
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Position
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraBars
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_KLR_LOHNARTEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns Not pReadOnly, so the result shows only whether the form was opened editable, not
    ''' whether anything was saved.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' Created first because EnableButtons, which RefreshGrid can reach through the focus
        ' handler, calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvLohnarten)
        LoadFormStrings(Me, True)
        Dim FA As C_FormAction
        FA = New C_FormAction(Me)
        FA.InitCustomActionMenu()
        Call ValueData()
        Call RefreshGrid()
        Call EnableButtons(True)
        LoadFormDX(Me, gcLohnarten)
        ' ShowDialog blocks until the form closes, so the return below runs only after the user is
        ' done.
        Me.ShowDialog()
        Return Not bolReadOnly
    End Function
    '------------------------------------------------------------------------------
    ' Daten
    '------------------------------------------------------------------------------
    Private Sub ValueData()
        ' Only groups whose T_KLR_TABELLE entry is 'T_KLR_LOHNARTEN' and whose UNZULASSIG is
        ' exactly 0 are offered, so a group with a null flag is excluded here.
        uchSQL(uchKLRGruppe, " SELECT T_KLR_GRUPPE.ID,T_KLR_GRUPPE.NUMMER,T_KLR_GRUPPE.LANG " &
                        " FROM T_KLR_GRUPPE " &
                        " INNER JOIN T_KLR_TABELLE ON T_KLR_TABELLE.ID = T_KLR_GRUPPE.ID_T_KLR_TABELLE AND T_KLR_TABELLE.TABELLE ='T_KLR_LOHNARTEN'" &
                        " WHERE T_KLR_GRUPPE.UNZULASSIG = 0 ORDER BY T_KLR_GRUPPE.LDNR")
        ' ISNULL(UNZULASSIG,0) counts a null flag as allowed, unlike the group query above.
        uchSQL(uchME, "SELECT ID,KURZ,LANG FROM T_ME WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        uchSQL(uchKostenart, "SELECT ID,NUMMER,LANG FROM T_KLR_KOSTENART WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        ' Offers only ACL entries linked to the acting user, which is the deputy when
        ' ID_USER_VERTRETER is non-zero. For example, with ID_USER_VERTRETER = 0 and ID_User = 7
        ' the filter becomes "ID_USERS = 7".
        uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL " &
               "INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL " &
                "WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
    End Sub

    ''' <summary>
    ''' True means browse mode and False means edit mode, where only Save and Cancel stay active.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        ' The editor group receives the inverse of Value, so its state is always the opposite of
        ' the browse buttons.
        EnabledGroupBoxDX(Not Value, gcMain)
        Me.bbiNeu.Enabled = Not bolReadOnly And Value
        ' Edit and Delete also need a focused data row; a negative handle means no row is focused,
        ' for example in an empty grid.
        Me.bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvLohnarten.FocusedRowHandle >= 0
        ' Save and Cancel ignore bolReadOnly, because in read-only mode New and Edit are disabled
        ' and edit mode cannot be entered.
        Me.bbiSpeichern.Enabled = Not Value
        Me.bbiAbbrechen.Enabled = Not Value
        Me.bbiLoschen.Enabled = Not bolReadOnly And Value And gvLohnarten.FocusedRowHandle >= 0
        Me.bbiClose.Enabled = Value
        Me.bbiExport.Enabled = Value
        Me.bbiPrintPreview.Enabled = Value
        gvMem.SetValue(Value)
        If Value = True Then
            gvLohnarten.Focus()
        End If
    End Sub
    '------------------------------------------------------------------------------
    ' Grid
    '------------------------------------------------------------------------------
    Private Sub RefreshGrid(Optional ByVal SelID As Integer = Nothing)
        Dim LocRowHandle As Integer
        ' Reloads the whole result set on every refresh instead of updating single rows.
        gcLohnarten.DataSource = Table("midetor_T_KLR_LOHNARTEN_SEL")
        With gvLohnarten
            ' Each known column takes its caption from the matching editor, so the grid headers
            ' follow the form labels. Columns not listed, such as ID_T_KLR_GRUPPE, stay in the
            ' data for the focus handler but are hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "T_KLR_GRUPPE_LANG"
                        .Columns(i).Caption = uchKLRGruppe.ValueCaption
                    Case "SLA"
                        .Columns(i).Caption = uccSLA.ValueCaption
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = uchME.ValueCaption
                    Case "T_KLR_KOSTENART_LANG"
                        .Columns(i).Caption = uchKostenart.ValueCaption
                    Case "SUMME_STD"
                        .Columns(i).Caption = uccSummeSTD.ValueCaption
                    Case "ARBEITSZEITKONTO"
                        .Columns(i).Caption = uccArbeitzeitKonto.ValueCaption
                    Case "MASCHINEN"
                        .Columns(i).Caption = uccMaschinen.ValueCaption
                    Case "UNPRODUKTIV"
                        .Columns(i).Caption = uccUnproduktiv.ValueCaption
                    Case "BAR_LOHNART"
                        .Columns(i).Caption = uctBarLohnart.ValueCaption
                    Case "ACL_KURZ"
                        .Columns(i).Caption = uchACL.ValueCaption
                    Case "WARENKATALOG_NUMMER"
                        .Columns(i).Caption = uchWarenkatalog.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvLohnarten.ClearGrouping()
        gcLohnarten.ForceInitialize()
        gvLohnarten.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID <> Nothing Then
            ' LocRowHandle is still 0 here, so the search starts at the first row and matches the
            ' ID column's display text against SelID.
            LocRowHandle = gvLohnarten.LocateByDisplayText(LocRowHandle, gvLohnarten.Columns("ID"), SelID)
            ' Integer.MinValue is what the search returns when no row matches; the focus is then
            ' left unchanged.
            If LocRowHandle <> Integer.MinValue Then
                gvLohnarten.FocusedRowHandle = LocRowHandle
                ' Calls the handler directly so the editors show the located row; the handler does
                ' not use its arguments, so Nothing is passed.
                gvLohnarten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor is locked after each refresh; the New handler unlocks it.
        ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors, or clears them when no data row is focused.
    ''' </summary>
    Private Sub gvLohnarten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLohnarten.FocusedRowChanged
        ' For a negative handle this row is not used, because only the Else branch reads DR.
        Dim DR As DataRow = gvLohnarten.GetDataRow(gvLohnarten.FocusedRowHandle)
        If gvLohnarten.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uchKLRGruppe.ValueID = ""
            uchKLRGruppe.Value = ""
            uchKLRGruppe.ValueLong = ""
            uccSLA.ValueChecked = False

            uchME.ValueID = ""
            uchME.Value = ""
            uchME.ValueLong = ""
            uchKostenart.ValueID = ""
            uchKostenart.Value = ""
            uchKostenart.ValueLong = ""
            uccSummeSTD.ValueChecked = False
            uccArbeitzeitKonto.ValueChecked = False
            uccMaschinen.ValueChecked = False
            uccUnproduktiv.ValueChecked = False
            uctBarLohnart.Value = ""

            uchACL.ValueID = ""
            uchACL.Value = ""
            uchACL.ValueLong = ""

            uchWarenkatalog.ValueID = ""
            uchWarenkatalog.Value = ""
            uchWarenkatalog.ValueLong = ""

            uchStundenFaktor.Value = ""
            uchKostenFaktor.Value = ""
        Else
            ucnID.Value = DR("ID").ToString
            ucnNummer.Value = DR("NUMMER").ToString
            uctKurz.Value = DR("KURZ").ToString
            uctLang.Value = DR("LANG").ToString
            ucnLDNR.Value = DR("LDNR").ToString
            ' CBool needs these flag columns to hold a value; a DBNull there would make the
            ' conversion throw.
            uccUnzulassig.ValueChecked = CBool(DR("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(DR("STANDART"))
            uchKLRGruppe.ValueID = DR("ID_T_KLR_GRUPPE").ToString
            uchKLRGruppe.Value = DR("T_KLR_GRUPPE_NUMMER").ToString
            uchKLRGruppe.ValueLong = DR("T_KLR_GRUPPE_LANG").ToString
            uccSLA.ValueChecked = CBool(DR("SLA"))

            uchME.ValueID = DR("ID_T_ME").ToString
            uchME.Value = DR("T_ME_KURZ").ToString
            uchME.ValueLong = DR("T_ME_LANG").ToString
            uchKostenart.ValueID = DR("ID_T_KLR_KOSTENART").ToString
            uchKostenart.Value = DR("T_KLR_KOSTENART_NUMMER").ToString
            uchKostenart.ValueLong = DR("T_KLR_KOSTENART_LANG").ToString
            uccSummeSTD.ValueChecked = CBool(DR("SUMME_STD"))
            uccArbeitzeitKonto.ValueChecked = CBool(DR("ARBEITSZEITKONTO"))
            uccMaschinen.ValueChecked = CBool(DR("MASCHINEN"))
            uccUnproduktiv.ValueChecked = CBool(DR("UNPRODUKTIV"))
            uctBarLohnart.Value = DR("BAR_LOHNART").ToString

            uchACL.ValueID = DR("ID_ACL").ToString
            uchACL.Value = DR("ACL_KURZ").ToString
            uchACL.ValueLong = DR("ACL_LANG").ToString


            uchWarenkatalog.ValueID = DR("ID_WARENKATALOG").ToString
            uchWarenkatalog.Value = DR("WARENKATALOG_NUMMER").ToString
            uchWarenkatalog.ValueLong = DR("WARENKATALOG_LANG").ToString

            uchStundenFaktor.ValueID = DR("ID_T_KLR_STUNDENFAKTOR").ToString
            uchStundenFaktor.Value = DR("T_KLR_STUNDENFAKTORKURZ").ToString
            uchStundenFaktor.ValueLong = DR("T_KLR_STUNDENFAKTORLANG").ToString

            uchKostenFaktor.ValueID = DR("ID_T_KLR_KOSTENFAKTOR").ToString
            uchKostenFaktor.Value = DR("T_KLR_KOSTENFAKTORKURZ").ToString
            uchKostenFaktor.ValueLong = DR("T_KLR_KOSTENFAKTORLANG").ToString

        End If
        ' The Warenkatalog lookup is locked while either flag is set; after the clearing branch
        ' both are unchecked, so it is unlocked.
        If uccArbeitzeitKonto.ValueChecked Or uccMaschinen.ValueChecked Then
            uchWarenkatalog.ValueLock = True
        Else
            uchWarenkatalog.ValueLock = False
        End If
        DR = Nothing
        ' Every focus change returns the form to browse mode and recalculates whether Edit and
        ' Delete are allowed for the new row.
        EnableButtons(True)
    End Sub
    '------------------------------------------------------------------------------
    ' Buttons
    '------------------------------------------------------------------------------
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim SQL As String
        Dim DT As DataTable
        ' Enters edit mode before the editors are filled, so the user sees the empty record only
        ' with Save and Cancel active.
        EnableButtons(False)
        ' The "NEW" tag tells this mode apart from Edit, which sets the tag to an empty string.
        bbiNeu.Tag = "NEW"
        ' Proposes the next ID as the highest existing ID plus one, or 1 when the table is empty.
        ' For example, a maximum of 41 gives 42.
        SQL = " SELECT  CASE WHEN  MAX(T_KLR_LOHNARTEN.ID) IS NULL THEN 1 ELSE MAX(T_KLR_LOHNARTEN.ID)+1 END AS NEW_ID " &
              " FROM T_KLR_LOHNARTEN "
        DT = Table(SQL)
        ' The aggregate always returns exactly one row, even for an empty table, so Rows(0) is
        ' present.
        ucnID.Value = DT.Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uchKLRGruppe.ValueID = ""
        uchKLRGruppe.Value = ""
        uchKLRGruppe.ValueLong = ""
        uccSLA.ValueChecked = False
        uchME.ValueID = ""
        uchME.Value = ""
        uchME.ValueLong = ""
        uchKostenart.ValueID = ""
        uchKostenart.Value = ""
        uchKostenart.ValueLong = ""
        uccSummeSTD.ValueChecked = False
        uccArbeitzeitKonto.ValueChecked = False
        uccMaschinen.ValueChecked = False
        uccUnproduktiv.ValueChecked = False
        uchACL.ValueID = ""
        uchACL.Value = ""
        uchACL.ValueLong = ""
        uchWarenkatalog.ValueID = ""
        uchWarenkatalog.Value = ""
        uchWarenkatalog.ValueLong = ""
        uchStundenFaktor.ValueID = ""
        uchStundenFaktor.Value = ""
        uchStundenFaktor.ValueLong = ""
        uchKostenFaktor.ValueID = ""
        uchKostenFaktor.Value = ""
        uchKostenFaktor.ValueLong = ""
        ' Both flags that lock the Warenkatalog lookup were just cleared, so it is unlocked to
        ' match.
        uchWarenkatalog.ValueLock = False
        uctBarLohnart.Value = ""

        ' Unlocks the ID so the proposed value can be changed; the next RefreshGrid locks it
        ' again.
        ucnID.ValueLock = False
    End Sub

    ''' <summary>
    ''' Edit keeps the values the focus handler already loaded into the editors and only switches to
    ''' edit mode.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        Me.bbiNeu.Tag = ""
        ' Focus goes to Nummer because the ID editor stays locked while editing an existing
        ' record.
        ucnNummer.Focus()
    End Sub

End Class
