' Code for F_Auftrag that controls the gvDef_Stamm grid's in-cell editors and how its cells look.
' Cell drawing greys out locked columns and marks cells whose companion column (same name plus an
' underscore) holds a message. ShowingEditor and the Validating handlers pass the lock and value
' checks to c_hab with the context strings "EINZEL" or "AUFTRAG". When a contract is accepted on a
' row flagged IST_WALDBESITZER and INCOTERM_MATRIX is on, related contracts and their customer
' addresses are queried once and copied into the grid rows by matching ID_T_KAT_ADRESS.
' Double-clicks on the customer and contract editors reuse their KeyUp help handlers, and the
' Gemarkung help is filtered by the address IdAdrWB finds.
Imports ObneZo.C_hab.H_TABLE_KEY
Imports JalviVia
Imports DevExpress.XtraBars.Navigation
Imports ObraBex.C_GridEditor
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports CalneRio
Imports LanreTo.C_DATA

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Only data rows (non-negative handles) are styled, so header and group rows keep their
    ''' default look. Every field is read through ToString, so a DBNull value compares equal to the
    ''' empty string and counts as absent.
    ''' </summary>
    Private Sub gvDef_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvDef_Stamm.CustomDrawCell
        If e.RowHandle >= 0 Then
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo = CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo)
            ' val is compared with UPD_RECH_KUNDE and UPD_RECH_PREIS. On an invoiced row
            ' (RECH_KOPFNUMMER filled), any other value makes that cell look locked.
            Const val As String = "EINZEL"

            Select Case e.Column.FieldName

                ' Each Case follows one pattern: an optional grey-out, then an error mark when the
                ' key column and its underscore companion are both filled and the companion
                ' differs from Leer. The companion text is passed to ErrorCell.
                Case Is = "ADR_NUMMER"
                    If (Not sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() = "") AndAlso
                       (Not val = sender.GetRowCellValue(e.RowHandle, "UPD_RECH_KUNDE").ToString()) Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    End If
                    If (Not sender.GetRowCellValue(e.RowHandle, "ADR_ID").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString())
                    End If

                ' HAB_ columns have no grey-out branch; only the error mark applies.
                Case Is = "HAB_ADR_NUMMER"
                    If (Not sender.GetRowCellValue(e.RowHandle, "HAB_ADR_ID").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "HAB_ID_ADR_").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "HAB_ID_ADR_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "HAB_ID_ADR_").ToString())
                    End If

                Case Is = "PREIS_EINH"
                    ' VB binds AndAlso tighter than OrElse, so this reads (invoiced AndAlso not
                    ' EINZEL) OrElse PREISE_EDIT is off. With the setting off, every price cell is
                    ' greyed, invoiced or not.
                    If (Not sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() = "") AndAlso
                       (Not val = sender.GetRowCellValue(e.RowHandle, "UPD_RECH_PREIS").ToString()) OrElse
                        LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") = False Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    End If
                    If (Not sender.GetRowCellValue(e.RowHandle, "PREIS_EINH").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString())
                    End If

                Case Is = "HAB_PREIS_EINH"
                    If (Not sender.GetRowCellValue(e.RowHandle, "HAB_PREIS_EINH").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "HAB_PREIS_EINH_").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "HAB_PREIS_EINH_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "HAB_PREIS_EINH_").ToString())
                    End If

                Case Is = "T_ME_ID"
                    ' The unit column uses the same rule as the price, keyed on UPD_RECH_PREIS and
                    ' PREISE_EDIT.
                    If (Not sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() = "") AndAlso
                       (Not val = sender.GetRowCellValue(e.RowHandle, "UPD_RECH_PREIS").ToString()) OrElse
                        LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") = False Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    End If
                    If (Not sender.GetRowCellValue(e.RowHandle, "T_ME_ID").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString())
                    End If

                Case Is = "HAB_T_ME_ID"
                    If (Not sender.GetRowCellValue(e.RowHandle, "HAB_T_ME_ID").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "HAB_T_ME_ID_").ToString() = "") AndAlso
                        (Not sender.GetRowCellValue(e.RowHandle, "HAB_T_ME_ID_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "HAB_T_ME_ID_").ToString())
                    End If

                Case Is = "VERTRAG_KOPF_NUMMER"
                    ' The contract number uses the customer lock rule, keyed on UPD_RECH_KUNDE.
                    If (Not sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString() = "") AndAlso
                       (Not val = sender.GetRowCellValue(e.RowHandle, "UPD_RECH_KUNDE").ToString()) Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    End If
                    If (Not sender.GetRowCellValue(e.RowHandle, "VERTRAG_KOPF_ID").ToString() = "") AndAlso
                       (Not sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString() = "") AndAlso
                       (Not sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString())
                    End If

                Case Is = "HAB_VERTRAG_KOPF_NUMMER"
                    If (Not sender.GetRowCellValue(e.RowHandle, "HAB_VERTRAG_KOPF_ID").ToString() = "") AndAlso
                       (Not sender.GetRowCellValue(e.RowHandle, "HAB_ID_VERTRAG_KOPF_").ToString() = "") AndAlso
                       (Not sender.GetRowCellValue(e.RowHandle, "HAB_ID_VERTRAG_KOPF_").ToString() = Leer) Then
                        JalviVia.C_GridDX.ErrorCell(e, sender.GetRowCellValue(e.RowHandle, "HAB_ID_VERTRAG_KOPF_").ToString())
                    End If

            End Select
        End If
    End Sub
    Private Sub gvRech_Def_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvDef_Stamm.ShowingEditor
        ' The grey-out in CustomDrawCell only changes the colour; editing is blocked here when
        ' c_hab returns False, which sets e.Cancel.
        e.Cancel = Not c_hab.RechData_GridShowEditor("EINZEL", sender)
    End Sub

    Private Sub riceKunde_DoubleClick(sender As Object, e As EventArgs) Handles riceKunde.DoubleClick
        ' A made-up Ctrl key release sends the double-click down the same help path as the
        ' keyboard.
        riceKunde_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.ControlKey))
    End Sub
    Private Sub riceKunde_KeyUp(sender As Object, e As KeyEventArgs) Handles riceKunde.KeyUp
        c_hab.RechData_GridKundeHelp("AUFTRAG", IdACL, sender, e)
    End Sub
    Private Sub riceVertrag_DoubleClick(sender As Object, e As EventArgs) Handles riceVertrag.DoubleClick
        riceVertrag_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.ControlKey))
    End Sub
    Private Sub riceVertrag_KeyUp(sender As Object, e As KeyEventArgs) Handles riceVertrag.KeyUp
        ' The form itself is passed instead of a context string, unlike the customer help.
        c_hab.RechData_GridVertragHelp(Me, IdACL, sender, e)
    End Sub

    Private Sub riceVertrag_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles riceVertrag.Validating
        ' The c_hab check runs first. The code below runs only when that check passed, the editor
        ' sits in gcDef_Stamm and the focused row is flagged IST_WALDBESITZER.
        e.Cancel = Not c_hab.RechData_GridVertrag_Validating("AUFTRAG", IdACL, 0, sender)
        If LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") AndAlso (e.Cancel = False) AndAlso sender.parent.name = gcDef_Stamm.Name AndAlso gvDef_Stamm.GetFocusedRowCellValue("IST_WALDBESITZER") Then
            ' Adding the string "0" in front turns an empty or DBNull value into "0" and, for
            ' example, "57" into "057", which converts to 57. An empty cell therefore gives 0
            ' instead of a conversion error.
            Dim idVertrag As Integer = (CStr(0) + gvDef_Stamm.GetFocusedRowCellValue("VERTRAG_KOPF_ID").ToString()) ' nach NULL-Feld kein Runden
            ' The first branch takes, for each ID_T_KAT_ADRESS, contracts linked to idVertrag
            ' through VERTRAG_KOPF_KV that are released, not closed and allowed by the ACL clause.
            ' HAVING keeps only categories with exactly one such contract, so MAX returns that
            ' one. UNION ALL adds idVertrag itself with its own category; 0{idVertrag} gives a
            ' literal such as 057, read as 57. The outer joins add the contract number and the
            ' customer address through ID_ADR_KU.
            Dim dt As DataTable = DorlaVex.C_DATA.Table($"SELECT A.ID_T_KAT_ADRESS,A.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER VKNR,ADR.ID AS ADR_ID,ADR.NUMMER AS ADR_NUMMER,ADR.KURZBEZEICHNUNG FROM (SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF FROM VERTRAG_KOPF_KV INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL {MidetorNGgen.C_Selection.ACL("VERTRAG_KOPF", IdACL)} WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = {idVertrag} GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1 UNION ALL SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0{idVertrag}) A LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU")
            Dim s As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
            Dim pButtonObj = gvDef_Stamm
            s = pButtonObj
            ' Called before the loop reads IS_VISIBLE on each row.
            C_hab.Incoterm_Visible(idVertrag, gcDef_Stamm.DataSource)
            ' When the contract is 0, no row is changed and the query result goes unused.
            If idVertrag <> 0 Then
                For r As Integer = 0 To s.RowCount - 1
                    Dim Rows() As DataRow = Nothing
                    ' Rows with IS_VISIBLE = 2 always have their contract and address cleared.
                    If s.GetRowCellValue(r, "IS_VISIBLE") = 2 Then
                        Rows = Nothing
                    Else
                        ' Relation ermittlung
                        Rows = dt.Select("ID_T_KAT_ADRESS = " & s.GetRowCellValue(r, "T_KAT_ADRESS_ID"))
                    End If
                    ' Without a match, all five contract and customer fields are set to DBNull
                    ' together; with a match, the first matching row fills all five.
                    If Rows Is Nothing OrElse Rows.Length = 0 Then
                        s.SetRowCellValue(r, "VERTRAG_KOPF_ID", DBNull.Value)
                        s.SetRowCellValue(r, "VERTRAG_KOPF_NUMMER", DBNull.Value)
                        s.SetRowCellValue(r, "ADR_ID", DBNull.Value)
                        s.SetRowCellValue(r, "ADR_NUMMER", DBNull.Value)
                        s.SetRowCellValue(r, "KURZBEZEICHNUNG", DBNull.Value)
                    Else
                        s.SetRowCellValue(r, "VERTRAG_KOPF_ID", Rows(0)("ID_VERTRAG_KOPF"))
                        s.SetRowCellValue(r, "VERTRAG_KOPF_NUMMER", Rows(0)("VKNR"))
                        s.SetRowCellValue(r, "ADR_ID", Rows(0)("ADR_ID"))
                        s.SetRowCellValue(r, "ADR_NUMMER", Rows(0)("ADR_NUMMER"))
                        s.SetRowCellValue(r, "KURZBEZEICHNUNG", Rows(0)("KURZBEZEICHNUNG"))
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub riceKunde_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles riceKunde.Validating
        ' Same check as the contract editor, but without the copying into other rows.
        e.Cancel = Not c_hab.RechData_GridKunde_Validating("AUFTRAG", IdACL, sender)
    End Sub

    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        ' Using disposes the help form whether or not a value was chosen.
        Using find As New CalneRio.F_A_T_GEMARKUNG
            ' The help receives the current ID, the address from IdAdrWB and the "HAB" context.
            ' ValuePressCtrlOK is set to "ID" only when RunHelp returns True.
            If find.RunHelp(uchGemarkung.ValueID, IdAdrWB, "HAB") Then
                uchGemarkung.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Returns the ADR_ID of the first data row flagged IST_WALDBESITZER. It returns 0 when that
    ''' ADR_ID is DBNull or when no row is flagged.
    ''' </summary>
    Private Function IdAdrWB() As Integer
        Dim result As Integer = 0
        For i As Integer = 0 To gvDef_Stamm.DataRowCount - 1
            ' The loop counts data rows by index, and GetRowHandle converts each index to the
            ' handle the cell reads need.
            Dim listSourceRow As Integer = gvDef_Stamm.GetRowHandle(i)
            If gvDef_Stamm.GetRowCellValue(listSourceRow, "IST_WALDBESITZER") Then
                ' IIf evaluates both branches; the string "0" is converted to Integer when
                ' assigned to result.
                result = IIf(IsDBNull(gvDef_Stamm.GetRowCellValue(listSourceRow, "ADR_ID")), "0", gvDef_Stamm.GetRowCellValue(listSourceRow, "ADR_ID"))
                Exit For
            End If
        Next
        Return result
    End Function

End Class
