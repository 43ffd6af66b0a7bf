' Manages the web login accounts of either a set of addresses or a set of program users, shown in
' a DevExpress grid with an editor group below it. Run stores the mode and the ID list, fills the
' lookups, loads the grid and then shows the form modally. Each focus change in the grid copies
' the focused row into the editors. EnableButtons switches between browse mode (grid active,
' editors disabled) and edit mode (editors enabled, only save and cancel active). Neu and
' Bearbeiten enter edit mode. The mode flag IsADR and the ID list IDs_Item, set once in Run,
' decide the grid filter, the lookup filter and which link field is required.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports WfpNGgen

Partial Public Class F_WEB_Benutzer
    Inherits RibbonForm

    ''' <summary>
    ''' pIDs_Item is appended directly after "0" inside SQL IN lists. It must therefore be empty or
    ''' a comma-led list: ",5,7" gives "IN (0,5,7)", and an empty string gives "IN (0)". pIsAdrAdr
    ''' selects address mode; otherwise the IDs are USERS ids.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean, ByVal pIDs_Item As String, ByVal pIsAdrAdr As Boolean) As Boolean
        bolReadOnly = pReadOnly
        IDs_Item = pIDs_Item
        IsADR = pIsAdrAdr

        C_Loc.LoadFormStrings(Me, True)
        Dim F_FormAction As New C_FormAction(Me)
        F_FormAction.InitCustomActionMenu()

        ' An option value of exactly 1 means the username doubles as the email. In that case the
        ' email editor is locked, and Bearbeiten copies the username into an empty email.
        bolUserAsEmail = (C_Optionen.GetNumber("WEB_USERS_NAME_EMAIL") = 1)
        uctEmail.ValueLock = bolUserAsEmail
        '-------------------------------------------------
        ValueData()
        uctPassword.valuePasswordChar = "*"
        ' Exactly one link is required, depending on the mode: the address in address mode, the
        ' program user otherwise.
        uchWfpUser.ValueRequired = Not pIsAdrAdr
        uchAdr.ValueRequired = pIsAdrAdr

        ' Passing 0 skips the row-locating step in RefreshGrid.
        RefreshGrid(0)
        EnableButtons(True)

        ' In user mode with no existing account, the form opens directly in new-record mode, so
        ' the user can start entering at once.
        If gvWebBenutzer.RowCount = 0 And Not IsADR Then bbiNeu.PerformClick()
        '-------------------------------------------------
        Call C_Position.LoadFormDX(Me, gcWebBenutzer)
        ' Blocks until the dialog closes; only then is bolChange returned to the caller.
        Me.ShowDialog()

        Return bolChange
    End Function
    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. The editor group is enabled exactly
    ''' when the grid commands are disabled, so the two never accept input at the same time.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        '--------------------------------------------
        If gvWebBenutzer.RowCount > 0 And Not IsADR Then
            bbiNeu.Enabled = False
        Else
            bbiNeu.Enabled = Not bolReadOnly And pValue
        End If

        ' The program-user lookup stays locked in both modes. It can only be set by the prefill in
        ' Neu or by loading a grid row.
        uchWfpUser.ValueLock = True
        '-------------------------
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvWebBenutzer.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvWebBenutzer.FocusedRowHandle >= 0

        bbiTemplateEmailPasswordReset.Enabled = Not bolReadOnly And pValue
        ' Password reset follows exactly the same conditions as Bearbeiten.
        bbiPasswordReset.Enabled = bbiBearbeiten.Enabled


        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        If pValue = True Then gvWebBenutzer.Focus()
    End Sub
#Region "Stammdaten"
    Private Sub ValueData()

        ' Fills the ACL and program-user lookups. Only users whose UNZULASSIG flag is 0 are
        ' offered.
        C_Comm.uchSQL(uchACL, C_Uni.SQL_ACL_User)

        C_Comm.uchSQL(uchWfpUser, "SELECT USERS.ID, USERS.KURZ, USERS.LANG  from USERS where USERS.UNZULASSIG =0 ORDER BY  USERS.KURZ")

    End Sub
    Private Sub uchAdr_ValueDataSource() Handles uchAdr.ValueDataSource
        Dim F_MainFrom As String = ""
        Dim F_Where As String = ""

        ' MainFromWhere fills the FROM clause and a base condition for the address help, scoped by
        ' the current ACL.
        C_Selection.MainFromWhere("ADR_HELP", F_MainFrom, F_Where, C_SharedData.ID_ACL)
        If IsADR Then
            ' In address mode, the lookup is narrowed to the passed address IDs. The condition is
            ' joined with AND only when a base condition already exists.
            F_Where &= If(F_Where = "", "", " AND ") & "ADR.ID IN (0" & Trim(IDs_Item) & ") "
        End If
        C_Comm.uchSQL(uchAdr, "SELECT DISTINCT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & F_MainFrom & IIf(F_Where = "", "", " WHERE " & F_Where))
    End Sub

    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim F_RowHandle As Integer
        Dim F_SQL As String = ""

        ' The grid shows only accounts linked to the passed IDs, either through ID_ADR or through
        ' ID_USERS depending on the mode.
        If IsADR Then
            F_SQL = "WEB_USERS.ID_ADR IN (0" & Trim(IDs_Item) & ")"
        Else
            F_SQL = "WEB_USERS.ID_USERS IN (0" & Trim(IDs_Item) & ")"
        End If

        ' The joins are LEFT joins, so an account without an address, ACL or program user still
        ' appears, with empty lookup columns.
        Dim F_SQL_Grid As String =
           " SELECT WEB_USERS.ID " &
          " ,WEB_USERS.USERNAME" &
          " ,WEB_USERS.PASSWORD" &
          " ,WEB_USERS.EMAIL" &
          " ,WEB_USERS.CREATION_DATE" &
          " ,WEB_USERS.IS_APPROVED" &
          " ,WEB_USERS.IS_LOCKED" &
          " ,WEB_USERS.IS_ADMIN" &
          " ,WEB_USERS.MAILEMPFANG" &
          " ,WEB_USERS.FREICHECK1" &
          ", WEB_USERS.FREICHECK2 " &
          " ,WEB_USERS.LAST_LOGIN_DATE" &
          " ,WEB_USERS.LAST_ACTIVITY_DATE" &
          " ,WEB_USERS.ID_ADR" &
          ", ADR.NUMMER ADR_NUMMER" &
          ", ADR.KURZBEZEICHNUNG ADR_KURZBEZEICHNUNG " &
          " ,WEB_USERS.ID_ACL" &
          ", ACL.KURZ ACL_KURZ" &
          ", ACL.LANG ACL_LANG " &
          " ,WEB_USERS.ID_USERS" &
          ", USERS.KURZ USERS_KURZ" &
          ", USERS.LANG  USERS_LANG" &
          " ,WEB_USERS.IST_ZEITERFASSUNG_ASSISTENT" &
          " ,WEB_USERS.ZE_GRUPPENLEITER" &
          " ,WEB_USERS.IST_HOLZERFASSUNG" &
          " ,WEB_USERS.IST_BEREITSTELLUNGEN" &
          " ,WEB_USERS.IST_FAHRERVERWALTUNG" &
          " FROM WEB_USERS " &
          " LEFT JOIN ADR ON ADR.ID = WEB_USERS.ID_ADR " &
          " LEFT JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID " &
          " LEFT JOIN ACL ON ACL.ID = WEB_USERS.ID_ACL " &
          " LEFT JOIN USERS ON USERS.ID = WEB_USERS.ID_USERS " &
            If(F_SQL = "", " ", " WHERE " & F_SQL)

        gcWebBenutzer.DataSource = C_Data.Table(F_SQL_Grid)

        Dim F_Lang As Collection = C_Loc.LoadColString(0, "62", "")

        With gvWebBenutzer
            ' Columns that are listed take the caption of their matching editor, so grid headers
            ' and field labels stay the same. All other columns, including ID and the raw link
            ' IDs, are hidden and kept out of the column chooser.
            For iI As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(iI).FieldName
                    Case "USERNAME" : .Columns(iI).Caption = uctUSERNAME.ValueCaption
                    Case "EMAIL" : .Columns(iI).Caption = uctEmail.ValueCaption
                    Case "CREATION_DATE" : .Columns(iI).Caption = F_Lang("62")
                    Case "IS_APPROVED" : .Columns(iI).Caption = uccAPPROVED.ValueCaption
                    Case "IS_LOCKED" : .Columns(iI).Caption = uccLOCKED.ValueCaption
                    Case "LAST_LOGIN_DATE" : .Columns(iI).Caption = ucdLastLogin.ValueCaption
                    Case "LAST_ACTIVITY_DATE" : .Columns(iI).Caption = ucdLastActivity.ValueCaption
                    Case "ADR_KURZBEZEICHNUNG" : .Columns(iI).Caption = uchAdr.ValueCaption
                    Case "ACL_KURZ" : .Columns(iI).Caption = uchACL.ValueCaption
                    Case "USERS_KURZ" : .Columns(iI).Caption = uchWfpUser.ValueCaption
                    Case "IS_ADMIN" : .Columns(iI).Caption = uccIsAdmin.ValueCaption
                    Case "MAILEMPFANG" : .Columns(iI).Caption = uccMailEmpfang.ValueCaption
                    Case "FREICHECK1" : .Columns(iI).Caption = uccFreiCheck1.ValueCaption
                    Case "FREICHECK2" : .Columns(iI).Caption = uccFreiCheck2.ValueCaption
                    Case "IST_HOLZERFASSUNG" : .Columns(iI).Caption = uccHolzerfassung.ValueCaption
                    Case "IST_BEREITSTELLUNGEN" : .Columns(iI).Caption = uccBereitstellungen.ValueCaption
                    Case "IST_ZEITERFASSUNG_ASSISTENT" : .Columns(iI).Caption = uccZeiterfassung.ValueCaption
                    Case "ZE_GRUPPENLEITER" : .Columns(iI).Caption = uccGruppenleiter.ValueCaption
                    Case "IST_FAHRERVERWALTUNG" : .Columns(iI).Caption = uccFahrerverwaltung.ValueCaption
                    Case Else
                        .Columns(iI).Visible = False
                        .Columns(iI).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvWebBenutzer.ClearGrouping()

        ' ForceInitialize builds the rows now, so the locate call below sees the new data source.
        gcWebBenutzer.ForceInitialize()
        gvWebBenutzer.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A nonzero pSelID counts as True. The search starts at row handle 0, the initial value of
        ' F_RowHandle, and looks for the ID column's display text. Integer.MinValue is the
        ' not-found result, and in that case focus is left unchanged.
        If pSelID Then
            F_RowHandle = gvWebBenutzer.LocateByDisplayText(F_RowHandle, gvWebBenutzer.Columns("ID"), pSelID)
            If F_RowHandle <> Integer.MinValue Then gvWebBenutzer.FocusedRowHandle = F_RowHandle
        End If

    End Sub
    Private Sub gvWebBenutzer_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvWebBenutzer.FocusedRowChanged
        ' GetDataRow runs before the handle check, but its result is only used in the branch for
        ' non-negative handles.
        Dim F_DR As DataRow = gvWebBenutzer.GetDataRow(gvWebBenutzer.FocusedRowHandle)

        If gvWebBenutzer.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else

            uctUSERNAME.Value = F_DR("USERNAME").ToString
            ' The editor receives fixPassword, not the PASSWORD column, and the password editor is
            ' locked again at the end of this handler.
            uctPassword.Value = fixPassword
            uctEmail.Value = F_DR("EMAIL").ToString
            '---------------------------------------------------------------------------------
            uchAdr.ValueID = F_DR("ID_ADR").ToString
            uchAdr.Value = F_DR("ADR_NUMMER").ToString
            uchAdr.ValueLong = F_DR("ADR_KURZBEZEICHNUNG").ToString
            '---------------------------------------------------------------------------------
            uchWfpUser.ValueID = F_DR("ID_USERS").ToString
            uchWfpUser.Value = F_DR("USERS_KURZ").ToString
            uchWfpUser.ValueLong = F_DR("USERS_LANG").ToString
            '---------------------------------------------------------------------------------
            uchACL.ValueID = F_DR("ID_ACL").ToString
            uchACL.Value = F_DR("ACL_KURZ").ToString
            uchACL.ValueLong = F_DR("ACL_LANG").ToString
            '---------------------------------------------------------------------------------
            uccAPPROVED.ValueChecked = F_DR("IS_APPROVED")
            uccLOCKED.ValueChecked = F_DR("IS_LOCKED")
            uccIsAdmin.ValueChecked = F_DR("IS_ADMIN")
            uccMailEmpfang.ValueChecked = F_DR("MAILEMPFANG")
            uccFreiCheck1.ValueChecked = F_DR("FREICHECK1")
            uccFreiCheck2.ValueChecked = F_DR("FREICHECK2")
            '------------------------------------------------------------------------
            ucdLastActivity.Value = F_DR("LAST_ACTIVITY_DATE")
            ucdLastLogin.Value = F_DR("LAST_LOGIN_DATE")
            '---------------------------------------------------------------------------------
            uccHolzerfassung.ValueChecked = F_DR("IST_HOLZERFASSUNG")
            uccBereitstellungen.ValueChecked = F_DR("IST_BEREITSTELLUNGEN")

            uccZeiterfassung.ValueChecked = F_DR("IST_ZEITERFASSUNG_ASSISTENT")
            uccGruppenleiter.ValueChecked = F_DR("ZE_GRUPPENLEITER")

            uccFahrerverwaltung.ValueChecked = F_DR("IST_FAHRERVERWALTUNG")
            '---------------------------------------------------------------------------------

        End If
        ' Every focus change returns the form to browse mode and recomputes which buttons apply to
        ' the new row.
        EnableButtons(True)
        uctPassword.ValueLock = True
    End Sub

#End Region

    ''' <summary>
    ''' Clearing the editors after EnableButtons(False) gives an empty editable record. The Tag
    ''' "NEW" marks the pending edit as an insert, and Bearbeiten resets the Tag to empty.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        bbiNeu.Tag = "NEW"
        If IsADR Then
            Dim F_ADR As DataTable = C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG  from ADR WHERE ADR.ID IN (0" & Trim(IDs_Item) & ") ")
            ' The link is prefilled only when the ID list names exactly one existing address. With
            ' several IDs, the user picks one through the lookup.
            If F_ADR.Rows.Count = 1 Then
                uchAdr.ValueID = F_ADR.Rows(0)("ID").ToString
                uchAdr.Value = F_ADR.Rows(0)("NUMMER").ToString
                uchAdr.ValueLong = F_ADR.Rows(0)("KURZBEZEICHNUNG").ToString
            End If
        Else
            Dim F_user As DataTable = C_Data.Table("SELECT USERS.ID, USERS.KURZ, USERS.LANG, USERS.PASSWORD  from USERS WHERE USERS.ID IN (0" & Trim(IDs_Item) & ") ")
            ' For a single program user, the username and password are copied from USERS. The user
            ' lookup is filled as well, since it stays locked for manual entry.
            If F_user.Rows.Count = 1 Then
                uchWfpUser.ValueID = F_user.Rows(0)("ID").ToString
                uchWfpUser.Value = F_user.Rows(0)("KURZ").ToString
                uchWfpUser.ValueLong = F_user.Rows(0)("LANG").ToString

                uctUSERNAME.Value = F_user.Rows(0)("KURZ").ToString
                uctPassword.Value = F_user.Rows(0)("PASSWORD").ToString
            End If
        End If


        ' The password can be typed only in new records; Bearbeiten leaves it locked.
        uctPassword.ValueLock = False
        ' New accounts start approved, not admin and without mail receipt. The other flags stay as
        ' the clear left them.
        uccAPPROVED.ValueChecked = True
        uccIsAdmin.ValueChecked = False
        uccMailEmpfang.ValueChecked = False
        uctUSERNAME.Focus()
    End Sub

    ''' <summary>
    ''' Edit mode keeps the current editor values and clears the new-record marker.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        '--------------------------------- 
        uctUSERNAME.Focus()
        If bolUserAsEmail AndAlso uctEmail.Value = "" Then uctEmail.Value = uctUSERNAME.Value
    End Sub

End Class
