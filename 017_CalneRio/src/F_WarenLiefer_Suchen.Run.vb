' Runs a modal search dialog. Run stores the caller's catalog ID, ACL filter and invoice header
' ID, loads localized strings, and fills a checklist of goods groups from the database,
' pre-checking the user's last saved selection. It then refreshes the grid and shows the form.
' When bAusWahl is True after the dialog closes, values from the selected grid row are written
' back through the ByRef parameters. EnableButtons switches the toolbar on or off.
Partial Public Class F_WarenLiefer_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWarenSuchenDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    '*****************************************************************************************
    '*   Auswahl der Warengruppen
    '*

    Public Function Run(ByVal pIdAcl As String, ByRef pIdWarenKatalogByRef As String, ByRef pIdWarenLieferscheinByRef As String, ByVal pID_RECH_KOPF As Integer) As Boolean

        ' Prefixing "0" means an empty catalog ID becomes "0" and "15" becomes "015".
        IdWarenKatalog = "0" & pIdWarenKatalogByRef
        strIdAclWhere = pIdAcl
        ID_RECH_KOPF = pID_RECH_KOPF

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        With New C_FormAction(Me)
            .InitCustomActionMenu()
        End With

        colString = MidetorLocCore.C_Loc.LoadColString(2, "2423,2853,165,262,265,413,721,723,684,683,685,693,759,760,691,692,686,687,688,689,690,681,695,682,758,680,734,757,756,735,2191,2192,2194,2196,2197,2198,2199,2200,2201,2202,2203,2204,2142,2149,2150,2205,2209,2210,2211,487,2212,2213,511,2214,2215,2216,2217,2218,2219,2220,2221,2222,2223,2224,2225,2226,2642,2643,2644,2703,2697,91,1874,1875,2545,2695,2696,2547", "")

        Dim IdKatGuelti As String = LanviVo.c_LetzteWerte.getTextUser("WarenBRIRIVO_GR", LanviVo.C_SharedData.ID_User)
        clbcWarenGr.Items.Clear()
        Dim DtTab As DataTable

        DtTab = DorlaVex.C_Data.Table(" 	SELECT T_WAREN_GR.ID,T_WAREN_GR.NUMMER,T_WAREN_GR.KURZ, T_WAREN_GR.LANG, T_WAREN_GR.ID_T_ME , T_ME.KURZ AS T_ME_KURZ, T_ME.LANG AS T_ME_LANG, T_WAREN_GR.LDNR, T_WAREN_GR.STANDART, T_WAREN_GR.UNZULASSIG   " & _
                     "FROM T_WAREN_GR  " & _
                     "LEFT JOIN T_ME ON T_ME.ID = T_WAREN_GR.ID_T_ME ")

        For i As Integer = 0 To DtTab.Rows.Count - 1
            ' Wrapping both the saved list and the ID in commas makes InStr match whole IDs only,
            ' so list "3,12" checks ID 12 but not 1 or 2. Groups flagged UNZULASSIG are added
            ' disabled.
            clbcWarenGr.Items.Add(New CalbeTra.MyList(DtTab.Rows(i)("LANG").ToString, DtTab.Rows(i)("ID"), DtTab.Rows(i)("ID")), IIf(InStr("," & IdKatGuelti & ",", "," & DtTab.Rows(i)("ID") & ",") = 0, CheckState.Unchecked, CheckState.Checked), Not DtTab.Rows(i)("UNZULASSIG"))
        Next

        DtTab = Nothing

        For i As Integer = 0 To clbcWarenGr.Items.Count - 1
            If clbcWarenGr.Items(i).CheckState = CheckState.Checked Then
                IdKatGuelti = IdKatGuelti & IIf(IdKatGuelti = "", "", ",") & CType(CType(clbcWarenGr.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value, CalbeTra.MyList).Tag
            End If
        Next

        RefreshGrid(0)

        EnableButtons(True)
        LanviVo.C_Position.LoadFormDX(Me, gcWaren)

        Me.ShowDialog()

        Run = bAusWahl

        If bAusWahl Then
            ' Only the first selected row is read, for both the catalog ID and LI_WAREN_ID.
            pIdWarenKatalogByRef = gvWaren.GetDataRow(gvWaren.GetSelectedRows(0))("ID")
            pIdWarenLieferscheinByRef = gvWaren.GetDataRow(gvWaren.GetSelectedRows(0))("LI_WAREN_ID")
        End If

    End Function

    Private Sub EnableButtons(Value As Boolean)
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        ' Choosing is allowed only when the grid has at least one row, even if Value is True.
        bbiAuswahl.Enabled = Value And gvWaren.RowCount > 0

        If Value Then
            gvWaren.Focus()
        End If
    End Sub

End Class
