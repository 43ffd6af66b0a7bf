' Keeps the height positions (HAB_HOEHEN_HAB) of one height header in step with the grid table
' dtHabHoehen, creating, deleting, copying and recalculating the linked HAB rows so that there is
' one per grid row. The selected item always becomes the first position and the pattern that the
' other HAB rows are copied from, and grid row i is written to position i. The remaining event
' handlers open the price calculation, switch the ribbon context when the tab changes, rerun
' cursor control and give focus back to the form after an add-on has run.
Imports DevExpress.Data.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports Microsoft.Data.SqlClient
Imports Microsoft.VisualBasic.ApplicationServices
Imports LanviVo
Imports DorlaVex
Imports CalneRio

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIHabHoehenKopf is the height header and ID_Item the HAB row being edited; dtHabHoehen,
    ''' IdHabKopf, cl_Menge and the HAB_ZUSATZ controls are form state that this method reads.
    ''' </summary>
    Private Sub WriteHoehen(pIHabHoehenKopf As Integer, ID_Item As Integer)
        Dim bolID_Item_exist As Boolean
        Dim dtHoehenPos As DataTable
        Dim i As Integer

        ' With no grid rows the header is reduced to the single position for ID_Item, and its
        ' piece count, share and stock list are cleared.
        If dtHabHoehen Is Nothing OrElse dtHabHoehen.Rows.Count = 0 Then 'Wenn keine Stücklisten eingestellt, diese entfernen
            bolID_Item_exist = False

            dtHoehenPos = C_Data.Table("SELECT ID,ID_HAB FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf)
            For i = 0 To dtHoehenPos.Rows.Count - 1
                If dtHoehenPos.Rows(i).Item("ID_HAB") = ID_Item Then 'Position aktualisieren
                    bolID_Item_exist = True
                Else 'Position entfernen
                    ' Every other linked HAB row is removed, with its HAB_ZUSATZ and HAB_RECH_DATA
                    ' rows deleted before the HAB row itself.
                    C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf & " AND ID_HAB = " & dtHoehenPos.Rows(i).Item("ID_HAB"))
                    C_Data.ExecuteSQL("DELETE FROM HAB_ZUSATZ WHERE ID_HAB = " & dtHoehenPos.Rows(i).Item("ID_HAB"))
                    C_Data.ExecuteSQL("DELETE FROM HAB_RECH_DATA WHERE ID_HAB = " & dtHoehenPos.Rows(i).Item("ID_HAB"))
                    C_Data.ExecuteSQL("DELETE FROM HAB WHERE ID = " & dtHoehenPos.Rows(i).Item("ID_HAB"))
                End If
            Next
            dtHoehenPos = Nothing

            If Not bolID_Item_exist Then 'Neue Stückliste anlegen
                ' Key value 0 is passed here, so the link between the header and ID_Item is
                ' written as a new position when it does not exist yet.
                C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", 0, {{"ID_HAB_HOEHEN_KOPF", pIHabHoehenKopf}, {"ID_HAB", ID_Item}})
            End If

            C_Data.ExecuteSQL("UPDATE HAB_HOEHEN_HAB SET STK = NULL,ANTEIL=NULL WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf) 'Stückliste aktualisieren
            C_Data.ExecuteSQL("UPDATE HAB SET ID_T_STKL = NULL WHERE ID = " & ID_Item)

            Exit Sub
        End If


        Dim strSelectRest As String = ""
        ' TOP 0 returns only the schema, so every HAB column except ID and ROW_VERSION becomes
        ' "COL = B.COL"; for columns A and B the result is "A = B.A,B = B.B".
        Dim dtHabKopf As DataTable = C_Data.Table("SELECT TOP 0 * FROM HAB")
        For i = 0 To dtHabKopf.Columns.Count - 1
            If dtHabKopf.Columns(i).ColumnName <> "ID" AndAlso dtHabKopf.Columns(i).ColumnName <> "ROW_VERSION" Then
                strSelectRest &= IIf(strSelectRest = "", "", ",") & dtHabKopf.Columns(i).ColumnName & " = B." & dtHabKopf.Columns(i).ColumnName
            End If
        Next
        dtHabKopf = Nothing

        bolID_Item_exist = False

        ' Each entry is a two-element array. The row for ID_Item goes to index 0 and all others
        ' are appended, so index 0 is always the pattern row.
        Dim ArrList_HoehenPos As New ArrayList '0=ID_HAB_HOEHEN_HAB,1=ID_HAB
        dtHoehenPos = C_Data.Table("SELECT ID,ID_HAB FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf)
        For i = 0 To dtHoehenPos.Rows.Count - 1
            If dtHoehenPos.Rows(i).Item("ID_HAB") = ID_Item Then 'Position aktualisieren
                bolID_Item_exist = True
                ArrList_HoehenPos.Insert(0, {dtHoehenPos.Rows(i).Item("ID"), dtHoehenPos.Rows(i).Item("ID_HAB")})
            Else
                ArrList_HoehenPos.Add({dtHoehenPos.Rows(i).Item("ID"), dtHoehenPos.Rows(i).Item("ID_HAB")})
            End If
        Next
        dtHoehenPos = Nothing


        ' Index 0 must hold ID_Item even when it was not linked, so a position is created for it
        ' first and inserted at the front.
        If Not bolID_Item_exist Then
            Dim NewHabHoehenMantel As Integer = 0
            ' The variable passed as the key starts at 0 and is stored afterwards as this
            ' position's HAB_HOEHEN_HAB ID.
            C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", NewHabHoehenMantel, {{"ID_HAB_HOEHEN_KOPF", pIHabHoehenKopf}, {"ID_HAB", ID_Item}})
            ArrList_HoehenPos.Insert(0, {NewHabHoehenMantel, ID_Item})

        End If


        ' The loop brings the number of positions to the number of grid rows. Surplus positions
        ' are taken from the end, so with at least one grid row index 0 (ID_Item) is never
        ' deleted. For 4 positions and 2 rows, the last two are removed; for 1 position and 3
        ' rows, two new ones are added.
        While ArrList_HoehenPos.Count <> dtHabHoehen.Rows.Count
            If ArrList_HoehenPos.Count > dtHabHoehen.Rows.Count Then 'Letzte Stückliste entfernen
                C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_HAB WHERE ID = " & ArrList_HoehenPos(ArrList_HoehenPos.Count - 1)(0))
                C_Data.ExecuteSQL("DELETE FROM HAB_ZUSATZ WHERE ID_HAB = " & ArrList_HoehenPos(ArrList_HoehenPos.Count - 1)(1))
                C_Data.ExecuteSQL("DELETE FROM HAB_RECH_DATA WHERE ID_HAB = " & ArrList_HoehenPos(ArrList_HoehenPos.Count - 1)(1))
                C_Data.ExecuteSQL("DELETE FROM HAB WHERE ID = " & ArrList_HoehenPos(ArrList_HoehenPos.Count - 1)(1))
                ArrList_HoehenPos.Remove(ArrList_HoehenPos(ArrList_HoehenPos.Count - 1))

            Else
                ' New HAB rows come from the stored procedure wfp_HAB_INS for the form's HAB
                ' header and the current user; the first column of its first row is taken as the
                ' new ID.
                Dim NewID_HAB As Integer = C_Data.Table("wfp_HAB_INS", New SqlParameter(2) {
                        C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}).Rows(0)(0)

                Dim NewHabHoehenMantel As Integer = 0
                C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", NewHabHoehenMantel, {{"ID_HAB_HOEHEN_KOPF", pIHabHoehenKopf}, {"ID_HAB", NewID_HAB}})
                ArrList_HoehenPos.Add({NewHabHoehenMantel, NewID_HAB})
            End If
        End While


        ' Starts at 1 because index 0 is ID_Item itself; every other HAB row receives a copy of
        ' all of ID_Item's columns through a self-join on HAB.
        For i = 1 To ArrList_HoehenPos.Count - 1 'HAB updaten
            C_Data.ExecuteSQL("UPDATE HAB SET " & strSelectRest & " FROM HAB INNER JOIN HAB B ON B.ID = " & ID_Item & " WHERE HAB.ID = " & ArrList_HoehenPos(i)(1))
        Next
        ' ID_Item's values are read after the copy and feed the quantity calculation of every
        ' position; Rows(0) requires the item to exist.
        Dim drHabKopf As DataRow = C_Data.Table("SELECT HAB.ID,HAB.STK,HAB.DM,HAB.LAENGE,HAB.RINDE_WERT,ISNULL(HAB.RINDE_PROZENT,0) AS RINDE_PROZENT,HAB.UFAKT,HAB.ID_T_ME,ISNULL(HAB.MANUEL_KUBATUR_UFAKT,0) AS MANUEL_KUBATUR_UFAKT,HAB.ID_T_HOLZART,HAB.ID_T_HOLZSORTE,HAB.ID_T_GKL,HAB.ID_T_RINDENKENNZ,HAB.LAENGE,HAB.TROCKEN " &
                        "FROM HAB LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART AND T_ERFASSUNGSART.EINZELSTAMM_CALC = 1 " &
                        "WHERE HAB.ID = " & ID_Item).Rows(0)

        ' Position i takes grid row i, so ID_Item gets the first grid row.
        For i = 0 To ArrList_HoehenPos.Count - 1 'HAB_HOEHEN_HAB
            Dim sKubatur As String = dtHabHoehen.Rows(i).Item("KUBATUR").ToString
            Dim sMenge As String = dtHabHoehen.Rows(i).Item("MENGE").ToString

            ' cl_Menge is reset first so that results from the previous position cannot carry over
            ' into this one.
            cl_Menge.SetNull()
            cl_Menge.SetValue(
                drHabKopf.Item("ID_T_ME").ToString,
                sMenge,
                sKubatur,
                drHabKopf.Item("UFAKT").ToString,
                drHabKopf.Item("MANUEL_KUBATUR_UFAKT"),
                drHabKopf.Item("ID_T_HOLZART").ToString,
                drHabKopf.Item("ID_T_HOLZSORTE").ToString,
                drHabKopf.Item("ID_T_GKL").ToString,
                drHabKopf.Item("ID_T_RINDENKENNZ").ToString,
                drHabKopf.Item("LAENGE").ToString,
                drHabKopf.Item("TROCKEN").ToString)

            ' Decimal values are built into the SQL text with commas turned into points, so under
            ' a culture with a decimal comma 12,5 becomes 12.5. Derived quantities and factors
            ' that cl_Menge returns as an empty string are written as NULL, and the manual flags
            ' as 1 or 0.
            C_Data.ExecuteSQL("UPDATE HAB SET ID_T_STKL = " & Convert.ToInt32(dtHabHoehen.Rows(i).Item("ID_T_STKL")) & "," &
                "MENGE = " & CDec(sMenge).ToString.Replace(",", ".") & "," &
                "KUBATUR = " & CDec(sKubatur).ToString.Replace(",", ".") & "," &
                "MENGE_RM = " & If(cl_Menge.RM.Menge <> "", CDec(cl_Menge.RM.Menge).ToString.Replace(",", "."), "NULL") & "," &
                "MENGE_ATTO = " & If(cl_Menge.ATTO.Menge <> "", CDec(cl_Menge.ATTO.Menge).ToString.Replace(",", "."), "NULL") & "," &
                "MENGE_SRM = " & If(cl_Menge.SRM.Menge <> "", CDec(cl_Menge.SRM.Menge).ToString.Replace(",", "."), "NULL") & "," &
                "MENGE_MWH = " & If(cl_Menge.MWH.Menge <> "", CDec(cl_Menge.MWH.Menge).ToString.Replace(",", "."), "NULL") & "," &
                "MENGE_TRANSP = " & If(cl_Menge.TRANSP.Menge <> "", CDec(cl_Menge.TRANSP.Menge).ToString.Replace(",", "."), "NULL") & "," &
                "MENGE_LUTRO = " & If(cl_Menge.LUTRO.Menge <> "", CDec(cl_Menge.LUTRO.Menge).ToString.Replace(",", "."), "NULL") & "," &
                "UFAKT_RM = " & If(cl_Menge.RM.Ufakt <> "", CDec(cl_Menge.RM.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                "UFAKT_ATTO = " & If(cl_Menge.ATTO.Ufakt <> "", CDec(cl_Menge.ATTO.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                "UFAKT_SRM = " & If(cl_Menge.SRM.Ufakt <> "", CDec(cl_Menge.SRM.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                "UFAKT_MWH = " & If(cl_Menge.MWH.Ufakt <> "", CDec(cl_Menge.MWH.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                "UFAKT_TRANSP = " & If(cl_Menge.TRANSP.Ufakt <> "", CDec(cl_Menge.TRANSP.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                "UFAKT_LUTRO = " & If(cl_Menge.LUTRO.Ufakt <> "", CDec(cl_Menge.LUTRO.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                "MANUEL_RM_UFAKT = " & If(cl_Menge.RM.Manual, 1, 0) & "," &
                "MANUEL_ATTO_UFAKT = " & If(cl_Menge.ATTO.Manual, 1, 0) & "," &
                "MANUEL_SRM_UFAKT = " & If(cl_Menge.SRM.Manual, 1, 0) & "," &
                "MANUEL_MWH_UFAKT = " & If(cl_Menge.MWH.Manual, 1, 0) & "," &
                "MANUEL_TRANSP_UFAKT = " & If(cl_Menge.TRANSP.Manual, 1, 0) & "" &
                " WHERE ID = " & ArrList_HoehenPos(i)(1))


            ' The HAB_ZUSATZ row keyed by this position's HAB ID receives the current values of
            ' the reference, date, number, text and flag controls, so all positions share the same
            ' additional data.
            C_Layout.ExecuteFormatSQL("HAB_ZUSATZ", "ID_HAB", ArrList_HoehenPos(i)(1),
                {{"ID_T_RELTABLE1", uchRelTable1Hab},
                {"ID_T_RELTABLE2", uchRelTable2Hab},
                {"ID_T_RELTABLE3", uchRelTable3Hab},
                {"ID_T_RELTABLE4", uchRelTable4Hab},
                {"ID_T_RELTABLE5", uchRelTable5Hab},
                {"FREIDATUM1", ucdFreiDatum1Hab},
                {"FREIDATUM2", ucdFreiDatum2Hab},
                {"FREIDATUM3", ucdFreiDatum3Hab},
                {"FREIDATUM4", ucdFreiDatum4Hab},
                {"FREIDATUM5", ucdFreiDatum5Hab},
                {"FREINUM1", ucnFreiNum1Hab},
                {"FREINUM2", ucnFreiNum2Hab},
                {"FREINUM3", ucnFreiNum3Hab},
                {"FREINUM4", ucnFreiNum4Hab},
                {"FREINUM5", ucnFreiNum5Hab},
                {"FREITEXT1", uctFreiText1Hab},
                {"FREITEXT2", uctFreiText2Hab},
                {"FREITEXT3", uctFreiText3Hab},
                {"FREITEXT4", uctFreiText4Hab},
                {"FREITEXT5", uctFreiText5Hab},
                {"FREIBIT1", uccFreiBit1Hab},
                {"FREIBIT2", uccFreiBit2Hab},
                {"FREIBIT3", uccFreiBit3Hab},
                {"FREIBIT4", uccFreiBit4Hab},
                {"FREIBIT5", uccFreiBit5Hab}})


            ' The position row is rewritten with its HAB ID and the grid row's piece count and
            ' share.
            C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", ArrList_HoehenPos(i)(0),
                {{"ID_HAB", CInt(ArrList_HoehenPos(i)(1))},
                {"STK", dtHabHoehen.Rows(i).Item("STK")},
                {"ANTEIL", dtHabHoehen.Rows(i).Item("ANTEIL")}})
        Next

    End Sub

    Private Sub uchBetriebsNrHab_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles uchBetriebsNrHab.Validating

    End Sub

    Private Sub bbiPreiskalkulation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreiskalkulation.ItemClick
        ' The price calculation form receives the HAB header and the form's read-only state.
        Dim frmPrK As New F_HAB_Preiskalkulation
        frmPrK.Run(IdHabKopf, bolReadOnly)
    End Sub

    Private Sub xtcHAB_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcHAB.SelectedPageChanged
        ' A tab change without a target page changes nothing in the ribbon.
        If e.Page Is Nothing Then Return

        ' Any page other than the three listed below falls back to the header ribbon page key.
        Dim strRibbonPag As String = "HAB_TAB_KOPF"

        Select Case e.Page.Name
            Case xtpHabdaten.Name
                strRibbonPag = "HAB_TAB_HAB"
            Case xtpPolterdaten.Name
                strRibbonPag = "HAB_TAB_POLTER"
            Case xtpLosdaten.Name
                strRibbonPag = "HAB_TAB_LOS"
        End Select

        ' Each tab change builds a new C_FormAction and subscribes ShowAddOnFocusUser to it.
        ' GetSelectedIDs is handed over as the callback that the ribbon action uses to get its
        ' IDs.
        Dim frmAction As New C_FormAction(Me)
        AddHandler frmAction.ActionAfterAddonExecuted, AddressOf ShowAddOnFocusUser
        frmAction.CustomRibbonAction(strRibbonPag, AddressOf GetSelectedIDs)

    End Sub

    Private Sub uchKalamitat_ValueChanged() Handles uchKalamitat.ValueChanged
        ' A change to the calamity field reruns cursor control with an empty argument.
        Call CursorSteuerung("")
    End Sub

    Private Sub ShowAddOnFocusUser(AddonID As Integer)
        ' After an add-on ran, the form takes the focus back for the user.
        Activate()
        Focus()
    End Sub

End Class
