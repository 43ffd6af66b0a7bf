' Runs a modal dialog for yearly target-hour headers: one grid lists header rows (year,
' organisation unit, working days, total and average hours), and a second tab shows a day-by-month
' hour sheet for the focused header. Run prepares localization, the organisation dropdown and both
' grids, then blocks in ShowDialog and returns bolChanged when the dialog closes. Focusing a
' header row copies its values into the header editors, refreshes the tab caption and rebuilds the
' hour sheet as 31 day rows by 12 month bands, then fills holidays and weekends for that year.
' EnableButtons switches between browse mode (True) and edit mode (False). While editing, leaving
' the focused header row and switching to other tabs are both blocked.
Imports DevExpress.XtraBars.Ribbon
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports MidetorNGgen
Imports DevExpress.Utils
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_KLR_SollStunden
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIdKopf selects a header row after loading, and 0 means start with a new entry. pReadOnly
    ''' hides no buttons but keeps new, edit and delete disabled.
    ''' </summary>
    Public Function Run(ByVal pIdKopf As Integer, ByVal pReadOnly As Boolean) As Boolean
        ' --- Init
        bolReadOnly = pReadOnly

        ' --- Grid Memory
        gvMem = New C_GridView_Menu(gvSollJahr)

        ' --- Localization
        C_Loc.LoadFormStrings(Me, True)
        ' The string IDs loaded here are used below as captions: 1658 for hours and the tab title,
        ' 4199 for the weekday name, 4424 for the day number, and 4422 and 4423 as summary labels.
        Collstring = C_Loc.LoadColString(2, "1658,4199,4421,4422,4423,4424,4666,4667,2868", "")

        ' --- Custom Action for Replication
        Dim clsF As New C_FormAction(Me)
        ' Must run after the form strings are loaded and before ShowDialog, so the menu exists
        ' when the form appears.
        clsF.InitCustomActionMenu()


        ' --- Value --> DropDownBöx
        ValueData()

        ' --- Grid refresh
        RefreshGrid_Stunden(0)
        ' The hour sheet is first built empty for the current year. RefreshGrid then loads the
        ' headers, and focusing a row raises FocusedRowChanged, which rebuilds the sheet for that
        ' header.
        RefreshGrid(pIdKopf)

        ' --- Set Caption
        SetTabCaption()

        ' --- Enable/Disable
        EnableButtons(True)

        ' --- Neuer Eintrag, wenn leer beim Start
        If pIdKopf = 0 Then AddHandler Me.Shown, AddressOf nm

        ' --- Read/Save Position
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcSollJahr})

        ' --- Set Form as dialog
        Me.ShowDialog()

        ' --- return Datamodified
        Return bolChanged
    End Function

    ' ###########################################################################################
    ' ### Enable Buttons
    ' ###########################################################################################
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' --- Grops
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsKopf)

        ' --- Toolbars
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' pValue True means browse mode and False means edit mode. New, edit and delete need
        ' browse mode and a writable form, while save and cancel are only enabled during editing.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue
        ' Close is enabled only in browse mode. gvSollJahr_BeforeLeaveRow reads this flag to block
        ' row changes while editing.
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        ' --- Grid / Sortierung
        gvMem.SetValue(pValue)

        ' ### Additional
        ' --- Detail Danger
        bbiNeu.Visibility = If(Me.xtcMain.SelectedTabPage.Name = Me.xtpKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        ' New and delete are shown only on the header tab, and hour prefill only on the hours tab.
        ' Visibility depends on the selected page, so xtcMain_Click calls this again after a tab
        ' change.
        bbiLoschen.Visibility = If(Me.xtcMain.SelectedTabPage.Name = Me.xtpKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' --- Details Stunden
        bbiStundenVorfullen.Visibility = If(Me.xtcMain.SelectedTabPage.Name = Me.xtpStunden.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        ' Prefill and new-with-copy follow the edit button, so they inherit both the read-only
        ' flag and browse mode.
        bbiStundenVorfullen.Enabled = bbiBearbeiten.Enabled

        ' --- Neue Amposten und Kopie
        bbiNeuUndKopie.Visibility = If(Me.xtcMain.SelectedTabPage.Name = Me.xtpKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiNeuUndKopie.Enabled = bbiBearbeiten.Enabled

        ' --- Readlony in Edit
        bgvStunden.OptionsBehavior.Editable = bbiSpeichern.Enabled

        ' Every page except the selected one is enabled in browse mode and disabled in edit mode,
        ' which keeps the user on the page being edited.
        For intC As Integer = 0 To xtcMain.TabPages.Count - 1
            If xtcMain.SelectedTabPageIndex <> intC Then
                xtcMain.TabPages.Item(intC).PageEnabled = pValue
            End If
        Next intC


        ' --- Focus
        If pValue Then gvSollJahr.Focus()

    End Sub
    ''' <summary>
    ''' Fills the organisation dropdown from the ACL user query before any header row is copied into
    ''' it.
    ''' </summary>
    Private Sub ValueData()

        C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(True))
    End Sub

    Private Sub RefreshGrid_Stunden(ByVal pIdSollStundenKopf As Integer)

        ' --- Get Year
        Dim intYear As Integer = Now.Year
        ' The id is appended after a literal 0, so 57 becomes "=057", still the number 57. When no
        ' header row is returned, intYear keeps the current year.
        Dim dtKopf As DataTable = DorlaVex.C_Data.Table("SELECT SK.ID , SK.JAHR FROM SOLLSTUNDEN_KOPF SK  WHERE SK.ID =0" & pIdSollStundenKopf)
        If dtKopf.Rows.Count > 0 Then
            ' The string "0" & JAHR is converted implicitly to Integer, e.g. "02024" becomes 2024.
            intYear = "0" & dtKopf.Rows(0).Item("JAHR").ToString
        End If

        dtKopf = Nothing


        ' --- Create Stunden Table
        Dim dtStunden As New DataTable
        dtStunden.Columns.Add("ID", GetType(Integer))
        dtStunden.Columns.Add("TAG_NR", GetType(Integer))
        ' Each month gets a pair of columns, weekday name and hours, giving 24 columns plus ID and
        ' TAG_NR.
        For i As Integer = 1 To 12
            dtStunden.Columns.Add("TAG_NAME_" & i, GetType(String))
            dtStunden.Columns.Add("TAG_STUNDEN_" & i, GetType(Decimal))
        Next i

        ' --- Populate Table
        If pIdSollStundenKopf > 0 Then

            ' --- Get All Query Result for Stunden Kopf und build the table
            Dim dtSollStunden As DataTable = DorlaVex.C_Data.Table("SELECT MONAT, TAG, STUNDEN from SOLLSTUNDEN where ID_SOLLSTUNDEN_KOPF =0" & pIdSollStundenKopf)

            ' --- FUnc to recover NN value
            Dim q = New Func(Of Integer, Integer, Object)(
               Function(CMon As Integer, CDay As Integer)
                   ' The first row matching month and day wins. If the day has no SOLLSTUNDEN row,
                   ' DBNull is returned.
                   Dim ftwObj As Object = DBNull.Value
                   Dim ftwRow As DataRow

                   ' ---- Loop table, check for row
                   For Each ftwRow In dtSollStunden.Rows
                       ' This is a linear scan of all detail rows for every cell, i.e. 31 × 12
                       ' lookups per rebuild.
                       If CMon = CInt(ftwRow.Item("MONAT")) And CDay = CInt(ftwRow.Item("TAG")) Then
                           ftwObj = ftwRow.Item("STUNDEN")
                           Exit For
                       End If
                   Next ftwRow
                   Return ftwObj
               End Function
            )


            ' --- Add Row
            For i1 As Integer = 1 To 31
                ' Day number i1 serves as both the visible day and the row ID, so row 1 is the
                ' first of every month.
                Dim df1_day As Integer = i1
                Dim dr1 As DataRow = dtStunden.NewRow
                dr1.Item("TAG_NR") = df1_day
                dr1.Item("ID") = df1_day

                For i2 As Integer = 1 To 12
                    ' Example for 2023: February has 28 days, so rows 29–31 get an empty weekday
                    ' name and their February hours stay null.
                    Dim df2_day As Integer = System.DateTime.DaysInMonth(intYear, i2)
                    If df1_day <= df2_day Then
                        ' --- Read Value
                        Dim df3_date As Date = New Date(intYear, i2, df1_day)
                        ' "ddd" gives the abbreviated weekday name in the current culture.
                        dr1.Item("TAG_NAME_" & i2) = df3_date.ToString("ddd")
                        dr1.Item("TAG_STUNDEN_" & i2) = q.Invoke(i2, df1_day)
                    Else
                        dr1.Item("TAG_NAME_" & i2) = ""
                    End If
                Next i2
                dtStunden.Rows.Add(dr1)
            Next i1
        End If

        ' --- Assign Grid to Table
        gcStunden.BeginUpdate()
        ' Bands and columns are cleared before the new DataSource is assigned, so PopulateColumns
        ' recreates exactly one column per DataTable column on every call.
        bgvStunden.Bands.Clear()
        bgvStunden.Columns.Clear()
        gcStunden.DataSource = dtStunden
        bgvStunden.PopulateColumns()


        ' --- Add TAG Band
        Dim BN As GridBand = bgvStunden.Bands.AddBand(" ")
        ' The day band is fixed on the left, so day numbers stay visible while scrolling across
        ' the twelve months.
        BN.Fixed = FixedStyle.Left
        BN.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        BN.Name = "DAY"

        ' --- Add Bands for Monat
        For i1 As Integer = 1 To 12
            ' The band caption is the full month name of the first of that month in the current
            ' culture. Name MONAT_n is what the column loop looks bands up by, and Tag keeps the
            ' month number.
            Dim _DT As New Date(intYear, i1, 1)
            Dim bnm As GridBand = bgvStunden.Bands.AddBand(_DT.ToString("MMMM"))
            bnm.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            bnm.Name = "MONAT_" & i1
            bnm.Tag = i1
        Next

        ' --- Set Columns Properties
        For intC As Integer = 0 To bgvStunden.Columns.Count - 1

            ' --- Read Str Field
            Dim strField As String = bgvStunden.Columns(intC).FieldName

            ' --- Set Column Properties
            With bgvStunden.Columns(intC)

                ' --- Default, Visible
                .Visible = True
                ' --- Set Column Name
                .Name = strField

                ' --- Disable Moving of Columns, Disable Show/Hide
                .OptionsColumn.AllowMove = False
                .OptionsColumn.AllowShowHide = False

                ' --- Read only except for Hours
                If Not strField.StartsWith("TAG_STUNDEN_") Then
                    ' Every column except the hour columns is disabled for editing, so only the
                    ' hours can be typed into.
                    C_GridDX.ColumnDisabled(bgvStunden.Columns(strField))
                End If

            End With


            ' --- Assign Formatting to Columns
            Select Case strField

                Case "ID"
                    ' --- ID
                    bgvStunden.Columns(intC).Visible = False
                    bgvStunden.Columns(intC).OptionsColumn.ShowInCustomizationForm = False
                    bgvStunden.Columns(intC).OwnerBand = BN


                Case "TAG_NR"
                    ' --- tag_nr
                    bgvStunden.Columns(intC).Caption = Collstring.Item("4424")
                    bgvStunden.Columns(intC).OwnerBand = BN

                Case Else
                    If strField.StartsWith("TAG_STUNDEN_") Then
                        ' --- Hoours
                        C_GridDX.gvColumnFormat(bgvStunden.Columns(intC), "0.0")
                        bgvStunden.Columns(intC).Caption = Collstring.Item("1658")

                        ' Looks the band up by the name "MONAT_" plus getMonthByColumn's result,
                        ' which must match a name assigned at band creation.
                        bgvStunden.Columns(intC).OwnerBand = bgvStunden.Bands("MONAT_" & getMonthByColumn(strField))

                        ' ---Format
                        Dim rpi = C_GridDX.FormatColNum("#0.0")
                        bgvStunden.Columns(intC).ColumnEdit = rpi

                        ' ---SumColumn
                        bgvStunden.Columns(intC).Summary.Add(New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, strField, Collstring.Item("4422") & ": {0:n1}"))

                        ' --- ColumnFit
                        bgvStunden.Columns(intC).BestFit()

                    ElseIf strField.StartsWith("TAG_NAME_") Then
                        ' --- TAG_NAME
                        C_GridDX.ColumnReadOnly(bgvStunden.Columns(strField))
                        bgvStunden.Columns(intC).Caption = Collstring.Item("4199")

                        bgvStunden.Columns(intC).OwnerBand = bgvStunden.Bands("MONAT_" & getMonthByColumn(strField))

                        ' --- SumColumn
                        bgvStunden.Columns(intC).Summary.Add(New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Custom, strField, Collstring.Item("4423") & ": {0:n0}"))

                        ' --- ColumnFit
                        bgvStunden.Columns(intC).BestFit()

                    Else
                        ' --- Hidden
                        bgvStunden.Columns(intC).OptionsColumn.ShowInCustomizationForm = False
                        bgvStunden.Columns(intC).Visible = False

                    End If
            End Select

        Next intC

        ' --- Release
        gcStunden.EndUpdate()


        ' --- Fill Holiday
        Fill_Holiday(intYear)

        ' --- Fill Wekned
        Fill_Weekned(intYear)

    End Sub


    ' ###########################################################################################
    ' ### Refresh Grid
    ' ###########################################################################################
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        ' --- Assing Data Table to Grid
        Dim strACL_USER As String = Mid(C_Selection.ACL_ORG("SOLLSTUNDEN_KOPF", C_SharedData.ID_ACL), 6)

        ' The ACL condition, minus its first five characters from Mid(…, 6), is placed directly
        ' after WHERE. AVG_STD is total hours divided by ARBEITSTAGE, e.g. 1680 / 210 = 8.0, and
        ' is 0 when working days are null or 0. A header without SOLLSTUNDEN rows gets a null
        ' TOTAL_STD from the LEFT JOIN.
        Dim strSQL As String = String.Format("SELECT SOLLSTUNDEN_KOPF.ID
            ,SOLLSTUNDEN_KOPF.JAHR 
            ,SOLLSTUNDEN_KOPF.ID_ACL_ORG , ACL_ORG.KURZ ACL_ORG_KURZ, ACL_ORG.LANG ACL_ORG_LANG
            ,SOLLSTUNDEN_KOPF.ARBEITSTAGE, TOTAL.TOTAL_STD
            , convert( numeric(4,1) , CASE WHEN ISNULL(SOLLSTUNDEN_KOPF.ARBEITSTAGE, 0) = 0 THEN 0 ELSE TOTAL.TOTAL_STD / SOLLSTUNDEN_KOPF.ARBEITSTAGE END) AVG_STD
            FROM SOLLSTUNDEN_KOPF
            LEFT JOIN ACL  ACL_ORG ON ACL_ORG.ID = SOLLSTUNDEN_KOPF.ID_ACL_ORG
            LEFT JOIN ( select SUM(STUNDEN) TOTAL_STD ,ID_SOLLSTUNDEN_KOPF FROM SOLLSTUNDEN GROUP BY ID_SOLLSTUNDEN_KOPF ) TOTAL on TOTAL.ID_SOLLSTUNDEN_KOPF = SOLLSTUNDEN_KOPF.ID 
            WHERE {0}
            ORDER BY SOLLSTUNDEN_KOPF.JAHR DESC, ACL_ORG.KURZ", strACL_USER) & ""

        gcSollJahr.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvSollJahr
            For intC As Integer = 0 To .Columns.Count - 1
                ' --- Read Str Field
                Dim strField As String = .Columns(intC).FieldName


                ' --- Set Colimn Properties
                Select Case strField
                    ' Grid captions reuse the captions of the matching header editors. Every other
                    ' column, including ID and ID_ACL_ORG, is hidden and not editable.
                    Case "JAHR"
                        .Columns(intC).Caption = ucnJahr.ValueCaption

                    Case "ACL_ORG_KURZ"
                        .Columns(intC).Caption = uchACLOrg.ValueCaption
                    Case "TOTAL_STD"
                        .Columns(intC).Caption = ucnStundenTotal.ValueCaption
                    Case "ARBEITSTAGE"
                        .Columns(intC).Caption = ucnArbeitstage.ValueCaption
                    Case "AVG_STD"
                        .Columns(intC).Caption = ucnStundenAvg.ValueCaption
                    Case Else
                        .Columns(intC).OptionsColumn.AllowEdit = False
                        .Columns(intC).Visible = False

                End Select
            Next intC
        End With

        ' Forces the columns to exist before the ID column is searched below.
        gcSollJahr.ForceInitialize()
        gvSollJahr.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' --- Select Row by ID
            Dim fru As Integer = gvSollJahr.LocateByDisplayText(Nothing, gvSollJahr.Columns("ID"), pSelID)
            ' LocateByDisplayText compares the ID column's display text. Integer.MinValue means no
            ' match, and the focus is then left unchanged.
            If fru <> Integer.MinValue Then
                gvSollJahr.FocusedRowHandle = fru
            End If
        End If

        ' --- Set Tab Caption
        SetTabCaption()

    End Sub

    ''' <summary>
    ''' Builds a caption such as hours label, spaces, then "Year [2024]", organisation, total and
    ''' average, adding each part only when its editor has a value. Working days are not included.
    ''' </summary>
    Private Sub SetTabCaption()
        ' --- Details
        xtpStunden.Text = Collstring.Item("1658")
        xtpStunden.Text &= "     "

        ' --- ucnJahr
        If ucnJahr.Value <> "" Then
            xtpStunden.Text &= ucnJahr.ValueCaption & "  [" & ucnJahr.Value & "]"
        End If

        ' --- uchACLOrg
        If uchACLOrg.ValueID <> "" Then
            xtpStunden.Text &= "" &
                                        "  " & uchACLOrg.ValueCaption & "  [" & uchACLOrg.Value & "]"
        End If

        ' --- ucnStundenTotal
        If ucnStundenTotal.Value <> "" Then
            xtpStunden.Text &= "" &
                                            "  " & ucnStundenTotal.ValueCaption & "  [" & ucnStundenTotal.Value & "]"
        End If

        ' --- ucnStundenAvg
        If ucnStundenAvg.Value <> "" Then
            xtpStunden.Text &= "" &
                                            "  " & ucnStundenAvg.ValueCaption & "  [" & ucnStundenAvg.Value & "]"
        End If
    End Sub

    ' ###########################################################################################
    ' ### Page Change
    ' ###########################################################################################
    Public Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        ' Outside edit mode, a tab click re-runs EnableButtons(True) so button visibility follows
        ' the newly selected page.
        If Not bbiSpeichern.Enabled Then EnableButtons(True)
    End Sub

    ' ###########################################################################################
    ' ### Grid Selection Changed
    ' ###########################################################################################
    Private Sub gvSollJahr_RowCountChanged(sender As Object, e As EventArgs) Handles gvSollJahr.RowCountChanged
        ' After the row count changes, the focus handler is re-run when a data row is focused, so
        ' the editors and hour sheet match the new data.
        If Not IsNothing(gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle)) Then
            gvSollJahr_FocusedRowChanged(gvSollJahr, Nothing)
        End If
    End Sub

    ' ###########################################################################################
    ' ### Before Leave Row
    ' ###########################################################################################
    Private Sub gvSollJahr_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvSollJahr.BeforeLeaveRow
        ' Leaving the row is allowed only in browse mode, because Close is disabled during
        ' editing.
        e.Allow = bbiClose.Enabled
    End Sub

    ' ###########################################################################################
    ' ### Grid: Focused Row Changed
    ' ###########################################################################################
    Private Sub gvSollJahr_FocusedRowChanged(sender As Object,
                                            e As FocusedRowChangedEventArgs) Handles gvSollJahr.FocusedRowChanged
        ' ---- Init 
        Dim intIDKopf As Integer = 0

        ' --- Fill Control
        If gvSollJahr.FocusedRowHandle < 0 Then

            ' --- Clear Controls
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcControlsKopf)

        Else

            ' --- Assign Value
            Dim dr As DataRow = gvSollJahr.GetDataRow(gvSollJahr.FocusedRowHandle)
            ' "0" & ID converts implicitly, so "57" becomes 57 and a null ID becomes 0.
            intIDKopf = "0" & dr.Item("ID").ToString
            ucnJahr.Value = dr.Item("JAHR").ToString

            ' ValueID carries the organisation key, while Value and ValueLong carry its short and
            ' long display texts.
            uchACLOrg.ValueID = dr.Item("ID_ACL_ORG").ToString
            uchACLOrg.Value = dr.Item("ACL_ORG_KURZ").ToString
            uchACLOrg.ValueLong = dr.Item("ACL_ORG_LANG").ToString

            ucnStundenTotal.Value = dr.Item("TOTAL_STD").ToString

            ucnArbeitstage.Value = dr.Item("ARBEITSTAGE").ToString

            ucnStundenAvg.Value = dr.Item("AVG_STD").ToString

            dr = Nothing

        End If

        ' The hour sheet is then rebuilt for intIDKopf. 0 & intIDKopf yields a string such as
        ' "057", which converts back to 57. With no focused row it stays 0, giving an empty sheet
        ' for the current year.
        SetTabCaption()

        ' --- Summary Grid Section by ID Kopf
        RefreshGrid_Stunden(0 & intIDKopf)

        ' The form is always returned to browse mode after focus moves.
        EnableButtons(True)

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Tag values left by the new and new-with-copy buttons are cleared, so edit mode starts
        ' without them.
        bbiNeu.Tag = ""
        bbiNeuUndKopie.Tag = ""

        ' --- Do we have a position?
        If gvSollJahr.FocusedRowHandle < 0 Then
            ' Without a focused header row there is nothing to edit, so a message is shown and the
            ' form stays in browse mode.
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        ' The year editor gets focus only on the header tab. On the hours tab,
        ' EnableButtons(False) makes the hour columns editable instead.
        If Me.xtcMain.SelectedTabPage.Name = Me.xtpKopf.Name Then
            ' --- Focus
            ucnJahr.Focus()
        End If

        ' --- Enqable Buttons
        EnableButtons(False)
    End Sub

End Class
