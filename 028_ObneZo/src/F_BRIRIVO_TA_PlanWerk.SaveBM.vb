' Lets the user switch this planning form between view and edit mode, save edited "BM" rows to the
' database, arrange grid columns and handle closing. Editing starts in bbiBearbeiten_ItemClick
' through EnableButtons(False). SaveBM reads the "BM" table of dsSource, writes the changed
' remark, transporter and quantity with SQL, checks both harmonogram grids, then saves the mill
' and harmonogram grids. Edit mode is undone through EnableButtons(True) and RefreshGrids. Across
' the methods, bbiSpeichern.Enabled serves as the "edit in progress" flag, which the closing
' handler reads.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports vb = Microsoft.VisualBasic
Imports System.Math
Imports System.Globalization
Imports Azure.AI.OpenAI
Imports MidetorAI
Imports CalbeTra
Imports LanviVo
Imports CalneRio
Imports ValvaLia
Imports DorlaVex

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Members"

#End Region

#Region "ucn ValueChanged"
    Private Sub ucnBetriebTimeBis_ValueChanged() Handles ucnBetriebTimeBis.ValueChanged
        ' Hours above 24 are rejected. The field caption goes in braces as the message parameter,
        ' the value is cleared, and the handler leaves before any refresh.
        If c_format.to_decimal(ucnBetriebTimeBis.Value) > 24 Then
            C_MssgBox.Meldung("FE-GL-35" & "{" & ucnBetriebTimeBis.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            ucnBetriebTimeBis.Value = ""
            ucnBetriebTimeBis.Focus()
            Exit Sub
        End If

        ' The check runs only when both fields are filled, so clearing either field skips it.
        If ucnBetriebTimeVon.Value <> "" AndAlso ucnBetriebTimeBis.Value <> "" Then
            If CDec(ucnBetriebTimeVon.Value) >= CDec(ucnBetriebTimeBis.Value) Then
                C_MssgBox.Meldung("FE-G1-41" & "{" & ucnBetriebTimeBis.ValueCaption & "}" & "{" & ucnBetriebTimeVon.ValueCaption & "}", ucMssgBoxTyp.WARNING, "", "")
                ' When the start is not before the end, the start is moved to one hour before the
                ' end, but not below 0; end 6 with start 8 gives start 5.
                ucnBetriebTimeVon.Value = CStr(Max(0D, CDec(ucnBetriebTimeBis.Value) - 1))
            End If
        End If

        ' The harmonogram is rebuilt with the new hours even when the start was just corrected.
        ' The wait cursor covers the rebuild and the data source update.
        Call WaitCursor.Show(Me)
        RefreshGrid_Harmonogram()
        Call Actualize_DataSource("")
        Call WaitCursor.Close()
    End Sub
#End Region

#Region "Set GridDefaultOrderColumns"
    ''' <summary>
    ''' Hides every mill column, then shows the listed ones in list order. Each shown column gets
    ''' VisibleIndex equal to the current visible count, so it is added at the end. Names with no
    ''' column in the view are skipped, and unlisted columns stay hidden.
    ''' </summary>
    Private Sub SetDefColumnOrder_Mill()
        'Neue Spalten-Reihenfolge
        For c = 0 To gvMill.Columns.Count - 1
            gvMill.Columns(c).Visible = False
        Next

        Dim scd_List As New List(Of String)
        scd_List.AddRange(New String() {"T_HOLZSORTE_KURZ", "KURZ_NATIO",
                                        "TSM_HAG_FORD_KURZ",
                                        "ZIEL_VORGABE",
                                        "WAGGONS", "MENGE",
                                        "CALC_ZIEL",
                                        "TO_PLAN_LKW",
                                        "CALC_DISP_LKW",
                                        "TO_PLAN_WAGGON",
                                        "CALC_DISP_WAGGON",
                                        "CALC_ANKUNFT_WG",
                                        "CALC_MENGE",
                                        "CALC_SUM_DISP",
                                        "CALC_DISP_NO",
                                        "CALC_REST"
                                        })

        For c = 0 To scd_List.Count - 1
            If gvMill.Columns(scd_List(c)) IsNot Nothing Then
                gvMill.Columns(scd_List(c)).VisibleIndex = gvMill.VisibleColumns.Count
            End If
        Next

        gvMill.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Uses the same hide-then-append scheme for either harmonogram view. The view's name decides
    ''' the leading columns, and seven day columns always follow. Any other view gets only the day
    ''' columns.
    ''' </summary>
    Private Sub SetDefColumnOrder_Harm(ByVal pGv As GridView)
        'Neue Spalten-Reihenfolge
        For c = 0 To pGv.Columns.Count - 1
            pGv.Columns(c).Visible = False
        Next

        Dim scd_List As New List(Of String)

        ' Builds five sub-column names for one day. The letters run on across days: index 0 gives
        ' A to E with no suffix, and index 1 gives F to J followed by C_DAO.C_UL and "1".
        Dim GetColumnName = Function(pIndex As Integer) {CStr(C_DAO.C_CALC & C_DAO.C_UL & C_DAO.C_SOLL & C_DAO.C_UL & C_DAO.C_DAY & C_DAO.C_UL & C_DAO.C_MO00 & C_DAO.C_UL & Chr(65 + (pIndex * 5))) + If(pIndex <> 0, C_DAO.C_UL & pIndex, ""),
                                                                         CStr(C_DAO.C_CALC & C_DAO.C_UL & C_DAO.C_SOLL & C_DAO.C_UL & C_DAO.C_DAY & C_DAO.C_UL & C_DAO.C_MO06 & C_DAO.C_UL & Chr(66 + (pIndex * 5))) + If(pIndex <> 0, C_DAO.C_UL & pIndex, ""),
                                                                         CStr(C_DAO.C_CALC & C_DAO.C_UL & C_DAO.C_SOLL & C_DAO.C_UL & C_DAO.C_DAY & C_DAO.C_UL & C_DAO.C_MO12 & C_DAO.C_UL & Chr(67 + (pIndex * 5))) + If(pIndex <> 0, C_DAO.C_UL & pIndex, ""),
                                                                         CStr(C_DAO.C_CALC & C_DAO.C_UL & C_DAO.C_SOLL & C_DAO.C_UL & C_DAO.C_DAY & C_DAO.C_UL & C_DAO.C_MO18 & C_DAO.C_UL & Chr(68 + (pIndex * 5))) + If(pIndex <> 0, C_DAO.C_UL & pIndex, ""),
                                                                         CStr(C_DAO.C_CALC & C_DAO.C_UL & C_DAO.C_SOLL & C_DAO.C_UL & C_DAO.C_DAY & C_DAO.C_UL & C_DAO.C_MO24 & C_DAO.C_UL & Chr(69 + (pIndex * 5))) + If(pIndex <> 0, C_DAO.C_UL & pIndex, "")}

        ' The views are matched by Name, not by reference. Only gvHarm shows the address short
        ' name first.
        If pGv.Name = gvHarm.Name Then
            scd_List.AddRange(New String() {"ADR_KURZBEZEICHNUNG",
                                         "TSM_HAG_FORD_KURZ",
                                         "VALUE_SUM"
                                })
        ElseIf pGv.Name = gvHarmPercent.Name Then
            scd_List.AddRange(New String() {"TSM_HAG_FORD_KURZ",
                                         "VALUE_SUM"
                                    })
        End If

        scd_List.Add("CALC_SOLL_DAY_0")
        ' When the expand toggle is on, each day column is followed by its five sub-columns, so
        ' day 0 is followed by its A to E columns.
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(0))
        scd_List.Add("CALC_SOLL_DAY_1")
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(1))
        scd_List.Add("CALC_SOLL_DAY_2")
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(2))
        scd_List.Add("CALC_SOLL_DAY_3")
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(3))
        scd_List.Add("CALC_SOLL_DAY_4")
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(4))
        scd_List.Add("CALC_SOLL_DAY_5")
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(5))
        scd_List.Add("CALC_SOLL_DAY_6")
        If btgsColHarmExpand.Checked Then scd_List.AddRange(GetColumnName(6))

        For c = 0 To scd_List.Count - 1
            If pGv.Columns(scd_List(c)) IsNot Nothing Then
                pGv.Columns(scd_List(c)).VisibleIndex = pGv.VisibleColumns.Count
                ' The 75 minimum keeps the day columns from being squeezed when best fit runs
                ' below.
                pGv.Columns(scd_List(c)).MinWidth = 75
            End If
        Next

        pGv.BestFitColumns(True)
    End Sub
#End Region

#Region "Form"
    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Save being enabled means an edit is open. "Yes" runs the save, and if Save stays enabled
    ''' afterwards (SaveBM left early on a failed check), closing is cancelled. "No" discards the
    ''' edit through the cancel button, and "Cancel" keeps the form open.
    ''' </summary>
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Sicherungs-meldungen, or "Exit" falls bereits verlassen
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vb.MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then 'when Save NOT done
                        e.Cancel = True
                        Exit Sub
                    End If

                Case vb.MsgBoxResult.No
                    bbiAbbrechen.PerformClick()

                Case vb.MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The expand toggle is stored per user, presumably so it can be restored next time.
        c_LetzteWerte.setBitUser("BRIRIVO_TA_WERK_EXPAND", btgsColHarmExpand.Checked, C_SharedData.ID_User)

        'Filter entfernen
        gvVertrag.ClearColumnsFilter()
        gvVertrag.FindFilterText = ""

        ' The form position and the layouts of the two listed grids are saved before the MDI
        ' close.
        Call C_Position.SaveFormDX(Me, {gcVertrag, gcMill})
        Call c_mdi.MDIFormClose(Me.Handle, True, 0)
    End Sub
#End Region

#Region "Save BM"
    ''' <summary>
    ''' Enters edit mode. Rows with no period get the chosen delivery interval, because SaveBM
    ''' converts DATUM_PERIOD with Convert.ToDateTime, which fails on DBNull.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)

        Dim dtBM As DataTable = dsSource.Tables("BM")

        For c = 0 To dtBM.Rows.Count - 1
            If IsDBNull(dtBM.Rows(c)("DATUM_PERIOD")) Then
                dtBM.Rows(c)("DATUM_PERIOD") = beiLieferInterval.EditValue
            End If
        Next

        gvVertrag.RefreshData()
    End Sub

    Private Sub SaveBM()
        bolRun = True

        ' Closing the editors commits any half-typed cell into the data rows before they are read.
        gvHarm.CloseEditor()
        gvHarmPercent.CloseEditor()

        If gvHarm.DataRowCount > 0 Then
            ' The required-field check applies only when the harmonogram has rows; a failure
            ' leaves the form in edit mode.
            If Not C_Layout.RequiredCheckDX("", gcControlsHS) Then Exit Sub
        End If

        ' dTransport is rebuilt on every save and keyed by BM ID, so a duplicate ID would make Add
        ' throw. The array holds quantity, pieces, transporter ID, wood-sort ID and the period as
        ' milliseconds since 1970-01-01; 1970-01-02 gives 86400000.
        dTransport.Clear()
        Dim ChangeString As String = ""

        Dim dtBM As DataTable = dsSource.Tables("BM")
        For cBM = 0 To dtBM.Rows.Count - 1
            ' ChangeString gathers the SET clauses for the FREE table and starts empty for each
            ' row.
            ChangeString = ""
            Dim intID As Integer = CInt(dtBM.Rows(cBM)("ID"))

            dTransport.Add(CInt(dtBM.Rows(cBM)("ID")), {c_format.to_decimal(dtBM.Rows(cBM)("VALUE_MENGE").ToString),
                                                              c_format.to_decimal(dtBM.Rows(cBM)("VALUE_STK").ToString),
                                                              c_format.to_decimal(dtBM.Rows(cBM)("VALUE_ID_ADR_TRANSPORTER").ToString),
                                                              c_format.to_decimal(dtBM.Rows(cBM)("ID_T_HOLZSORTE").ToString),
                                                              c_format.to_decimal(Convert.ToDateTime(dtBM.Rows(cBM)("DATUM_PERIOD")).Subtract(New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds.ToString)
                                                      })

            '##########################################
            'Bemerkung
            If Not IsDBNull(dtBM.Rows(cBM)("IS_CHANGED_BEMERKUNG")) Then
                If CBool(dtBM.Rows(cBM)("IS_CHANGED_BEMERKUNG")) Then
                    ' The remark goes straight to BEREITSMELDUNG. Empty text becomes NULL and
                    ' single quotes are doubled, so O'Neil is written as 'O''Neil'. The leading
                    ' "0" before the ID still compares numerically: ID=042 matches 42.
                    C_DATA.ExecuteSQL("UPDATE BEREITSMELDUNG SET  BEMERKUNG =" &
                                      If(dtBM.Rows(cBM)("BEMERKUNG").ToString = "", " null", "'" & Replace(dtBM.Rows(cBM)("BEMERKUNG").ToString, "'", "''") & "'") &
                                      " WHERE ID=0" & intID.ToString(CultureInfo.InvariantCulture))
                End If
            End If

            '##########################################
            'Transport
            If Not IsDBNull(dtBM.Rows(cBM)("IS_CHANGED_ID_ADR_TRANSPORTER")) Then
                If CBool(dtBM.Rows(cBM)("IS_CHANGED_ID_ADR_TRANSPORTER")) Then
                    ' The transporter's short name is looked up in ADR by ID and stored in
                    ' FREITEXT1. The ID is truncated first, so 12.7 looks up 12.
                    ChangeString += If(ChangeString = "", "", ",") & "  FREITEXT1 = ( SELECT TOP 1 ADR.KURZBEZEICHNUNG" &
                                " FROM ADR WHERE ADR.ID=0" & Decimal.Truncate(c_format.to_decimal(dtBM.Rows(cBM)("VALUE_ID_ADR_TRANSPORTER").ToString)).ToString(CultureInfo.InvariantCulture) & " )  "
                End If
            End If

            '##########################################
            'MENGE vorgabe
            If Not IsDBNull(dtBM.Rows(cBM)("IS_CHANGED_MENGE")) Then
                If CBool(dtBM.Rows(cBM)("IS_CHANGED_MENGE")) Then
                    ' The invariant culture makes the decimal point a dot, so 12,5 typed in a
                    ' German culture is written as 12.5. An empty quantity becomes NULL.
                    ChangeString += If(ChangeString = "", "", ",") & "  FREINUM1 =" & If(dtBM.Rows(cBM)("VALUE_MENGE").ToString = "", " null", c_format.to_decimal(dtBM.Rows(cBM)("VALUE_MENGE").ToString).ToString(CultureInfo.InvariantCulture))
                End If
            End If


            ' The FREE row may not exist yet. The insert adds it only when the left join finds
            ' none, so repeated saves never duplicate it, and the update that follows always has a
            ' row to change.
            If ChangeString <> "" Then
                '##########################################
                'INSERT RECORD IF NO "xyz-FREE" Record submitted
                'STUPID-BODY because of "ONE-to-ZERO / ONE" RELATION in SQL-SERVER
                C_DATA.ExecuteSQL("INSERT INTO BEREITSMELDUNG_FREE (ID_BEREITSMELDUNG) 
                           SELECT T.ID 
                           FROM BEREITSMELDUNG T 
                           LEFT JOIN BEREITSMELDUNG_FREE F ON F.ID_BEREITSMELDUNG = T.ID 
                           WHERE F.ID_BEREITSMELDUNG IS  NULL AND T.ID = 0" & intID.ToString(CultureInfo.InvariantCulture)
                                 )

                C_DATA.ExecuteSQL("UPDATE BEREITSMELDUNG_FREE SET " & ChangeString & " WHERE ID_BEREITSMELDUNG=0" & intID.ToString(CultureInfo.InvariantCulture))
            End If
        Next
        dtBM = Nothing

        ' The harmonogram checks run after the BM statements above are already executed. A failed
        ' check therefore keeps those changes but exits before EnableButtons(True), so the form
        ' stays in edit mode.
        If uchHS.ValueID <> "" Then 'Harmonogram
            For c As Integer = 0 To gvHarmPercent.RowCount - 1

                ' The visible index is turned into a row handle, and handles with no data row
                ' (group rows) are skipped.
                Dim intRow As Integer = gvHarmPercent.GetRowHandle(c)
                If gvHarmPercent.GetDataRow(intRow) Is Nothing Then Continue For
                If Not ValidRow_HarmPercent(intRow) Then
                    C_MssgBox.Meldung("FE-G1-39" & "{" & gcControlsHarm.Text & " - Wochenaufteilung" & vbNewLine & "}", ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If
            Next

            For c As Integer = 0 To gvHarm.RowCount - 1

                Dim intRow As Integer = gvHarm.GetRowHandle(c)
                If gvHarm.GetDataRow(intRow) Is Nothing Then Continue For
                If Not ValidRow_HarmData(intRow) Then
                    C_MssgBox.Meldung("FE-G1-39" & "{" & gcControlsHarm.Text & vbNewLine & "}", ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If
            Next

            ' Runs only when both grids passed every row check: the mill grid is saved first, then
            ' the harmonogram.
            SaveGrid_Mill()
            SaveGrid_Harm()
        End If

        ' Leaves edit mode and reloads every grid.
        Call EnableButtons(True)
        Call RefreshGrids()
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        SaveBM()
    End Sub

    ''' <summary>
    ''' Leaves edit mode and rebuilds the grids without writing anything.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Call EnableButtons(True)
        Call RefreshGrids()
    End Sub

#End Region

#Region "EnableButtons"
    ''' <summary>
    ''' pValue True means view mode and False means edit mode. Save, cancel, "dispatched" and the
    ''' check buttons take the opposite state. bolReadOnly keeps editing off in both modes, and the
    ''' copy and standard buttons follow bbiBearbeiten.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        beiFilterTransportMittel.Enabled = pValue
        beiFilterHolzart.Enabled = pValue
        beiFilteriFrachter.Enabled = pValue
        beiLieferInterval.Enabled = pValue

        bbiBearbeiten.Enabled = If(bolReadOnly, False, pValue)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiAktualisieren.Enabled = pValue
        bbiBmKopy.Enabled = bbiBearbeiten.Enabled
        bbiDisponiert.Enabled = Not pValue
        bbiCheckAll.Enabled = Not pValue
        bbiCheckNone.Enabled = Not pValue
        bbiHarmCopyWeek.Enabled = bbiBearbeiten.Enabled
        bbiHarmCopyLastWeek.Enabled = bbiBearbeiten.Enabled
        bbiHarmStandart.Enabled = bbiBearbeiten.Enabled

        ' The HS selector locks during an edit, while the hour and timeslot fields unlock only
        ' then. Both are keyed to bbiSpeichern, which was set just above.
        uchHS.ValueLock = bbiSpeichern.Enabled
        ucnBetriebTimeVon.ValueLock = Not bbiSpeichern.Enabled
        ucnBetriebTimeBis.ValueLock = Not bbiSpeichern.Enabled
        ucnTimeslot.ValueLock = Not bbiSpeichern.Enabled

        Call EnableButtonsBririvoAssistent(bbiBearbeiten.Enabled)

        bbiClose.Enabled = pValue

        ' The grids are editable only in edit mode. The contract grid allows filtering, grouping
        ' and sorting only in view mode, so the rows cannot be rearranged while being edited.
        gvVertrag.OptionsBehavior.Editable = Not pValue
        gvHarm.OptionsBehavior.Editable = Not pValue
        gvHarmPercent.OptionsBehavior.Editable = Not pValue
        gvMill.OptionsBehavior.Editable = Not pValue
        gvVertrag.OptionsMenu.EnableColumnMenu = pValue         'Allow Filtering
        gvVertrag.OptionsCustomization.AllowFilter = pValue     'Allow Filtering
        gvVertrag.OptionsCustomization.AllowGroup = pValue      'Allow Grouping
        gvVertrag.OptionsCustomization.AllowSort = pValue       'Allow Sorting
        gvVertrag.OptionsMenu.EnableGroupPanelMenu = pValue
        gvVertrag.OptionsView.ShowGroupPanel = pValue

        ' Ribbon visibility is reapplied after the enabled states change.
        C_Menu.SetRibbonObjectVisibility(rc)
    End Sub

    Private Sub EnableButtonsBririvoAssistent(ByVal Value As Boolean)
        bbiTAAssistent.Enabled = Value
        bbiANAssistent.Enabled = Value
        bbiAutoAssistent.Enabled = Value
    End Sub

#End Region

#Region "FormatDatePicker"
    ''' <summary>
    ''' "WW" shows dates as year and week ("yy-ww" or "yyyy-ww" when useShort is off) through
    ''' DateWeekFormatter. Any other type switches to a year-view calendar with the "Y" mask, which
    ''' also serves as the display format.
    ''' </summary>
    Private Sub FormatDatePicker(ByVal pTyp As String, ByVal useShort As Boolean, ByVal rep As RepositoryItemDateEdit)
        rep.VistaCalendarViewStyle = Nothing
        rep.Mask.UseMaskAsDisplayFormat = False
        rep.Mask.EditMask = "d"

        rep.ShowWeekNumbers = True
        If pTyp = "WW" Then
            rep.DisplayFormat.Format = New DateWeekFormatter
            rep.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            If useShort Then rep.DisplayFormat.FormatString = "yy-ww" Else rep.DisplayFormat.FormatString = "yyyy-ww"
        Else
            rep.Mask.EditMask = "Y"
            rep.Mask.UseMaskAsDisplayFormat = True
            rep.VistaCalendarViewStyle = DevExpress.XtraEditors.VistaCalendarViewStyle.YearView
        End If
    End Sub
#End Region

#Region "Refresh"
    ''' <summary>
    ''' Rebuilds the TA, mill and harmonogram grids in that order, then updates the data source once
    ''' at the end.
    ''' </summary>
    Private Sub RefreshGrids()

        Call RefreshGrid_TA()
        Call RefreshGrid_Mill()
        Call RefreshGrid_Harmonogram()

        Call Actualize_DataSource("")

        'Damit alle Detail-Eintraege eine Master-Zeile "ohne P;arent" erhalten
        gvVertrag.BeginUpdate()
        ' Expanding and then collapsing each master row sits between BeginUpdate and EndUpdate, so
        ' the view repaints once rather than twice per row.
        For c = 0 To gvVertrag.RowCount - 1
            gvVertrag.SetMasterRowExpanded(c, True)
            gvVertrag.SetMasterRowExpanded(c, False)
        Next
        gvVertrag.EndUpdate()
        gvVertrag.Tag = False
    End Sub

#End Region

End Class
