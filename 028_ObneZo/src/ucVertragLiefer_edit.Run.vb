' Loads the delivery plan of one contract header into two grids, decides whether it may be edited,
' and writes the edited plan back to the database. Run reads the owning ACL, the framework flag
' and the status dates of VERTRAG_KOPF, and each of these can only tighten bolReadOnly.
' EnabledButtons switches between view mode and edit mode and is shared by Run, Bearbeiten,
' Speichern and Abbrechen. Saving walks each quantity row of gvMenge and matches plan rows of
' bgvPlan by ID_VERTRAG_MENGEN. It reuses or inserts VERTRAG_PLAN_MENGE records, deletes the
' leftovers and reloads. Run must come first, because the handlers read the fields it sets.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports ObraBex.ucComm
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class ucVertragLiefer_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns False and loads no grid when either delivery date is null. pIdVertragKopfByRef is
    ''' only read here, never assigned.
    ''' </summary>
    Public Function Run(ByRef pIdVertragKopfByRef As Integer, ptypKat As String, pReadOnly As Boolean) As Boolean

        Dim ExecOK As Boolean = False

        ' IdVertragKopf and bolReadOnly are the fields the later handlers read, so they must be
        ' set before any of them runs.
        IdVertragKopf = pIdVertragKopfByRef
        bolReadOnly = pReadOnly

        C_Loc.LoadFormStrings(Me, True)

        'LIEFERINTERVALL

        Call valuedata()

        ' The rights check runs only when the caller passed False, so it can force read-only but
        ' never lift a read-only the caller asked for.
        If bolReadOnly = False Then
            If C_Rights.IsNodeReadOnly("LIEFERPLAN_" & ptypKat) Then bolReadOnly = True
        End If

        ' Expects a row for IdVertragKopf. A null ID_ACL_ORG becomes 0, which the check below
        ' treats as having no owning ACL.
        Dim td As DataTable = C_Data.Table("SELECT ISNULL(ID_ACL_ORG,0) AS ID_ACL_ORG,IST_RAHMENVERTRAG FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf)
        IdAclOrg = CInt(td.Rows(0)("ID_ACL_ORG"))
        bolRahmenVertrag = CBool(td.Rows(0)("IST_RAHMENVERTRAG"))
        td = Nothing

        ' A framework contract owned by another ACL only locks the interval picker. For any other
        ' contract, a non-zero owner must list the current ACL in one of ID_ACL_0 to ID_ACL_4, or
        ' the view becomes read-only. With IdAclOrg = 0 the check is skipped.
        If bolRahmenVertrag AndAlso IdAclOrg <> C_SharedData.ID_ACL Then
            uchLieferintervall.ValueLock = True
        ElseIf IdAclOrg <> 0 And C_Data.Table("SELECT ID FROM ACL WHERE ID = " & IdAclOrg & " AND ( ID_ACL_0= " & C_SharedData.ID_ACL & " OR ID_ACL_1 = " & C_SharedData.ID_ACL & " OR ID_ACL_2 = " & C_SharedData.ID_ACL & " OR ID_ACL_3 = " & C_SharedData.ID_ACL & " OR ID_ACL_4 = " & C_SharedData.ID_ACL & " )").Rows.Count = 0 Then
            bolReadOnly = True
        End If

        Dim tb As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.DATUM_LIEFER_VON, VERTRAG_KOPF.DATUM_LIEFER_BIS,DATUM_FREIGABE, DATUM_ABGESCHLOSSEN, DATUM_GESPERRT FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
        ' Closed (2) takes precedence over released (1), which takes precedence over open (0). A
        ' released framework contract stays editable only for its owning ACL.
        If IsDBNull(tb.Rows(0)("DATUM_ABGESCHLOSSEN")) = False Then
            Status = 2
            bolReadOnly = True
        ElseIf IsDBNull(tb.Rows(0)("DATUM_FREIGABE")) = False Then
            Status = 1
            If bolRahmenVertrag AndAlso IdAclOrg <> C_SharedData.ID_ACL Then bolReadOnly = True
        Else
            Status = 0
        End If
        ' A lock date forces read-only whatever Status was set to.
        If IsDBNull(tb.Rows(0)("DATUM_GESPERRT")) = False Then bolReadOnly = True

        Dim bolResult As Boolean = True
        If IsDBNull(tb.Rows(0).Item("DATUM_LIEFER_VON")) Or IsDBNull(tb.Rows(0).Item("DATUM_LIEFER_BIS")) Then
            bolResult = False
        Else
            LIEFERZEIT_VON = CDate(tb.Rows(0).Item("DATUM_LIEFER_VON"))
            LIEFERZEIT_BIS = CDate(tb.Rows(0).Item("DATUM_LIEFER_BIS"))
        End If

        tb = Nothing

        If Not bolResult Then
            ' Shows the message, then leaves with ExecOK still False, so the grids are never
            ' filled.
            Meldung("FE-VT-02", ucMssgBoxTyp.Error, "", "")
            Exit Function
        End If

        ' The same check runs again after each save, before the grids are reloaded.
        Call CustPrufungBeforeSollmengenLieferplan(IdVertragKopf)

        ' Liefermenge
        Call RefreshMengeGrid()

        ' Liefermplan
        Call EnabledButtons(True)
        ' bolChange is set back to True only by a successful save.
        bolChange = False
        ' While IsEditing is True, GetData is skipped and EnabledButtons(False) leaves the control
        ' in edit mode.
        If Not IsEditing Then Call GetData()
        Call EnabledButtons(Not IsEditing)

        ExecOK = True
        Return ExecOK

    End Function

    ''' <summary>
    ''' Hides every footer menu item. All branches for column menu items also hide them, so the
    ''' column menu shows nothing. Other menu types are left unchanged.
    ''' </summary>
    Private Sub gvMain2_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMenge.PopupMenuShowing
        Select Case e.MenuType
            Case GridMenuType.Summary
                Dim Menu As GridViewFooterMenu = CType(e.Menu, GridViewFooterMenu)
                For i As Integer = 0 To Menu.Items.Count - 1
                    Menu.Items(i).Visible = False
                Next
            Case GridMenuType.Column
                Dim Menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
                For i As Integer = 0 To Menu.Items.Count - 1
                    Select Case Menu.Items(i).Tag
                        Case GridStringId.MenuColumnBestFit
                            Menu.Items(i).Visible = False
                        Case GridStringId.MenuColumnBestFitAllColumns
                            Menu.Items(i).Visible = False
                        Case Else
                            Menu.Items(i).Visible = False
                    End Select
                Next
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Fills the interval picker with six fixed entries, IDs 1 to 6, whose texts come from
    ''' ColString. The chosen ValueID is later written to PERIOD and passed to Conv_Monat_Jahr.
    ''' </summary>
    Private Sub valuedata()

        C_Comm.uchSQL(uchLieferintervall, "SELECT ID,NUMMER,LONG_ AS ""LONG"" FROM (SELECT 1 AS ID,'1' AS NUMMER, '" & ColString("888") & "' AS LONG_  UNION ALL SELECT 2 AS ID,'2' AS NUMMER, '" & ColString("889") & "'   AS LONG_  UNION ALL SELECT 3 AS ID,'3' AS NUMMER, '" & ColString("890") & "'       AS LONG_  UNION ALL SELECT 4 AS ID,'4' AS NUMMER, '" & ColString("891") & "'        AS LONG_  UNION ALL SELECT 5 AS ID,'5' AS NUMMER, '" & ColString("892") & "'        AS LONG_  UNION ALL SELECT 6 AS ID,'6' AS NUMMER, '" & ColString("2168") & "'          AS LONG_ ) A ")
    End Sub

    ''' <summary>
    ''' Value True means view mode and False means edit mode. The group box is enabled inversely,
    ''' and the edit button stays off while gvMenge is empty or the view is read-only.
    ''' </summary>
    Private Sub EnabledButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)

        bbiBearbeiten.Enabled = If(gvMenge.RowCount = 0 OrElse bolReadOnly, Not True, Value)
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value

        ' Special actions depend only on ownership of a framework contract, not on the mode.
        rpgSpecialAktionen.Visible = bolRahmenVertrag AndAlso IdAclOrg = C_SharedData.ID_ACL
        bbiAlle.Enabled = Not Value
        bbiDel.Enabled = Not Value

        bgvPlan.OptionsBehavior.Editable = Not Value
        bgvPlan.OptionsSelection.EnableAppearanceFocusedCell = Not Value
    End Sub

    ''' <summary>
    ''' Enters edit mode and opens the editor on the first row, starting at SOLL_COL0 when that
    ''' column exists.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnabledButtons(False)

        If Not bgvPlan.Columns("SOLL_COL0") Is Nothing Then bgvPlan.FocusedColumn = bgvPlan.Columns("SOLL_COL0")
        bgvPlan.FocusedRowHandle = bgvPlan.GetRowHandle(0)
        bgvPlan.Focus()
        bgvPlan.ShowEditor()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Commits the cell being edited so its value is read below; without this, the last typed
        ' value would not be saved.
        bgvPlan.CloseEditor()
        bgvPlan.UpdateCurrentRow()

        If Not C_Layout.RequiredCheckDX("", Me.gcMain) Then Exit Sub

        Dim strSql As String
        Dim ID_VERTRAG_PLAN_MENGE As Integer
        Dim LngIDVERTRAGPLAN As Integer = 0
        Dim strKanal As String = ""

        ' The interval is saved first, before the quantity rows are processed.
        strSql = "UPDATE VERTRAG_KOPF SET PERIOD = " & uchLieferintervall.ValueID & " WHERE ID = " & IdVertragKopf
        C_Data.ExecuteSQL(strSql)


        ' Each quantity row gets one VERTRAG_PLAN record. If none exists, midetor_VERTRAG_PLAN_INS
        ' creates one and returns its ID in the first cell.
        For i As Integer = 0 To gvMenge.DataRowCount - 1
            ID_VERTRAG_PLAN_MENGE = CInt(gvMenge.GetRowCellValue(gvMenge.GetRowHandle(i), "ID"))

            Dim tb As DataTable = C_Data.Table(" SELECT ID FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN = " & ID_VERTRAG_PLAN_MENGE)
            If tb.Rows.Count = 0 Then
                LngIDVERTRAGPLAN = CInt(C_Data.Table("midetor_VERTRAG_PLAN_INS", {C_Data.ParBindInt32("ID_MENGEN", ID_VERTRAG_PLAN_MENGE)}).Rows(0)(0))
            Else
                LngIDVERTRAGPLAN = CInt(tb.Rows(0)("ID"))
            End If
            tb = Nothing

            strSql = "SELECT ID FROM VERTRAG_PLAN_MENGE WHERE ID_VERTRAG_PLAN = " & LngIDVERTRAGPLAN
            ' A non-owner of a framework contract may reuse or delete only the records of its own
            ' ACL.
            If bolRahmenVertrag AndAlso IdAclOrg <> C_SharedData.ID_ACL Then strSql = strSql & " AND ID_ACL = " & C_SharedData.ID_ACL

            Dim tbp As DataTable = C_Data.Table(strSql)
            ' j is the index of the last reused tbp row, and -1 means none was reused yet.
            Dim j As Integer = -1
            For ii As Integer = 0 To bgvPlan.DataRowCount - 1
                ' Rows with an empty ID_VERTRAG_MENGEN are collected by their CHK box. This
                ' happens only on the first outer pass (i = 0), so each ID enters strKanal once,
                ' e.g. "5,7".
                If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), "ID_VERTRAG_MENGEN").ToString = "" Then
                    If bolRahmenVertrag AndAlso IdAclOrg = C_SharedData.ID_ACL AndAlso i = 0 Then
                        If CBool(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), "CHK")) Then
                            strKanal = strKanal & IIf(strKanal = "", "", ",") & bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), "ID")
                        End If
                    End If
                ElseIf bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), "ID_VERTRAG_MENGEN") = ID_VERTRAG_PLAN_MENGE Then
                    ' Each band named MENGE_COL* is one period, holding one IST and one SOLL
                    ' column.
                    For j_col As Integer = 0 To bgvPlan.Bands.Count - 1
                        If bgvPlan.Bands(j_col).Name.StartsWith("MENGE_COL") Then
                            Dim txtMengeSoll As String = ""
                            Dim txtMengeIst As String = ""
                            For ic As Integer = 0 To bgvPlan.Bands(j_col).Columns.Count - 1
                                If bgvPlan.Bands(j_col).Columns(ic).Name.StartsWith("IST_COL") Then
                                    txtMengeIst = bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), bgvPlan.Bands(j_col).Columns(ic)).ToString
                                ElseIf bgvPlan.Bands(j_col).Columns(ic).Name.StartsWith("SOLL_COL") Then
                                    txtMengeSoll = bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), bgvPlan.Bands(j_col).Columns(ic)).ToString
                                End If
                            Next
                            ' A period with both cells empty writes nothing and uses up no
                            ' existing record.
                            If Not txtMengeSoll = "" Or Not txtMengeIst = "" Then
                                Dim lngIDVertragPlanMenge As Long = 0
                                ' Existing IDs are reused in order, and a new record is inserted
                                ' once they run out. Example: tbp holds 3 IDs and 2 periods are
                                ' filled, so j ends at 1 and the loop below deletes the third
                                ' record.
                                If j < tbp.Rows.Count - 1 Then
                                    j = j + 1
                                    lngIDVertragPlanMenge = CLng(tbp.Rows(j)("ID"))
                                End If

                                If lngIDVertragPlanMenge = 0 Then
                                    lngIDVertragPlanMenge = CLng(C_Data.Table("midetor_VERTRAG_PLAN_MENGE_INS").Rows(0)(0))
                                End If

                                Dim iJahr, iMonat As Integer
                                ' Year and month come from the interval and the band caption. A
                                ' value of 0 is stored as NULL.
                                c_vertrag.Conv_Monat_Jahr(CInt(uchLieferintervall.ValueID), bgvPlan.Bands(j_col).Caption, iJahr, iMonat)

                                ' ID_ACL is taken from the plan row's own ID column.
                                strSql = "UPDATE VERTRAG_PLAN_MENGE SET ID_VERTRAG_PLAN = " & LngIDVERTRAGPLAN & ",ID_ACL = " & bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(ii), "ID") & "," &
                            "JAHR = " & IIf(iJahr = 0, "NULL", iJahr) & "," &
                            "MONAT = " & IIf(iMonat = 0, "NULL", iMonat) & "," &
                            "MENGE_SOLL = " & If(txtMengeSoll = "", " NULL ", SqlZahl(txtMengeSoll)) & ", " &
                            "MENGE_IST = " & If(txtMengeIst = "", " NULL ", SqlZahl(txtMengeIst)) & " " &
                             " WHERE ID = " & lngIDVertragPlanMenge
                                C_Data.Table(strSql)
                            End If
                        End If
                    Next
                End If
            Next

            ' Removes the existing records that no filled period reused.
            For ii As Integer = j + 1 To tbp.Rows.Count - 1
                strSql = "DELETE FROM VERTRAG_PLAN_MENGE WHERE ID = " & tbp.Rows(ii)("ID")
                C_Data.Table(strSql)
            Next
            tbp = Nothing
        Next

        ' Only the owner syncs VERTRAG_RAHMEN. An empty list deletes all rows of the contract.
        ' Otherwise one batch inserts the IDs that are missing and deletes the rows not in the
        ' list.
        If bolRahmenVertrag AndAlso IdAclOrg = C_SharedData.ID_ACL Then
            If strKanal = "" Then
                strSql = "DELETE FROM VERTRAG_RAHMEN WHERE ID_VERTRAG_KOPF = " & IdVertragKopf
            Else
                strSql = "INSERT INTO VERTRAG_RAHMEN (ID_VERTRAG_KOPF,ID_ACL) " &
                    "SELECT " & IdVertragKopf & ",A.ID FROM dbo.Split('" & strKanal & "') A LEFT JOIN VERTRAG_RAHMEN ON VERTRAG_RAHMEN.ID_ACL = A.ID AND VERTRAG_RAHMEN.ID_VERTRAG_KOPF = " & IdVertragKopf & " WHERE VERTRAG_RAHMEN.ID IS NULL" & vbNewLine &
                    "DELETE FROM VERTRAG_RAHMEN FROM VERTRAG_RAHMEN LEFT JOIN dbo.Split('" & strKanal & "') A ON A.ID = VERTRAG_RAHMEN.ID_ACL WHERE A.ID IS NULL AND VERTRAG_RAHMEN.ID_VERTRAG_KOPF = " & IdVertragKopf
            End If
            C_Data.ExecuteSQL(strSql)
        End If

        ' After writing, the control returns to view mode, re-runs the check and reloads both
        ' grids.
        c_vertrag.VERTRAG_KOPF_ANDERUNG((IdVertragKopf))
        bolChange = True
        Call EnabledButtons(True)

        Call CustPrufungBeforeSollmengenLieferplan(IdVertragKopf)

        ' Liefermenge
        Call RefreshMengeGrid()
        Call GetData()
    End Sub

    ''' <summary>
    ''' Parses the text in the current culture and formats it invariantly, so the SQL always gets a
    ''' dot as decimal separator. Example: "1,5" under German culture becomes "1.5". Text that is
    ''' not a number throws.
    ''' </summary>
    Private Shared Function SqlZahl(ByVal txt As String) As String
        Return Decimal.Parse(txt, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Cancelling discards edits by reloading from the database.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Call EnabledButtons(True)
        Call GetData()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A directly hosting XtraForm is closed. Otherwise the system command 61728 is posted to
        ' the window that hosts the widget document.
        If Not (Me.Parent Is Nothing) AndAlso TypeOf Me.Parent Is XtraForm Then
            CType(Me.Parent, XtraForm).Close()
        Else
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm,
                DirectCast(DirectCast(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
        End If
    End Sub

End Class
