' Fills the F_Losvorgabe detail fields from the grid and drives its help controls. When the
' focused grid row changes, that row's IDs, short texts and long texts are copied into the
' controls; an empty grid yields a blank row instead. The pick lists for Holzart, GKL and the STKL
' range are filtered by the selected Holzsorte, and changing the Holzsorte re-checks all four. The
' toolbar handlers chain button clicks, and when the form is shown with IdLosVorgabe 0 it starts a
' new entry with the shared ACL preset.
Imports LanviVo
Imports DorlaVex
Imports MidetorNGgen

Partial Public Class F_Losvorgabe
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvStamm_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged

        ' A negative handle means no row is focused, so a new, unattached row from the grid's
        ' DataTable is used; its DBNull values turn into empty strings through ToString below,
        ' which clears every field.
        Dim dr As DataRow

        'wenn es noch keine Eintraege gibt ==> Leerzeiles wird hier eingefuegt
        If gvMain.FocusedRowHandle < 0 Then

            ' speichern des aktuellen DataRow
            dr = CType(gcMain.DataSource, DataTable).NewRow

        Else

            'lesen der Parameter aus der Zeille des Grids
            dr = gvMain.GetDataRow(gvMain.FocusedRowHandle)

        End If

        'ID belegen
        IdLosVorgabe = "0" & dr("ID")

        ' The "0" prefix above makes the empty ID of a blank row count as 0. Each help control
        ' then takes its ID, short text and, where present, long text from the row's matching
        ' columns.
        uchACL.ValueID = dr("ID_ACL_ORG").ToString
        uchACL.Value = dr("ACLKURZ").ToString
        uchACL.ValueLong = dr("ACLLANG").ToString

        ucnOrdnung.Value = dr("ORDNUNG").ToString

        uctLos.Value = dr("LOSNR").ToString

        uchHolzsorte.ValueID = dr("ID_T_HOLZSORTE").ToString
        uchHolzsorte.Value = dr("T_HOLZSORTEKURZ").ToString
        uchHolzsorte.ValueLong = dr("T_HOLZSORTELANG").ToString

        uchHolzart.ValueID = dr("ID_T_HOLZART").ToString
        uchHolzart.Value = dr("T_HOLZARTKURZ").ToString
        uchHolzart.ValueLong = dr("T_HOLZARTLANG").ToString

        uchGkl.ValueID = dr("ID_T_GKL").ToString
        uchGkl.Value = dr("T_GKLKURZ").ToString
        uchGkl.ValueLong = dr("T_GKLLANG").ToString

        ' Both ends of the STKL range carry only an ID and a short text, with no long text.
        uchStklVon.ValueID = dr("ID_T_STKL_VON").ToString
        uchStklVon.Value = dr("T_STKLVONKURZ").ToString

        uchStklBis.ValueID = dr("ID_T_STKL_BIS").ToString
        uchStklBis.Value = dr("T_STKLBISKURZ").ToString

        ucnLaengeVon.Value = dr("LAENGE_VON").ToString
        ucnLaengeBis.Value = dr("LAENGE_BIS").ToString

        uchNA.ValueID = dr("ID_T_NA").ToString
        uchNA.Value = dr("T_NA_KURZ").ToString
        uchNA.ValueLong = dr("T_NA_LANG").ToString

        uchKalamitat.ValueID = dr("ID_T_KALAMITAET").ToString
        uchKalamitat.Value = dr("T_KALAMITAET_KURZ").ToString
        uchKalamitat.ValueLong = dr("T_KALAMITAET_LANG").ToString

        uchRindenkennz.ValueID = dr("ID_T_RINDENKENNZ").ToString
        uchRindenkennz.Value = dr("T_RINDENKENNZKURZ").ToString
        uchRindenkennz.ValueLong = dr("T_RINDENKENNZLANG").ToString

        uchKunde.ValueID = dr("ID_ADR").ToString
        uchKunde.Value = dr("ADRNUMMER").ToString
        uchKunde.ValueLong = dr("ADRKURZBEZEICHNUNG").ToString

        ' Buttons enablen
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' The grid may change rows only while bbiClose is enabled; otherwise focus stays on the
    ''' current row, so the fields keep showing it.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMain.BeforeLeaveRow

        ' Zeile nur verlassen, wenn nicht im Speichern/Schliessen Modus
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim FDetailInfo As New CalneRio.F_DetailInfo

        ' The detail info is opened for the current IdLosVorgabe in LOS_VORGABE, and the form is
        ' disposed as soon as Run returns.
        FDetailInfo.Run(IdLosVorgabe, "LOS_VORGABE")

        FDetailInfo.Dispose()

    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick

        ' Saving runs first. Closing follows only if bbiBearbeiten is enabled after the save.
        bbiSpeichern.PerformClick()

        ' bbiCloseClick nur aufrufen, wenn Button noch nicht gecklickt 
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()

    End Sub

    Private Sub gvStamm_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick

        ' A double-click edits only when the edit button is both enabled and visible, the same as
        ' a click the user could make.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If

    End Sub

    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim strSQL As String

        ' Only admissible Holzart rows (UNZULASSIG null or 0) linked through TSP_HS_HA to the
        ' selected Holzsorte are listed. The literal 0 is joined to SqlId's number, so ID 12
        ' becomes "= 012", which the database compares as 12; an empty selection becomes "= 00".
        strSQL = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG" &
           "   FROM T_HOLZART " &
           " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
           " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & SqlId(uchHolzsorte.ValueID) &
           " ORDER BY T_HOLZART.LDNR "
        C_Comm.uchSQL(uchHolzart, strSQL)
    End Sub

    Private Sub uchGkl_ValueChanged() Handles uchGkl.ValueChanged
    End Sub

    Private Sub uchGkl_ValueDataSource() Handles uchGkl.ValueDataSource
        Dim strSQL As String

        ' This uses the same Holzsorte filter as Holzart, here through TSP_HS_GKL.
        strSQL = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG" &
           "   FROM T_GKL " &
           " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" &
           " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & SqlId(uchHolzsorte.ValueID) &
           " ORDER BY T_GKL.LDNR "
        C_Comm.uchSQL(uchGkl, strSQL)
    End Sub

    Private Sub uchStklVon_ValueDataSource() Handles uchStklVon.ValueDataSource
        Dim strSQL As String

        ' The same query feeds both ends of the range, so "von" and "bis" offer the same STKL
        ' entries.
        strSQL = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG" &
           "   FROM T_STKL " &
           " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
            " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & SqlId(uchHolzsorte.ValueID) &
           " ORDER BY T_STKL.LDNR "
        C_Comm.uchSQL(uchStklVon, strSQL)
    End Sub

    Private Sub uchStklBis_ValueChanged() Handles uchStklBis.ValueChanged
    End Sub

    Private Sub uchStklBis_ValueDataSource() Handles uchStklBis.ValueDataSource
        Dim strSQL As String

        strSQL = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG" &
           "   FROM T_STKL " &
           " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
            " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & SqlId(uchHolzsorte.ValueID) &
           " ORDER BY T_STKL.LDNR "
        C_Comm.uchSQL(uchStklBis, strSQL)
    End Sub

    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged

        ' Each dependent field is checked again because its pick list depends on the Holzsorte.
        uchHolzart.ValueCheck()
        uchGkl.ValueCheck()
        uchStklVon.ValueCheck()
        uchStklBis.ValueCheck()
    End Sub

    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim lngID_ACL As Integer
        Dim strFrom As String = ""
        Dim strWhere As String = ""

        ' The "0" prefix turns an empty ACL ID into 0; "7" becomes "07" and parses as 7.
        ' MainFromWhere fills strFrom and strWhere by reference, and WHERE is added only if a
        ' condition came back.
        lngID_ACL = CInt("0" & uchACL.ValueID)
        Call C_Selection.MainFromWhere("ADR_KUNDE_HELP", strFrom, strWhere, lngID_ACL)

        Call C_Comm.uchSQL(uchKunde, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" &
               " FROM " & strFrom &
               IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub

    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        Dim F_Adresse_Suchen As New CalneRio.F_Adresse_Suchen

        ' The search form receives the current customer ID, the ADR_KUNDE_HELP selection and the
        ' ACL. If it returns True, ValuePressCtrlOK is set to "ID".
        If F_Adresse_Suchen.Run(uchKunde.ValueID, "ADR_KUNDE_HELP", CInt("0" & uchACL.ValueID)) Then
            uchKunde.ValuePressCtrlOK = "ID"
        End If

        F_Adresse_Suchen.Dispose()
    End Sub

    Private Sub F_Losvorgabe_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' An ID of 0 means no record was passed in, so a new entry is started. DoEvents lets
        ' pending messages, such as the first paint, run before New is clicked.
        If IdLosVorgabe = 0 Then
            Application.DoEvents()
            bbiNeu.PerformClick()


            ' After the New click, the ACL of C_SharedData.ID_ACL is read, and its ID, short text
            ' and long text are taken from the first row returned; ValueCheck then validates that
            ' value.
            Dim dt As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM ACL WHERE ID = " & CStr(C_SharedData.ID_ACL))

            uchACL.ValueID = dt.Rows(0)("ID").ToString
            uchACL.Value = dt.Rows(0)("KURZ").ToString
            uchACL.ValueLong = dt.Rows(0)("LANG").ToString

            dt = Nothing

            uchACL.ValueCheck()

        End If

    End Sub

    ''' <summary>
    ''' TryParse leaves id at 0 when the value is empty, Nothing or not numeric, so "abc" yields 0
    ''' and the queries always receive a number.
    ''' </summary>
    Private Shared Function SqlId(value As String) As Long
        Dim id As Long
        Long.TryParse(value, id)
        Return id
    End Function

End Class
