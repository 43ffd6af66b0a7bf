' Loads the certificate, contribution and fee lists of an address-change form into grids and keeps
' the detail editors in step with the focused row of each grid. Each Refresh method fills its grid
' from a query or stored procedure. It titles the shown columns with the captions of the matching
' editors and hides every other column. When given an ID, it focuses that row and calls the grid's
' focus handler directly, which copies the row into the editors. The focus handlers return early
' while bbiSpeichern is enabled, so editor contents stay as they are while saving is possible.
' Closing the form in that state asks whether to save, discard or stay open.
Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub uchZertArt_ValueDataSource() Handles uchZertArt.ValueDataSource
        Dim strSQL As String
        ' Supplies the lookup rows for the certificate type chooser: ID, short and long text, only
        ' types not flagged UNZULASSIG, in LDNR order.
        strSQL = "SELECT T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG" _
                 & " FROM T_ZERT_ART" _
                 & " WHERE T_ZERT_ART.UNZULASSIG=0 " _
                 & " ORDER BY T_ZERT_ART.LDNR"
        LanviVo.C_Comm.uchSQL(uchZertArt, strSQL)
    End Sub
    Private Sub uchOrtsverbandWBV_ValueDataSource() Handles uchOrtsverbandWBV.ValueDataSource
        ' The organisation ID is appended directly after "=0", so an empty ValueID leaves the
        ' comparison as "=0", while "5" yields "=05", which SQL reads as 5; rows with no
        ' organisation always qualify through the IS NULL test.
        LanviVo.C_Comm.uchSQL(uchOrtsverbandWBV, " SELECT T_ORTSVERBAND_WBV.ID,T_ORTSVERBAND_WBV.KURZ,T_ORTSVERBAND_WBV.LANG FROM T_ORTSVERBAND_WBV WHERE T_ORTSVERBAND_WBV.UNZULASSIG=0 AND  ( T_ORTSVERBAND_WBV.ID_ACL_ORG IS NULL OR  ISNULL(T_ORTSVERBAND_WBV.ID_ACL_ORG,0) =0" & uchACLOrg.ValueID & " )  ORDER BY T_ORTSVERBAND_WBV.LDNR ")
    End Sub
    Private Sub RefreshZert(pSelID As Integer)
        Dim selID As Integer
        Dim strSQL As String

        ' GUID is returned as an always-NULL NVARCHAR(50) column and NUMMER is converted to
        ' NVARCHAR(100), so both have a fixed text type in the loaded table.
        strSQL = " SELECT ADR_ZERT.ID,CONVERT(NVARCHAR(50),NULL) AS GUID, ADR_ZERT.ID_ADR,ADR_ZERT.PROZENT," _
                 & " ADR_ZERT.ID_T_ZERT_ART, T_ZERT_ART.KURZ AS T_ZERT_ARTKURZ, T_ZERT_ART.LANG AS T_ZERT_ARTLANG ," _
                 & " CONVERT(NVARCHAR(100),ADR_ZERT.NUMMER) AS NUMMER,  " _
                 & " ADR_ZERT.DAT_VON,ADR_ZERT.DAT_BIS "

        ' The filter keeps only rows whose ID is 0, but the result still carries the full column
        ' set that the caption loop below works on.
        strSQL = strSQL & " FROM ADR_ZERT " _
                 & " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " _
                 & " WHERE ADR_ZERT.ID = 0"

        gcZert.DataSource = DorlaVex.C_Data.Table(strSQL)

        With gvZert
            ' Visible columns take their titles from the editor that edits the same field; ID,
            ' GUID, ID_ADR, ID_T_ZERT_ART and T_ZERT_ARTLANG fall to Case Else and are hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "T_ZERT_ARTKURZ"
                        .Columns(i).Caption = uchZertArt.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctZertNr.ValueCaption
                    Case "PROZENT"
                        .Columns(i).Caption = ucnZertProzent.ValueCaption
                    Case "DAT_VON"
                        .Columns(i).Caption = ucdZertDatumVon.ValueCaption
                    Case "DAT_BIS"
                        .Columns(i).Caption = ucdZertDatumBis.ValueCaption

                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvZert.ClearGrouping()
        gcZert.ForceInitialize()

        gvZert.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' selID is still 0 here, so the search starts at row handle 0; a miss returns
            ' Integer.MinValue and leaves focus untouched.
            selID = gvZert.LocateByDisplayText(selID, gvZert.Columns("ID"), pSelID)
            If selID <> Integer.MinValue Then
                gvZert.FocusedRowHandle = selID
                ' The handler is invoked by hand so the editors are filled even if setting
                ' FocusedRowHandle raised no change event; it ignores its arguments.
                gvZert_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub
    Private Sub RefreshBeitrag(pSelID As Integer)
        Dim selID As Integer
        Dim strSQL As String

        strSQL = " SELECT ADR_BEITRAEGE.ID,   CONVERT(NVARCHAR(50),NULL) AS GUID, ADR_BEITRAEGE.ID_ADR," _
                 & " ADR_BEITRAEGE.FIXBEITRAG,  ADR_BEITRAEGE.FLACHE,    ADR_BEITRAEGE.WEITERE, " _
                 & " ISNULL(ADR_BEITRAEGE.ANGEFANGENE,0) AS ANGEFANGENE ,   ADR_BEITRAEGE.FLACHENBEIRTRAG, " _
                 & " ADR_BEITRAEGE.MIN_BEITRAG ,   ADR_BEITRAEGE.ID_T_BEITRAGTYP, T_BEITRAGTYP.NUMMER AS BEITRAG_TYPNUMMER, T_BEITRAGTYP.LANG AS BEITRAG_TYPLANG , " _
                 & " (ISNULL(ADR_BEITRAEGE.FIXBEITRAG,0) + Case when  ISNULL(ADR_BEITRAEGE.ANGEFANGENE,0) = 1 then CEILING(ISNULL( ADR_BEITRAEGE.FLACHE,0)) * ISNULL( ADR_BEITRAEGE.FLACHENBEIRTRAG,0) else ISNULL( ADR_BEITRAEGE.FLACHE,0)*ISNULL( ADR_BEITRAEGE.FLACHENBEIRTRAG,0) end ) AS SUM_BEITRAG " _
                 & " FROM  ADR_BEITRAEGE " _
                 & " LEFT JOIN T_BEITRAGTYP ON T_BEITRAGTYP.ID = ADR_BEITRAEGE.ID_T_BEITRAGTYP " _
                 & " WHERE ADR_BEITRAEGE.ID =0"

        gcBeitrag.DataSource = DorlaVex.C_Data.Table(strSQL)

        With gvBeitrag
            For i As Integer = 0 To .Columns.Count - 1
                ' SUM_BEITRAG and BEITRAG_TYPNUMMER are not listed here, so they are hidden along
                ' with the ID columns.
                Select Case .Columns(i).FieldName
                    Case "FIXBEITRAG"
                        .Columns(i).Caption = ucnFixBeitrag.ValueCaption
                    Case "FLACHE"
                        .Columns(i).Caption = ucnFlache.ValueCaption
                    Case "WEITERE"
                        .Columns(i).Caption = ucnWeitere.ValueCaption
                    Case "ANGEFANGENE"
                        .Columns(i).Caption = uccAngefangene.ValueCaption
                    Case "FLACHENBEIRTRAG"
                        .Columns(i).Caption = ucnFlachenBeitrag.ValueCaption

                    Case "MIN_BEITRAG"
                        .Columns(i).Caption = ucnBeitragMin.ValueCaption
                    Case "BEITRAG_TYPLANG"
                        .Columns(i).Caption = uchBeitragTyp.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvBeitrag.ClearGrouping()
        gcBeitrag.ForceInitialize()

        gvBeitrag.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            selID = gvBeitrag.LocateByDisplayText(selID, gvBeitrag.Columns("ID"), pSelID)
            If selID <> Integer.MinValue Then
                gvBeitrag.FocusedRowHandle = selID
                gvBeitrag_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub
    Private Sub RefreshGebuhren(pSelID As Integer)
        Dim selID As Integer

        ' Rows come from a stored procedure called with ID_ADR bound to 0, rather than from inline
        ' SQL.
        gcGebuhren.DataSource = DorlaVex.C_Data.Table("wfp_ADR_GEBUHREN_FBG_SEL",
                                                        DorlaVex.C_Data.ParBindInt32("ID_ADR", 0))

        With gvGebuhren
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NAME"
                        .Columns(i).Caption = uctGebuhrBezeich.ValueCaption
                    Case "WERT"
                        .Columns(i).Caption = ucnGebuhrWert.ValueCaption
                    Case "KENNZEICHEN"
                        .Columns(i).Caption = uctGebuhrKennzeich.ValueCaption

                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvGebuhren.ClearGrouping()
        gcGebuhren.ForceInitialize()

        gvGebuhren.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            selID = gvGebuhren.LocateByDisplayText(selID, gvGebuhren.Columns("ID"), pSelID)
            If selID <> Integer.MinValue Then
                gvGebuhren.FocusedRowHandle = selID
                gvGebuhren_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub


    Private Sub gvZert_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZert.FocusedRowChanged
        ' While saving is enabled the editors are left alone, so moving the grid focus cannot
        ' overwrite values being entered.
        If bbiSpeichern.Enabled = True Then
            Exit Sub
        End If

        Dim aRow As DataRow
        aRow = gvZert.GetDataRow(gvZert.FocusedRowHandle)
        ' A negative handle (no row or a non-data row) clears every editor instead of reading
        ' aRow.
        If gvZert.FocusedRowHandle < 0 Then
            uchZertArt.ValueID = ""
            uchZertArt.Value = ""
            uchZertArt.ValueLong = ""
            ucnZertProzent.Value = ""
            uctZertNr.Value = ""
            ucdZertDatumVon.Value = ""
            ucdZertDatumBis.Value = ""
        Else
            uchZertArt.ValueID = aRow("ID_T_ZERT_ART").ToString
            uchZertArt.Value = aRow("T_ZERT_ARTKURZ").ToString
            uchZertArt.ValueLong = aRow("T_ZERT_ARTLANG").ToString
            ' PROZENT and both dates are passed as raw column values, without ToString, so DBNull
            ' reaches the editors unchanged.
            ucnZertProzent.Value = aRow("PROZENT")
            uctZertNr.Value = aRow("NUMMER").ToString
            ucdZertDatumVon.Value = aRow("DAT_VON")
            ucdZertDatumBis.Value = aRow("DAT_BIS")
        End If
        aRow = Nothing

        EnableButtons(True)
    End Sub
    Private Sub gvBeitrag_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBeitrag.FocusedRowChanged
        If bbiSpeichern.Enabled = True Then
            Exit Sub
        End If

        Dim aRow As DataRow
        aRow = gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)
        If gvBeitrag.FocusedRowHandle < 0 Then
            ucnFixBeitrag.Value = ""
            ucnBeitragMin.Value = ""
            ucnFlache.Value = ""
            ucnWeitere.Value = ""
            uccAngefangene.ValueChecked = Nothing
            ucnFlachenBeitrag.Value = ""
            uchBeitragTyp.ValueID = ""
            uchBeitragTyp.Value = ""
            uchBeitragTyp.ValueLong = ""
        Else
            ' Amounts are shown with two decimals and FLACHE with four, via the shared formatter.
            ucnFixBeitrag.Value = CalbeTra.c_format.to_string(aRow("FIXBEITRAG"), "0.00")
            ucnBeitragMin.Value = CalbeTra.c_format.to_string(aRow("MIN_BEITRAG"), "0.00")
            ucnFlache.Value = CalbeTra.c_format.to_string(aRow("FLACHE"), "0.0000")
            ucnWeitere.Value = CalbeTra.c_format.to_string(aRow("WEITERE"), "0.00")
            uccAngefangene.ValueChecked = aRow("ANGEFANGENE")
            ucnFlachenBeitrag.Value = CalbeTra.c_format.to_string(aRow("FLACHENBEIRTRAG"), "0.00")

            ' Prefixing "0" turns an empty type ID into "0" and, for example, "7" into "07".
            uchBeitragTyp.ValueID = 0 & aRow("ID_T_BEITRAGTYP").ToString
            uchBeitragTyp.Value = aRow("BEITRAG_TYPNUMMER").ToString
            uchBeitragTyp.ValueLong = aRow("BEITRAG_TYPLANG").ToString
        End If
        aRow = Nothing

        EnableButtons(True)
    End Sub
    Private Sub gvGebuhren_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGebuhren.FocusedRowChanged
        If bbiSpeichern.Enabled = True Then
            Exit Sub
        End If

        Dim aRow As DataRow
        aRow = gvGebuhren.GetDataRow(gvGebuhren.FocusedRowHandle)
        If gvGebuhren.FocusedRowHandle < 0 Then
            uctGebuhrBezeich.Value = ""
            ucnGebuhrWert.Value = ""
            uctGebuhrKennzeich.Value = ""
        Else
            uctGebuhrBezeich.Value = aRow("NAME").ToString
            ucnGebuhrWert.Value = CalbeTra.c_format.to_string(aRow("WERT"), "0.00")
            uctGebuhrKennzeich.Value = aRow("KENNZEICHEN").ToString
        End If
        aRow = Nothing

        EnableButtons(True)
    End Sub

    Private Sub F_ADR_Anderung_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            ' Yes runs the save; if bbiSpeichern is still enabled afterwards the save did not
            ' finish, so closing is cancelled. No discards through bbiAbbrechen, and Cancel keeps
            ' the form open.
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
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

        ' The window layout is stored only when the close goes ahead, because every cancelling
        ' branch exits before this line.
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub
    Private Sub F_ADR_Anderung_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub F_ADR_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown


    End Sub

    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub bbiNeu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Puts the form into edit mode; the "NEW" tag marks a new record, while bbiBearbeiten sets
        ' the tag to "" for an edit of the current one.
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ' Only the editors of the active tab are cleared and focused; this Select has no case for
        ' xtpWaldb, so on that tab only the mode and the tag change.
        Select Case xtcAdr.SelectedTabPage.Name

            Case xtpZert.Name
                uchZertArt.ValueID = ""
                uchZertArt.Value = ""
                uchZertArt.ValueLong = ""
                ucnZertProzent.Value = ""
                uctZertNr.Value = ""
                ucdZertDatumVon.Value = ""
                ucdZertDatumBis.Value = ""
                uchZertArt.Focus()
                SendKeys.Send("^")
            Case xtpBeitrage.Name
                ucnFixBeitrag.Value = ""
                ucnFlache.Value = ""
                ucnFlachenBeitrag.Value = ""
                ucnWeitere.Value = ""
                uccAngefangene.ValueChecked = Nothing
                uchBeitragTyp.ValueID = ""
                uchBeitragTyp.Value = ""
                uchBeitragTyp.ValueLong = ""
                ucnBeitragMin.Value = ""
                ucnFixBeitrag.Focus()

            Case xtpGebuhren.Name
                uctGebuhrBezeich.Value = ""
                ucnGebuhrWert.Value = ""
                uctGebuhrKennzeich.Value = ""
                uctGebuhrBezeich.Focus()
        End Select
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""

        ' Editing keeps the editor values loaded by the focus handlers and only moves the input
        ' focus to the first field of the active tab, including the xtpWaldb tab.
        Select Case xtcAdr.SelectedTabPage.Name
            Case xtpZert.Name
                uchZertArt.Focus()
            Case xtpBeitrage.Name
                ucnFixBeitrag.Focus()
            Case xtpGebuhren.Name
                uctGebuhrBezeich.Focus()
            Case xtpWaldb.Name
                ucdWBdatumEintritt.Focus()
        End Select
    End Sub

End Class
