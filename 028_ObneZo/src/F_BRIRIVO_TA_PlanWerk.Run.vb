' Sets up a weekly mill planning form. It loads localized captions and messages and fills three
' filter pickers (transport means, transporter, wood type). It then collects the transporter,
' grade and wood-type lookup tables into one DataSet for the grids, restores or defaults the grid
' layout, and shows the form. The flag bolLoad keeps the filter handlers from reloading the grids
' until Run has finished setting them up. Choosing a wood grade fills the operating hours and
' time-slot fields, and changing the slot or the start hour rebuilds the harmonogram and its data
' source.
Imports LanviVo
Imports CalbeTra
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports ObraBex
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.DXperience.Demos
Imports System.Linq
Imports DorlaVex
Imports System.Drawing.Imaging
Imports System.Collections.Concurrent
Imports GalleZa.VorzugsMeng
Imports GalleZa
Imports DevExpress.XtraGrid.Localization
Imports MidetorAI
Imports DevExpress.XtraPrinting
Imports DevExpress.DataAccess.Native.ObjectBinding
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraEditors.Repository
Imports CalbeTra.c_format
Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the value of bolRun as it stands after Show, which opens the form without waiting
    ''' for it to close. Messages are cached in dMsgList before any grid refresh, so GetMeldung can
    ''' resolve them during the first load.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean) As Boolean

        bolReadOnly = pReadOnly
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        ' Later lookups such as ColString.Item("2209"), "2232" and "4129" depend on their keys
        ' being in this list; dropping a key makes those lookups fail.
        ColString = MidetorLocCore.C_Loc.LoadColString(2, "6,7,205,223,311,857,2194,2200,1000,1003,1008,1009,1010,1011, 2211,2199,2201,2205,2209,2206,2207,2179,2264,2197,2196,2198,2252,2203,2202,2204,2229,2230, 2191,2270,2243,2287,2316,2317,796,869,1358, 413,327,295,2463,344,763,786,1072,2470,2464,2465,2224,2468,2469,2471,2009,2466,2467, 768,767,1007,1006,1004,3364,2214,2234,2703,2247,2232,774,2158, 3931,3932,3933,3934,3935,3936,3937,3938,3939,3940,3941,3942,3943,3944,2562,3945,3946,3947,3948,3949,3950,3951,4129,521,1852", "")
        dMsgList.Add("FE-LG-07", MidetorLocCore.C_Loc.MeldungText("FE-LG-07"))
        dMsgList.Add("FE-LG-08", MidetorLocCore.C_Loc.MeldungText("FE-LG-08"))
        dMsgList.Add("FE-LG-03", MidetorLocCore.C_Loc.MeldungText("FE-LG-03"))
        dMsgList.Add("FE-LG-09", MidetorLocCore.C_Loc.MeldungText("FE-LG-09"))
        ' The text is fetched with a {BM} placeholder but stored under the plain code, so
        ' GetMeldung("FE-LG-15") returns the text with the placeholder still in it.
        dMsgList.Add("FE-LG-15", MidetorLocCore.C_Loc.MeldungText("FE-LG-15{BM}"))

        FormatDatePicker("WW", False, beiLieferInterval.Edit)
        Dim cBeiWhen = Now
        ' From Thursday on, the picker jumps to the following Monday; for example, Friday (5)
        ' gives (1 - 5 + 7) Mod 7 = 3 days ahead. Sunday counts as 0, below Thursday, so on Sunday
        ' the picker stays on the current week.
        If Now.DayOfWeek >= DayOfWeek.Thursday Then ' ab Donnerstag die nächste Woche anzeigen
            cBeiWhen = cBeiWhen.AddDays((DayOfWeek.Monday - Now.DayOfWeek + 7) Mod 7)
        End If
        ' Rebuilding the date from year, month and day drops the time of day that Now carried.
        beiLieferInterval.EditValue = New Date(cBeiWhen.Year, cBeiWhen.Month, cBeiWhen.Day)

        ValueData_Transportmittel()
        ValueData_Frachter()
        ValueData_Holzart()

        'Gesamtes Dataset für Abfragen
        dsGridDataSource = New DataSet

        ' The three tables are added under fixed names (ADR_TRANSPORTER, HOLZSORTE, HOLZART),
        ' which is how code using dsGridDataSource finds them.
        Dim dt = ValueData_Address(6, True)
        dt.TableName = "ADR_TRANSPORTER"
        dsGridDataSource.Tables.Add(dt)

        Dim dtHS = DorlaVex.C_Data.Table("SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ, T_HOLZSORTE.LANG   " &
                                           "FROM T_HOLZSORTE  " &
                                           "WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0  " &
                                           "ORDER BY T_HOLZSORTE.LDNR ")
        dtHS.TableName = "HOLZSORTE"
        dsGridDataSource.Tables.Add(dtHS)

        Dim dtHA = DorlaVex.C_Data.Table(" SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   " &
                                           "FROM T_HOLZART  " &
                                           "WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0  " &
                                           "ORDER BY T_HOLZART.LDNR ")
        dtHA.TableName = "HOLZART"
        dsGridDataSource.Tables.Add(dtHA)

        ' From here on, filter changes call RefreshGrids through adl; before this point the
        ' handlers added by the ValueData_ routines do nothing.
        bolLoad = False

        'Spaltenbreiten
        RefreshGrids()
        ' If no saved layout loads for the contract and mill grids, the default column orders are
        ' applied. Every harmonogram column in both the absolute and percent views starts hidden,
        ' so later code must make the wanted columns visible.
        If Not LanviVo.C_Position.LoadFormDX(Me, New GridControl() {gcVertrag, gcMill}) Then
            SetDefColumnOrder_Mill()
            SetDefColumnOrder_Harm(gvHarm)
            SetDefColumnOrder_Harm(gvHarmPercent)

            'Columns verbergen
            For i = 0 To gvHarm.Columns.Count - 1
                gvHarm.Columns(i).Visible = False
            Next
            For i = 0 To gvHarmPercent.Columns.Count - 1
                gvHarmPercent.Columns(i).Visible = False
            Next
        End If

        EnableButtons(True)
        ' A per-user bit restores the expanded state of the harmonogram columns from the last
        ' session.
        If (LanviVo.c_LetzteWerte.getBitUser("BRIRIVO_TA_WERK_EXPAND", C_SharedData.ID_User)) Then
            btgsColHarmExpand.Checked = True
        End If

        ' bolRun is reset just before the final refresh, so the value returned reflects only what
        ' happens during that refresh.
        bolRun = False
        RefreshGrids()

        Show()

        Return bolRun
    End Function

    ''' <summary>
    ''' Falls back to the code itself when no text was cached, so an unknown key shows as its code
    ''' instead of raising an error.
    ''' </summary>
    Private Function GetMeldung(pKod As String) As String
        If dMsgList.ContainsKey(pKod) Then
            Return dMsgList(pKod)
        End If
        Return pKod
    End Function

    ''' <summary>
    ''' Only transport means 12 and 15 are offered, and only the NAME column is shown in the
    ''' dropdown.
    ''' </summary>
    Private Sub ValueData_Transportmittel()

        beiFilterTransportMittel.Caption = ColString.Item("2209")
        Dim AdrTab = DorlaVex.C_Data.Table("SELECT T_TRANSPORTMITTEL.ID, ISNULL(T_TRANSPORTMITTEL.LANG,T_TRANSPORTMITTEL.KURZ) NAME , ISNULL(T_TRANSPORTMITTEL.STANDART,0) AS STANDART  " &
                                             "FROM T_TRANSPORTMITTEL " &
                                             "WHERE ISNULL(T_TRANSPORTMITTEL.UNZULASSIG,0) = 0 AND T_TRANSPORTMITTEL.ID IN (12, 15) " &
                                             "ORDER BY T_TRANSPORTMITTEL.LDNR,T_TRANSPORTMITTEL.ID ")

        With riFilterTransportMittel
            .DataSource = AdrTab
            .DisplayMember = "NAME"
            .ValueMember = "ID"
            .PopulateViewColumns()

            For i = 0 To .View.Columns.Count - 1
                Dim col = .View.Columns.Item(i)
                Select Case col.FieldName
                    Case "NAME"
                        col.Caption = "Name"
                    Case Else
                        col.Visible = False
                End Select
                col = Nothing
            Next

        End With

        ' Preselects the first row flagged STANDART in LDNR, ID order. If no row is flagged, the
        ' filter stays empty. ISNULL in the query turns a missing flag into 0, so every row holds
        ' a value to test.
        For n = 0 To AdrTab.Rows.Count - 1
            If AdrTab.Rows(n)("STANDART") Then
                beiFilterTransportMittel.EditValue = AdrTab.Rows(n)("ID")
                Exit For
            End If
        Next

        ' The handler is attached after the default is set, so preselecting the default does not
        ' fire adl.
        AddHandler beiFilterTransportMittel.EditValueChanged, Sub(sender, e) adl()
    End Sub

    Private Sub ValueData_Frachter()
        beiFilteriFrachter.Caption = ColString.Item("2232")


        With riFilteriFrachter
            ' The same address query as the ADR_TRANSPORTER table in Run, called here with False
            ' instead of True as its second argument.
            .DataSource = ValueData_Address(6, False)
            .DisplayMember = "KURZBEZEICHNUNG"
            .ValueMember = "ID"
            .PopulateViewColumns()
            RepositorySearchCaptionAdr(riFilteriFrachter)
        End With
        AddHandler beiFilteriFrachter.EditValueChanged, Sub(sender, e) adn()
    End Sub

    ''' <summary>
    ''' Unlike the transport filter, no wood type is preselected here, although STANDART is read.
    ''' </summary>
    Private Sub ValueData_Holzart()
        beiFilterHolzart.Caption = ColString.Item("4129")
        Dim AdrTab = DorlaVex.C_Data.Table("SELECT T_HOLZART.ID, ISNULL(T_HOLZART.LANG,T_HOLZART.KURZ) NAME , ISNULL(T_HOLZART.STANDART,0) AS STANDART  " &
                                             "FROM T_HOLZART " &
                                             "WHERE ISNULL(T_HOLZART.UNZULASSIG,0) = 0 " &
                                             "ORDER BY T_HOLZART.LDNR,T_HOLZART.ID ")
        With riFilterHolzart
            .DataSource = AdrTab
            .DisplayMember = "NAME"
            .ValueMember = "ID"
            .PopulateViewColumns()

            For i = 0 To .View.Columns.Count - 1
                Dim col = .View.Columns.Item(i)
                Select Case col.FieldName
                    Case "NAME"
                        col.Caption = "Name"
                    Case Else
                        col.Visible = False
                End Select
                col = Nothing
            Next

        End With
        AddHandler beiFilterHolzart.EditValueChanged, Sub(sender, e) adp()

    End Sub

    ' The three filters (transport means, transporter, wood type) narrow the same query; a change
    ' after loading leaves edit mode and reloads the grids, as a new delivery interval does.
    Private Sub adl()
        If Not bolLoad Then
            Me.EnableButtons(True)
            Me.RefreshGrids()
        End If
    End Sub

    ''' <summary>
    ''' Routes the transporter filter to the shared reload in adl; adp below does the same for the
    ''' wood-type filter.
    ''' </summary>
    Private Sub adn()
        adl()
    End Sub

    Private Sub adp()
        adl()
    End Sub

    ''' <summary>
    ''' Fills the grade picker with the same permitted grades, in the same LDNR order, as the
    ''' HOLZSORTE table in Run.
    ''' </summary>
    Private Sub uchHS_ValueDataSource() Handles uchHS.ValueDataSource
        Dim cCmd = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG   " &
                   "FROM T_HOLZSORTE  " &
                   "WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0  " &
                   "ORDER BY T_HOLZSORTE.LDNR "
        LanviVo.C_Comm.uchSQL(uchHS, cCmd)
    End Sub

    ''' <summary>
    ''' Clearing the grade empties the operating-hour and time-slot fields. Both branches then
    ''' rebuild the mill grid, the harmonogram and the data source.
    ''' </summary>
    Private Sub uchHS_ValueChanged() Handles uchHS.ValueChanged
        If uchHS.ValueID = "" Then
            ucnBetriebTimeVon.Value = ""
            ucnBetriebTimeBis.Value = ""
            ucnTimeslot.Value = ""
        Else
            ' A grade ID that does not parse leaves nIdHS at 0, so the query looks up grade 0
            ' instead of failing.
            Dim nIdHS As Long = 0
            Long.TryParse(uchHS.ValueID, nIdHS)
            ' Takes the operating hours and time slot from a harmonogram head of this grade that
            ' has a row flagged STANDART = 1.
            Dim dtz = C_Data.Table("SELECT TOP 1 KOPF.BETRIEBSZEIT_VON, KOPF.BETRIEBSZEIT_BIS, KOPF.ZEITFENSTER  " &
                                   "FROM SW_HARMONIEGRAMM_KOPF KOPF  " &
                                   "LEFT JOIN SW_HARMONIEGRAMM H ON H.ID_SW_HARMONIEGRAMM_KOPF = KOPF.ID  " &
                                   "WHERE H.STANDART =1 AND KOPF.ID_T_HOLZSORTE = " & nIdHS.ToString())
            If dtz.Rows.Count > 0 Then
                ucnBetriebTimeVon.Value = dtz.Rows(0)("BETRIEBSZEIT_VON").ToString
                ucnBetriebTimeBis.Value = dtz.Rows(0)("BETRIEBSZEIT_BIS").ToString
                ucnTimeslot.Value = dtz.Rows(0)("ZEITFENSTER").ToString
            Else
                ' Without such a head, the values come from options keyed by the grade ID; for
                ' example, grade 5 reads BETRIEBZEIT_VON_5, BETRIEBZEIT_BIS_5 and ZEITFENSTER_5.
                ucnBetriebTimeVon.Value = C_CallanixOptionen.GetNumber("BETRIEBZEIT_VON_" & uchHS.ValueID, False)
                ucnBetriebTimeBis.Value = C_CallanixOptionen.GetNumber("BETRIEBZEIT_BIS_" & uchHS.ValueID, False)
                ucnTimeslot.Value = C_CallanixOptionen.GetNumber("ZEITFENSTER_" & uchHS.ValueID, False)
            End If
            dtz = Nothing
        End If
        ' The wait cursor is shown before the three rebuilds and closed after them.
        ValvaLia.WaitCursor.Show(Me)
        RefreshGrid_Mill()
        RefreshGrid_Harmonogram()
        Actualize_DataSource("")
        ValvaLia.WaitCursor.Close()

    End Sub

    Private Sub ucnTimeslot_ValueChanged() Handles ucnTimeslot.ValueChanged
        ' Any slot below 30 is raised to 30 with a notice, so the harmonogram is never built with
        ' a smaller slot. Only the harmonogram and the data source are rebuilt; the mill grid is
        ' left as it is.
        If to_decimal(ucnTimeslot.Value) < 30 Then
            ucnTimeslot.Value = 30
            C_MssgBox.Meldung("FE-G1-41{" & ucnTimeslot.ValueCaption & "}{30}", LanviVo.ucMssgBoxTyp.Hinweis, "", "")
        End If

        ValvaLia.WaitCursor.Show(Me)
        RefreshGrid_Harmonogram()
        Actualize_DataSource("")
        ValvaLia.WaitCursor.Close()
    End Sub

    Private Sub ucnBetriebTimeVon_ValueChanged() Handles ucnBetriebTimeVon.ValueChanged
        ' A start hour of 24 or more is cleared, and the method returns without rebuilding,
        ' leaving the harmonogram on its previous hours.
        If to_decimal(ucnBetriebTimeVon.Value) >= 24 Then
            C_MssgBox.Meldung("FE-GL-35{" & ucnBetriebTimeVon.ValueCaption & "}", ucMssgBoxTyp.Warnung, "", "")
            ucnBetriebTimeVon.Value = ""
            ucnBetriebTimeVon.Focus()
            Exit Sub
        End If
        If ucnBetriebTimeVon.Value <> "" Then
            If ucnBetriebTimeBis.Value <> "" Then
                ' When the start hour is not before the end hour, the end is moved one hour past
                ' the start; for example, start 22 with end 20 gives end 23.
                If CDec(ucnBetriebTimeVon.Value) >= CDec(ucnBetriebTimeBis.Value) Then
                    C_MssgBox.Meldung("FE-G1-41{" & ucnBetriebTimeBis.ValueCaption & "}{" & ucnBetriebTimeVon.ValueCaption & "}", LanviVo.ucMssgBoxTyp.Hinweis, "", "")
                    ucnBetriebTimeBis.Value = CDec(ucnBetriebTimeVon.Value) + 1
                End If
            End If
        End If
        ValvaLia.WaitCursor.Show(Me)
        RefreshGrid_Harmonogram()
        Actualize_DataSource("")
        ValvaLia.WaitCursor.Close()
    End Sub
End Class
