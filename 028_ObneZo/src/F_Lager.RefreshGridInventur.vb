' Partial form code for browsing and editing stock bookings and stocktakes of the warehouse in
' IdT_Lager. OpenRowClick and OpenRowClick2 take the focused row of the incoming or outgoing grid.
' Depending on the ID sign and bolInventur, they either show a read-only SQL result through
' C_Position.GridHelp or open F_Lager_Kopf; after a save, they refresh the stock grid and set
' bolChange. RefreshGridInventur reloads the stocktake header grid and can refocus a header. The
' edit button only switches into edit mode after the stocktake checks pass.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Partial Public Class F_Lager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' Line break that closes the "cannot be edited" message text (cZ: Zeilenumbruch).
    Private Const cZ As String = vbCrLf

    ''' <summary>
    ''' Never assigns the return value again, so callers get False on every path.
    ''' </summary>
    Private Function OpenRowClick() As Object
        OpenRowClick = False
        ' An empty ID cell becomes 0. IIf evaluates both arguments, but the test picks 0 whenever
        ' the cell text is empty.
        Dim IdLagerBuchung As Integer = IIf(gvZugang.GetFocusedRowCellValue("ID").ToString = "", 0, gvZugang.GetFocusedRowCellValue("ID"))

        ' A negative ID stands for a stocktake header stored as its negation. For example, -12
        ' lists the stocktake lines of LAGERINVENTUR_KOPF 12.
        If IdLagerBuchung < 0 Then 'Inventur
            ' Umbuchungsmenge is signed: a booking into the counted warehouse keeps its amount,
            ' and one into any other warehouse is negated, so 5 shows as -5. The LEFT JOIN keeps
            ' counted articles that have no matching booking.
            Dim strSql = "SELECT LAGERBUCHUNG.ID," &
                         "CONVERT(NVARCHAR(10), LAGERINVENTURBUCHUNG.DATUM_ANDERUNG,104) + ' ' + CONVERT(NVARCHAR(10), LAGERINVENTURBUCHUNG.DATUM_ANDERUNG,108) '" & ucdInventur.ValueCaption &
                         "',WARENKATALOG.KURZ '" & ColString("4003") & "'," &
                         "LAGERINVENTURBUCHUNG.MENGE '" & ColString("4001") & "'," &
                         "T_ME.KURZ '" & ColString("4002") & "'" &
                         ",LAGERBUCHUNG.MENGE_ZUGANG*CASE WHEN LAGERBUCHUNG.ID_T_LAGER = LAGERINVENTUR_KOPF.ID_T_LAGER THEN 1 ELSE -1 END 'Umbuchungsmenge'" &
                         ",T_LAGER.KURZ '" & ColString("4008") & "'" &
                         " FROM LAGERINVENTUR_KOPF" &
                         " INNER JOIN LAGERINVENTURBUCHUNG ON  LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID" &
                         " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG " &
                         " LEFT JOIN LAGERBUCHUNG ON LAGERBUCHUNG.IST_INVENTUR =1 AND LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID AND LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG = WARENKATALOG.ID" &
                         " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERINVENTUR_KOPF.ID_T_LAGER " &
                         " INNER JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME " &
                         " WHERE LAGERINVENTUR_KOPF.ID = " & -1 * IdLagerBuchung & " ORDER BY LAGERBUCHUNG.ID"

            C_Position.GridHelp(Me, gvZugang.ViewCaption, "", strSql)


        ElseIf IdLagerBuchung = 0 Then
            C_MssgBox.ucMssgBox("Buchung Kann nicht bearbeitet werden" & cZ, ucMssgBoxTyp.Exclamat, "", "")
        Else
            ' In stocktake mode, a positive ID is used directly as the stocktake header ID for
            ' this warehouse's stocktake bookings.
            If bolInventur Then
                Dim strSql = "SELECT LAGERBUCHUNG.ID," &
                             "CONVERT(NVARCHAR(10), LAGERBUCHUNG.DATUM,104) + ' ' + CONVERT(NVARCHAR(10), LAGERBUCHUNG.DATUM,108) '" & ucdInventur.ValueCaption &
                             "',WARENKATALOG.KURZ '" & ColString("4003") & "'," &
                             "LAGERBUCHUNG.MENGE_ZUGANG '" & ColString("4001") & "'," &
                             "T_ME.KURZ '" & ColString("4002") & "'," &
                             "LAGERINVENTURBUCHUNG.MENGE 'Umbuchungsmenge',    L.KURZ '" & ColString("4008") & "'" &
                             " FROM LAGERBUCHUNG" &
                             " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER" &
                             " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG" &
                             " INNER JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" &
                             " INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF" &
                             " LEFT JOIN T_LAGER L ON L.ID = LAGERINVENTUR_KOPF.ID_T_LAGER" &
                             " LEFT JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID AND LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG = WARENKATALOG.ID" &
                             " WHERE LAGERBUCHUNG.IST_INVENTUR = 1 AND LAGERBUCHUNG.ID_T_LAGER = " & IdT_Lager &
                             " AND LAGERINVENTUR_KOPF.ID = " & IdLagerBuchung & " ORDER BY LAGERBUCHUNG.ID"
                C_Position.GridHelp(Me, gvZugang.ViewCaption, "", strSql)
            Else
                Dim frmLagerKopf As New F_Lager_Kopf
                ' Read-only is forced when bbiClose is disabled; otherwise the form-wide
                ' bolReadOnly applies. Only a True result from Run, taken as a save, triggers the
                ' grid refresh and bolChange.
                If frmLagerKopf.Run(IdLagerBuchung, IdT_Lager, IIf(bbiClose.Enabled = True, bolReadOnly, True)) Then
                    RefreshGridLager()
                    bolChange = True
                End If
                ' Disposed explicitly because the dialog is created anew for each click.
                frmLagerKopf.Dispose()
            End If

        End If
    End Function
    Private Function OpenRowClick2() As Object
        OpenRowClick2 = False
        ' Prefixing "0" makes an empty cell convert to 0 and leaves digits unchanged: "34" becomes
        ' "034", which is 34.
        Dim IdLagerBuchung As Integer = "0" & gvAbgang.GetFocusedRowCellValue("ID").ToString

        If IdLagerBuchung = 0 Then
            C_MssgBox.ucMssgBox("Buchung Kann nicht bearbeitet werden" & cZ, ucMssgBoxTyp.Exclamat, "", "")
        Else
            If bolInventur Then
                ' Lists outgoing stocktake bookings of this warehouse, excluding rows without an
                ' outgoing article. LEFT JOINs keep bookings whose stocktake line, unit or header
                ' warehouse is missing.
                Dim strSql = "SELECT LAGERBUCHUNG.ID," &
                             "CONVERT(NVARCHAR(10), LAGERBUCHUNG.DATUM,104) + ' ' + CONVERT(NVARCHAR(10), LAGERBUCHUNG.DATUM,108) '" & ucdInventur.ValueCaption &
                             "',WARENKATALOG.KURZ '" & ColString("4003") & "'," &
                             "LAGERBUCHUNG.MENGE_ABGANG '" & ColString("4001") & "'," &
                             "T_ME.KURZ '" & ColString("4002") & "'," &
                             "LAGERINVENTURBUCHUNG.MENGE 'Umbuchungsmenge',L.KURZ '" & ColString("4008") & "'" &
                             " FROM T_LAGER" &
                             " INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID_T_LAGER = T_LAGER.ID" &
                             " INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF" &
                             " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG" &
                             " LEFT JOIN T_LAGER L ON L.ID = LAGERINVENTUR_KOPF.ID_T_LAGER" &
                             " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" &
                             " LEFT JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID AND LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG = WARENKATALOG.ID" &
                             " WHERE LAGERBUCHUNG.IST_INVENTUR = 1 AND LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG IS NOT NULL AND T_LAGER.ID = " & IdT_Lager &
                             " AND LAGERINVENTUR_KOPF.ID = " & IdLagerBuchung & " ORDER BY LAGERBUCHUNG.ID"
                C_Position.GridHelp(Me, "", "", strSql)
            Else
                ' Outgoing rows carry their own warehouse, so the dialog and the lock use
                ' ID_T_LAGER from the row rather than IdT_Lager.
                Dim IdLager As Integer = "0" & gvAbgang.GetFocusedRowCellValue("ID_T_LAGER").ToString
                Dim frmLagerKopf As New F_Lager_Kopf
                Dim ro As Boolean = IIf(bbiClose.Enabled = True, bolReadOnly, True)
                ' Editing needs a lock on the warehouse; if LockOn fails, the dialog still opens,
                ' but read-only.
                If ro = False AndAlso Not C_Lock.LockOn("ID_T_LAGER", IdLager) Then ro = True
                If frmLagerKopf.Run(IdLagerBuchung, IdLager, ro) Then
                    RefreshGridLager()
                    bolChange = True
                End If
                frmLagerKopf.Dispose()
                ' The lock was only taken when ro stayed False, so only then is it released, after
                ' the dialog has closed.
                If ro = False Then C_Lock.LockOff("ID_T_LAGER", IdLager)
            End If
        End If
    End Function
    Private Sub RefreshGridInventur(ByVal pSelId As Integer)
        Dim strSql As String
        ' The LEFT JOIN from T_LAGER means a warehouse without stocktakes still returns one row,
        ' with an empty ID, date and description. Newest headers come first.
        strSql = "SELECT LAGERINVENTUR_KOPF.ID,LAGERINVENTUR_KOPF.DATUM,LAGERINVENTUR_KOPF.BESCHREIBUNG FROM T_LAGER LEFT JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID_T_LAGER = T_LAGER.ID WHERE T_LAGER.ID = " & IdT_Lager & " ORDER BY LAGERINVENTUR_KOPF.ID DESC"
        gcInventurKopf.DataSource = DorlaVex.C_Data.Table(strSql)

        ' Only DATUM and BESCHREIBUNG stay visible, read-only, with captions taken from the editor
        ' controls. Every other column, ID included, is hidden and kept out of the customization
        ' form.
        With gvInventurKopf
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DATUM"
                        .Columns(i).Caption = ucdInventur.ValueCaption
                        C_GridDX.ColumnReadOnly(.Columns(i))
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDateTime
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = ucrInventurBeschreibung.ValueCaption
                        C_GridDX.ColumnReadOnly(.Columns(i))
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next

        End With

        ' A pSelId of 0 skips reselection and leaves the grid's default focus.
        If pSelId <> 0 Then
            Dim selHandel As Integer
            ' Searches from row handle 0 for the row whose ID display text equals pSelId.
            ' Integer.MinValue is the grid's result when no row matches.
            selHandel = gvInventurKopf.LocateByDisplayText(selHandel, gvInventurKopf.Columns("ID"), pSelId.ToString)
            If selHandel <> Integer.MinValue Then
                gvInventurKopf.FocusedRowHandle = selHandel
                ' The handler is called directly so it runs even when the found row already had
                ' focus and no focus-change event fires.
                gvInventurKopf_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Clears bbiNeu.Tag so the edit mode that follows is not treated as creating a new entry.
        bbiNeu.Tag = ""
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name

            Case xtpInventur.Name
                ' Any failed check on the stocktake tab leaves via Exit Sub before EnableButtons,
                ' so the form stays out of edit mode.
                If InventurLager() = False Then Exit Sub
                Dim IdLagerInventur As Integer = 0
                ' No focused header row, or an empty ID such as the placeholder row from
                ' RefreshGridInventur, gives 0 and cancels editing.
                If gvInventurKopf.FocusedRowHandle >= 0 Then IdLagerInventur = "0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString

                If IdLagerInventur = 0 Then
                    Exit Sub
                End If
                ' Rows.Count is used as a Boolean: any outgoing booking of this warehouse that is
                ' not yet tied to a stocktake blocks editing, with message FE-HE-28.
                If C_Data.Table("SELECT ID FROM LAGERBUCHUNG WHERE ID_LAGERINVENTUR_KOPF IS NULL AND ID_T_WARENKATALOG_ABGANG IS NOT NULL AND ID_T_LAGER = " & IdT_Lager).Rows.Count Then
                    C_MssgBox.Meldung("FE-HE-28", ucMssgBoxTyp.Exclamat, "", "")
                    Exit Sub
                End If
                With C_Data.Table("SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager)
                    ' Only the highest header ID of the warehouse may be edited. An empty MAX
                    ' result, meaning no headers, does not block.
                    If .Rows.Count > 0 AndAlso .Rows(0)(0).ToString <> "" AndAlso .Rows(0)(0) <> IdLagerInventur Then
                        C_MssgBox.ucMssgBox("Only last Inventur can be edit.", ucMssgBoxTyp.Exclamat, "", "")
                        Exit Sub
                    End If
                End With
                System.Windows.Forms.Application.DoEvents()
            Case xtpKalkulation.Name

        End Select
        ' Reached by every tab whose checks passed; it switches the buttons into edit mode before
        ' focus is placed.
        EnableButtons(False)
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                ucrBemerkung.Focus()
            Case xtpInventur.Name

            Case xtpKalkulation.Name

        End Select
    End Sub

End Class
