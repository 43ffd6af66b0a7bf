' Loads and shows the form that edits the invoice data of one HAB_KOPF header: Run stores the
' header id, read-only flag and parent handle, works out which LOS or POLTER item the caller
' pointed at, and creates per-header temp tables named with IdHabKopf. It then builds one ribbon
' check item per permitted T_HABART row and calls the Refresh methods in turn. RefreshKopf reads
' whichever of those check items is checked, so the list lHabArt must be filled before it runs.
' Run ends in browse mode through EnableButtons(True), with bolChange reset and the form shown.
Imports Com = LanviVo.C_SharedData
Imports Rights = LanviVo.C_Rights
Imports Pos = LanviVo.C_Position
Imports LocCore = WfpLocCore.C_Loc
Imports DALCore = DorlaVex.C_Data
Imports NGCom = LanreTo.C_AppSettings
Imports DXCom = CalbeTra.C_CommGlDxCore
Imports NGfrm = CalneRio.C_FormAction
Imports RepCom = CalbeTra.C_ReportCommon
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(pIdHabKopf As Integer, pIdItem As Integer, pReadOnly As Boolean, pSelectedTabPage As String, pSelectedID_HabArt As Integer, pParentFormHandle As IntPtr) As Boolean
        Dim tmpIdHabLosKopf As Integer
        Dim tmpIdHabPolter As Integer
        Dim tmpItem As Integer = pIdItem

        Run = False
        Me.IdHabKopf = pIdHabKopf
        Me.bolReadOnly = pReadOnly
        Me.parentFormHandle = pParentFormHandle

        LocCore.LoadFormStrings(Me, True)

        Call New NGfrm(Me).InitCustomActionMenu()

        bolShowAusgangRechData = Not NGcom.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")

        ' The "0" prefix makes an empty or DBNull value convert to 0 rather than fail in CInt.
        IdAcl = CInt("0" & DALCore.Table("SELECT HAB_KOPF.ID_ACL FROM HAB_KOPF WHERE HAB_KOPF.ID = " & IdHabKopf).Rows(0).Item(0).ToString)

        ' Artikel nur anzeigen, wenn die erforderliche Lizenz vorliegt
        xtpArtikel.PageVisible = Com.Lizenz("RECHFA_ARTIKEL") > 0

        tmpIdHabLosKopf = 0
        tmpIdHabPolter = 0

        ' Art des Items erkennen
        Select Case pSelectedTabPage
            ' The caller passes either a tab page name or a short code; both forms select the same
            ' branch.
            Case "xtpLosdaten", "LOS"
                tmpIdHabLosKopf = tmpItem
            Case "xtpPolterdaten", "POLTER"
                tmpIdHabPolter = tmpItem
            Case Else
                Dim tmpTable As DataTable

                ' Prefixing the id with "0" keeps the SQL valid for any non-negative id, e.g. item
                ' 57 becomes "ID = 057", which still matches 57.
                tmpTable = DALCore.Table("SELECT ID_LOS_KOPF,ID_POLTER FROM HAB WHERE ID = 0" & tmpItem)

                ' If the HAB row is not found, both ids stay 0.
                If tmpTable.Rows.Count > 0 Then
                    tmpIdHabLosKopf = CInt("0" & tmpTable.Rows(0).Item("ID_LOS_KOPF").ToString)
                    tmpIdHabPolter = CInt("0" & tmpTable.Rows(0).Item("ID_POLTER").ToString)
                End If
                tmpTable = Nothing
        End Select

        ' Temporäre Tabelle erzeugen
        DALCore.ExecuteSQL("SELECT ID,ID_WARENKATALOG,ID_HAB_LOS_KOPF,ID_POLTER INTO #HAB_WAREN" & IdHabKopf & " FROM HAB_WAREN WHERE 1=2" & vbNewLine &
            "SELECT ID_HAB_WAREN,ID_T_KAT_ADRESS,ID_ADR,MENGE,ID_T_ME,PREIS_EINH,RABATT,ID_T_MWST,ID_RECH_WAREN INTO #HWRD" & IdHabKopf & " FROM HAB_WAREN_RECH_DATA WHERE 1=2" & vbNewLine &
            "ALTER TABLE #HAB_WAREN" & IdHabKopf & " ALTER COLUMN ID_WARENKATALOG int NULL" & vbNewLine &
            "ALTER TABLE #HAB_WAREN" & IdHabKopf & " ADD ID_ORIG int" & vbNewLine &
            "ALTER TABLE #HWRD" & IdHabKopf & "      ADD ID_ORIG int")
        ' These lists are rebuilt on each Run; lHabArt(i) and CaptionHabArt(i) line up with row i
        ' of T_HABART in LDNR order.
        lHabArt = New List(Of BarCheckItem)
        CaptionHabArt = New List(Of String)

        ' Alle Radiobuttons auf unsichtbar stellen
        bciHabArt1.Visibility = BarItemVisibility.Never
        bciHabArt2.Visibility = BarItemVisibility.Never
        bciHabArt3.Visibility = BarItemVisibility.Never
        bciHabArt4.Visibility = BarItemVisibility.Never

        ' ??? Die Radiobuttons werden invisible gesetzt !!!!
        rpgHABArten.Visible = False

        Dim tmpHabArt As DataTable = DALCore.Table("SELECT ID, LANG, STANDART FROM T_HABART" &
                " WHERE ISNULL(UNZULASSIG,0) = 0" &
                " ORDER BY LDNR")

        ' The ribbon group is shown only when at least one permitted HAB type exists.
        rpgHABArten.Visible = (tmpHabArt.Rows.Count > 0)

        For i As Integer = 0 To tmpHabArt.Rows.Count - 1
            ' Rows 0 to 3 reuse the four designer items; each further row gets a new BarCheckItem,
            ' inserted at position i in the ribbon group and added to the ribbon control.
            If i > 3 Then

                Dim tmp As New BarCheckItem
                tmp.ImageIndex = 334
                tmp.LargeImageIndex = 336
                tmp.Name = "bciHabArt" & (i + 1).ToString
                rcHAB_Rech_Data.Items.Add(tmp)
                rpgHABArten.ItemLinks.Insert(i, tmp)
                lHabArt.Add(tmp)
            Else
                Select Case i
                    Case 0
                        lHabArt.Add(bciHabArt1)
                    Case 1
                        lHabArt.Add(bciHabArt2)
                    Case 2
                        lHabArt.Add(bciHabArt3)
                    Case 3
                        lHabArt.Add(bciHabArt4)
                End Select
            End If

            lHabArt(i).Visibility = BarItemVisibility.Always
            lHabArt(i).Tag = tmpHabArt.Rows(i)("ID").ToString
            ' The item whose ID equals pSelectedID_HabArt is checked; if no ID matches, none is
            ' checked and RefreshKopf then sums over all HAB types.
            lHabArt(i).Checked = pSelectedID_HabArt.ToString = tmpHabArt.Rows(i)("ID").ToString
            CaptionHabArt.Add(tmpHabArt.Rows(i)("LANG").ToString)
            ' Each item is wired to the same click handler, which can tell the items apart by the
            ' ID kept in Tag.
            AddHandler lHabArt(i).ItemClick, AddressOf bciHabArt_ItemClick
        Next

        tmpHabArt = Nothing

        ' Pads the caption list to four entries, e.g. two HAB types add "Maß3" and "Maß4"; with
        ' four or more types the loop does not run.
        For i = CaptionHabArt.Count + 1 To 4
            CaptionHabArt.Add("Maß" & i.ToString)
        Next i

        xtpLos.PageVisible = Rights.IsNodeVisible("HAB_TAB_LOS")
        xtpPolter.PageVisible = Rights.IsNodeVisible("HAB_TAB_POLTER")
        ' RefreshKopf needs the checked state set in the loop above.
        RefreshKopf()

        RefreshHabLosKopf(tmpIdHabLosKopf)
        RefreshPolter(tmpIdHabPolter)
        RefreshHab(tmpItem)

        RefreshArtikel()

        ' Defaultdaten
        Dim d2 As String = ""
        RefreshDef(d2)

        ' TabPages disablen, wenn keine Daten vorhanden sind
        Dim tmpTable2 As DataTable = DALCore.Table("Select ISNULL(SUM(Case When 'LISTE' IN (C1,C2,C3) THEN 1 ELSE 0 END),0) as LISTE," &
            "ISNULL(SUM(CASE WHEN 'LOS' IN (C1,C2,C3) THEN 1 ELSE 0 END),0) as LOS,ISNULL(SUM(CASE WHEN 'POLTER' IN (C1,C2,C3) THEN 1 ELSE 0 END),0) as POLTER," &
            "ISNULL(SUM(CASE WHEN 'EINZEL' IN (C1,C2,C3) THEN 1 ELSE 0 END),0) as EINZEL" &
            " FROM (SELECT UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_KUNDE,'Einzel')) AS C1," &
                "UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_PREIS,'Einzel')) AS C2," &
                "UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_MWST,'Einzel')) AS C3" &
                " FROM T_KAT_ADRESS" &
                " WHERE T_KAT_ADRESS.UNZULASSIG = 0" &
                " AND T_KAT_ADRESS.IST_RECHNUNG = 1) A")
        ' Each count is the number of active invoice address catalogue rows with that update mode
        ' in any of their three UPD_RECH columns; a NULL column counts as "EINZEL". ISNULL keeps
        ' the sum at 0 when no rows qualify.
        xtpListe.PageVisible = tmpTable2.Rows(0)("LISTE") <> 0
        ' The page stays visible only if the right checked earlier allows it and matching
        ' catalogue rows exist.
        xtpLos.PageVisible = xtpLos.PageVisible AndAlso (tmpTable2.Rows(0)("LOS") <> 0)
        xtpPolter.PageVisible = xtpPolter.PageVisible AndAlso (tmpTable2.Rows(0)("POLTER") <> 0)
        xtpStamm.PageVisible = True ' Immer verfügbar.
        tmpTable2 = Nothing

        ' Browse mode: Edit and Close are enabled, Save and Cancel are disabled, and the grids are
        ' read-only.
        EnableButtons(True)
        Pos.LoadFormDX(Me, {gcLosdaten, gcPolterdaten, gcHabdaten, gcDef_Stamm})

        ' Reset after all Refresh calls, so loading data does not count as a user change.
        bolChange = False
        AddHandler Shown, AddressOf FormIsShown

        ' Alle Defaultspalten automatisch in der Breite anpassen
        gvDef_Liste.BestFitColumns()
        gvDef_Los.BestFitColumns()
        gvDef_Polter.BestFitColumns()
        gvDef_Stamm.BestFitColumns()

        Me.Show()
    End Function

    Private Sub FormIsShown(sender As Object, e As EventArgs)
        ' Once the form is on screen it waits in browse mode, with the ribbon focused.
        RemoveHandler Shown, AddressOf FormIsShown
        rcHAB_Rech_Data.Focus()
    End Sub

    ' Setzt den Focus in einem GridView auf die Row mit dem übergebenen Wert der Spalte "ID"
    ' Return gibt an, ob die Row gefunden wurde
    Private Function SetGridRowFocus(pIdItem As Integer, pGV As GridView) As Boolean
        Dim tmpRowHandle As Integer

        If pIdItem <> 0 Then
            ' The search starts at row handle 0 and compares the display text of the "ID" column.
            tmpRowHandle = pGV.LocateByDisplayText(tmpRowHandle, pGV.Columns("ID"), pIdItem.ToString)

            ' Integer.MinValue is the handle DevExpress returns when no row matches.
            If tmpRowHandle <> Integer.MinValue Then
                pGV.FocusedRowHandle = tmpRowHandle
                pGV.MakeRowVisible(tmpRowHandle)

                Return True
            End If
        End If

        Return False
    End Function

    Private Sub EnableButtons(pValue As Boolean)

        bbiBearbeiten.Enabled = pValue
        ' Save, Cancel and the grid edit options are always the opposite of Edit, so the form is
        ' either browsing or editing, never both.
        bbiSpeichern.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
        bbiSpeichernClose.Enabled = bbiSpeichern.Enabled
        bbiClose.Enabled = pValue

        For i As Integer = 0 To lHabArt.Count - 1
            lHabArt(i).Enabled = pValue
        Next i

        gvDef_Stamm.OptionsBehavior.Editable = Not (pValue)
        gvDef_Polter.OptionsBehavior.Editable = Not (pValue)
        gvDef_Los.OptionsBehavior.Editable = Not (pValue)
        gvDef_Liste.OptionsBehavior.Editable = Not (pValue)
        gvArtikel.OptionsBehavior.Editable = Not (pValue)
        gvDef_Artikel.OptionsBehavior.Editable = Not (pValue)

        bbiAddArtikel.Enabled = Not (pValue)
        bbiDelArtikel.Enabled = Not (pValue)

        ' Exactly one of the two ribbon groups is visible, depending on whether the Artikel tab is
        ' selected.
        rpgArtikel.Visible = (xtcMain.SelectedTabPage.Name = xtpArtikel.Name)
        rpgHABArten.Visible = (xtcMain.SelectedTabPage.Name <> xtpArtikel.Name)

    End Sub

    Private Sub RefreshKopf()
        Dim iID_HabArt As Integer = 0 ' Alle HabArten
        Dim tmpSQL As String

        ' Only the first checked item counts; its Tag holds the T_HABART ID as a string.
        For i As Integer = 0 To lHabArt.Count - 1
            If lHabArt(i).Checked Then
                iID_HabArt = CInt(lHabArt(i).Tag)
                Exit For
            End If
        Next i

        ' The HAB type filter is part of the LEFT JOIN and not the WHERE clause. This way the
        ' header row is still returned, with NULL sums, when no HAB rows of that type exist.
        tmpSQL = "SELECT HAB_KOPF.NAME,SUM(HAB.STK) AS STK,SUM(HAB.KUBATUR) AS KUBATUR" &
            " FROM HAB_KOPF" &
            " LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID" &
                IIf(iID_HabArt = 0, "", " AND HAB.ID_T_HABART = " & iID_HabArt) &
            " WHERE HAB_KOPF.ID = " & IdHabKopf &
            " GROUP BY HAB_KOPF.NAME"

        gcKopf.DataSource = DALCore.Table(tmpSQL)
        Dim gv As GridView = gvKopf

        ' Only NAME, STK and KUBATUR get captions from colString2; any other column is hidden and
        ' kept out of the customization form.
        For i As Integer = 0 To gv.Columns.Count - 1
            Select Case gv.Columns(i).FieldName
                Case "NAME"
                    gv.Columns(i).Caption = colString2("432")
                Case "STK"
                    gv.Columns(i).Caption = colString2("573")
                Case "KUBATUR"
                    gv.Columns(i).Caption = colString2("576")
                Case Else
                    gv.Columns(i).Visible = False
                    gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End Select
        Next i

        gv = Nothing

        ' Wg. Problemen mit dem GroupBox Tab und dem Grabändern wird das Gruppieren bei der Nutzung aufgehoben
        gvKopf.ClearGrouping()

        ' Forces the grid to build its view now, so the settings that follow apply to the new data
        ' source.
        gcKopf.ForceInitialize()
        gvKopf.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub
End Class
