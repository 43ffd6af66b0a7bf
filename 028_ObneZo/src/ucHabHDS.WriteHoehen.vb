' Keeps the HAB rows linked to one HAB_HOEHEN_HAB header in step with the rows of dtHabHoehen,
' using ID_Item as the template row. With no height rows, only the link to ID_Item survives and
' its split values are cleared. Otherwise the method collects the existing links with ID_Item
' first, then deletes or creates HAB rows until their count matches dtHabHoehen. It then copies
' ID_Item's columns onto the others and writes each row's own quantities, extra fields and link
' values. Row i of dtHabHoehen always maps to entry i of the link list.
Option Explicit On

Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' pIHabHoehenKopf selects the header whose links are rewritten. ID_Item is the HAB row that
    ''' stays and serves as the copy source.
    ''' </summary>
    Private Sub WriteHoehen(ByVal pIHabHoehenKopf As Integer, ByVal ID_Item As Integer)

        ' Empty or missing height data collapses the header to a single link. Every other linked
        ' HAB is deleted together with its dependent rows.
        If dtHabHoehen Is Nothing OrElse dtHabHoehen.Rows.Count = 0 Then
            Dim bFound As Boolean = False
            Dim dt As DataTable = C_Data.Table("SELECT ID,ID_HAB FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf)
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("ID_HAB") = ID_Item Then
                    bFound = True
                Else
                    ' The link row and the HAB_ZUSATZ and HAB_RECH_DATA rows go before the HAB row
                    ' itself, so nothing is left pointing at a deleted HAB.
                    C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf & " AND ID_HAB = " & dt.Rows(i)("ID_HAB"))
                    C_Data.ExecuteSQL("DELETE FROM HAB_ZUSATZ WHERE ID_HAB = " & dt.Rows(i)("ID_HAB"))
                    C_Data.ExecuteSQL("DELETE FROM HAB_RECH_DATA WHERE ID_HAB = " & dt.Rows(i)("ID_HAB"))
                    C_Data.ExecuteSQL("DELETE FROM HAB WHERE ID = " & dt.Rows(i)("ID_HAB"))
                End If
            Next
            dt = Nothing
            ' bFound is False when ID_Item had no link yet, so one is created. The result is
            ' exactly one link, to ID_Item.
            If Not bFound Then
                C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", 0, New Object(,) {{"ID_HAB_HOEHEN_KOPF", pIHabHoehenKopf}, {"ID_HAB", ID_Item}})
            End If
            ' Without split rows, the stored piece count, share and ID_T_STKL no longer apply.
            C_Data.ExecuteSQL("UPDATE HAB_HOEHEN_HAB SET STK = NULL,ANTEIL=NULL WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf)
            C_Data.ExecuteSQL("UPDATE HAB SET ID_T_STKL = NULL WHERE ID = " & ID_Item)
            Exit Sub
        End If

        ' sF becomes a SET list of every HAB column except ID and ROW_VERSION, each paired with
        ' the same column of alias B. For columns ID, DM, LAENGE, ROW_VERSION it yields "DM =
        ' B.DM,LAENGE = B.LAENGE". Reading the schema with TOP 0 means new HAB columns are copied
        ' without code changes.
        Dim sF As String = ""
        Dim dtHab As DataTable = C_Data.Table("SELECT TOP 0 * FROM HAB")
        For j As Integer = 0 To dtHab.Columns.Count - 1
            If dtHab.Columns(j).ColumnName <> "ID" AndAlso dtHab.Columns(j).ColumnName <> "ROW_VERSION" Then
                sF = sF & IIf(sF = "", "", ",") & dtHab.Columns(j).ColumnName & " = B." & dtHab.Columns(j).ColumnName
            End If
        Next
        dtHab = Nothing

        Dim sLines As Boolean = False
        Dim ar As New ArrayList
        ' Each ar entry is {link ID, HAB ID}. ID_Item's link is inserted at index 0 and the others
        ' are appended in query order.
        Dim dtHab_Line As DataTable = C_Data.Table("SELECT ID,ID_HAB FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = " & pIHabHoehenKopf)
        For i As Integer = 0 To dtHab_Line.Rows.Count - 1
            If dtHab_Line.Rows(i)("ID_HAB") = ID_Item Then
                sLines = True
                ar.Insert(0, New Object() {dtHab_Line.Rows(i)("ID"), dtHab_Line.Rows(i)("ID_HAB")})
            Else
                ar.Add(New Object() {dtHab_Line.Rows(i)("ID"), dtHab_Line.Rows(i)("ID_HAB")})
            End If
        Next
        dtHab_Line = Nothing

        ' If ID_Item had no link, one is created and placed at index 0. That way the first height
        ' row still lands on ID_Item.
        If Not sLines Then
            Dim iId As Integer = 0
            C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", iId, New Object(,) {{"ID_HAB_HOEHEN_KOPF", pIHabHoehenKopf}, {"ID_HAB", ID_Item}})
            ar.Insert(0, New Integer() {iId, ID_Item})
        End If

        ' The loop trims or grows ar until it has one entry per dtHabHoehen row. With 4 links and
        ' 2 rows, the last two links and their HAB data are deleted. With 1 link and 3 rows, two
        ' new HAB rows are created.
        While ar.Count <> dtHabHoehen.Rows.Count
            If ar.Count > dtHabHoehen.Rows.Count Then
                ' Removal always takes the last entry. Index 0, ID_Item, is removed last and is
                ' kept whenever dtHabHoehen has any row.
                C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_HAB WHERE ID = " & ar(ar.Count - 1)(0))
                C_Data.ExecuteSQL("DELETE FROM HAB_ZUSATZ WHERE ID_HAB = " & ar(ar.Count - 1)(1))
                C_Data.ExecuteSQL("DELETE FROM HAB_RECH_DATA WHERE ID_HAB = " & ar(ar.Count - 1)(1))
                C_Data.ExecuteSQL("DELETE FROM HAB WHERE ID = " & ar(ar.Count - 1)(1))
                ar.Remove(ar(ar.Count - 1))
            Else
                ' The stored procedure creates a new HAB row under IdHabKopf for the current user.
                ' Its first result cell is read as the new HAB ID.
                Dim iId As Integer = C_Data.Table("wfp_HAB_INS", New SqlParameter() {
                                                  C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf),
                                                  C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                  C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}).Rows(0)(0)
                Dim iId2 As Integer = 0
                ' The new HAB gets a link to this header, and the pair is appended so it matches
                ' the next dtHabHoehen row.
                C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", iId2, New Object(,) {{"ID_HAB_HOEHEN_KOPF", pIHabHoehenKopf}, {"ID_HAB", iId}})
                ar.Add(New Integer() {iId2, iId})
            End If
        End While

        ' Starting at 1 skips ID_Item itself. Every other HAB receives all of ID_Item's columns as
        ' they are before the per-row updates below, which then overwrite the row-specific fields.
        For i As Integer = 1 To ar.Count - 1
            C_Data.ExecuteSQL("UPDATE HAB SET " & sF &
                              " FROM HAB INNER JOIN HAB B ON B.ID = " & ID_Item &
                              " WHERE HAB.ID = " & ar(i)(1))
        Next

        ' The template's unit, conversion factor, wood data, length and dryness feed the quantity
        ' calculation for every row. Rows(0) requires the ID_Item row to exist.
        Dim dr As DataRow = C_Data.Table("SELECT HAB.ID,HAB.STK,HAB.DM,HAB.LAENGE,HAB.RINDE_WERT,ISNULL(HAB.RINDE_PROZENT,0) AS RINDE_PROZENT,HAB.UFAKT,HAB.ID_T_ME,ISNULL(HAB.MANUEL_KUBATUR_UFAKT,0) AS MANUEL_KUBATUR_UFAKT,HAB.ID_T_HOLZART,HAB.ID_T_HOLZSORTE,HAB.ID_T_GKL,HAB.ID_T_RINDENKENNZ,HAB.LAENGE,HAB.TROCKEN" &
                                         " FROM HAB LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART AND T_ERFASSUNGSART.EINZELSTAMM_CALC = 1" &
                                         " WHERE HAB.ID = " & ID_Item).Rows(0)

        For i As Integer = 0 To ar.Count - 1
            Dim sKubatur As String = dtHabHoehen.Rows(i)("KUBATUR").ToString
            Dim sMenge As String = dtHabHoehen.Rows(i)("MENGE").ToString
            ' cl_Menge is shared across iterations. It is reset first so no derived quantity from
            ' the previous row carries over.
            cl_Menge.SetNull()
            cl_Menge.SetValue(dr("ID_T_ME").ToString, sMenge, sKubatur, dr("UFAKT").ToString, dr("MANUEL_KUBATUR_UFAKT"), dr("ID_T_HOLZART").ToString, dr("ID_T_HOLZSORTE").ToString, dr("ID_T_GKL").ToString, dr("ID_T_RINDENKENNZ").ToString, dr("LAENGE").ToString, dr("TROCKEN").ToString)
            ' Decimals are turned into SQL literals by swapping a comma for a point. Under a comma
            ' culture, 1,5 becomes 1.5. A derived quantity or factor that cl_Menge leaves as an
            ' empty string is written as NULL. ID_Item's own row, at index 0, is updated here as
            ' well.
            C_Data.ExecuteSQL("UPDATE HAB SET ID_T_STKL = " & dtHabHoehen.Rows(i)("ID_T_STKL") & "," &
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
                              "MANUEL_TRANSP_UFAKT = " & If(cl_Menge.TRANSP.Manual, 1, 0) &
                              "" & " WHERE ID = " & ar(i)(1))
            ' The HAB_ZUSATZ row keyed by this HAB ID is written from the control's shared
            ' extra-field inputs, so every split row gets the same values.
            C_Layout.ExecuteFormatSQL("HAB_ZUSATZ", "ID_HAB", ar(i)(1), New Object(,) {
                    {"ID_T_RELTABLE1", uchRelTable1Hab},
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
                    {"FREIBIT5", uccFreiBit5Hab}
                })
            ' The link row is repointed to its HAB and given this height row's piece count and
            ' share.
            C_Layout.ExecuteFormatSQL("HAB_HOEHEN_HAB", "ID", ar(i)(0), New Object(,) {
                    {"ID_HAB", CInt(ar(i)(1))},
                    {"STK", dtHabHoehen.Rows(i)("STK")},
                    {"ANTEIL", dtHabHoehen.Rows(i)("ANTEIL")}
                })
        Next

    End Sub

End Class
