' Edits the certificate assignments of one contract (IdVertrag). The grid gvZert lists
' VERTRAG_ZERT rows, and the toolbar moves between browse mode and edit mode through
' EnableButtons. Save reads bbiNeu.Tag to choose between a new row and the focused row, writes the
' row, marks the contract header as changed, refreshes the grid and sets bolChange. The picker
' uchZert lists only certificates of the contract's address that are valid in its delivery period,
' and picking one loads that certificate's details into the display fields. Another button writes
' a certificate's stored file to the temp folder and opens it.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Partial Public Class ucVertragZert_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' pValue True is browse mode and False is edit mode. The group box gets the inverted flag,
    ''' while save and cancel are the only buttons enabled in edit mode.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(pValue = False, Me.gcMain)

        'Toolbar
        Me.bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete also need a focused data row (handle >= 0) and a control that is not
        ' read-only.
        Me.bbiBearbeiten.Enabled = Not bolReadOnly And pValue And Me.gvZert.FocusedRowHandle >= 0
        Me.bbiSpeichern.Enabled = pValue = False
        Me.bbiAbbrechen.Enabled = pValue = False

        Me.bbiLoschen.Enabled = Not bolReadOnly And pValue And Me.gvZert.FocusedRowHandle >= 0
        ' Close and continue work only in browse mode, so an edit must be saved or cancelled
        ' first.
        Me.bbiClose.Enabled = pValue
        Me.bbiWeiter.Enabled = pValue
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Save reads "NEW" to write with ID 0. Edit clears the tag, so save targets the focused
        ' row instead.
        Me.bbiNeu.Tag = "NEW"

        EnableButtons(False)

        ' With the picker emptied, LoadZert takes its empty-ID branch and clears the detail
        ' fields.
        uchZert.Value = ""
        LoadZert()
        ' The percentage is cleared after the picker reset, so it ends empty even if the picker's
        ' change handler put in 100.
        ucnProzent.Value = ""

        ValvaLia.C_Focus.SetFocus(Me, Me.uchZert)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        Me.bbiNeu.Tag = ""
        ValvaLia.C_Focus.SetFocus(Me, Me.uchZert)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' If a required field fails the check, save stops and the control stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMain) = False Then Exit Sub

        Dim oID As Integer

        If Me.bbiNeu.Tag = "NEW" Then
            oID = 0
        Else
            oID = CInt(Me.gvZert.GetDataRow(Me.gvZert.FocusedRowHandle)("ID").ToString)
        End If

        ' Writes the row keyed by ID, pairing each column with the contract ID or the control that
        ' supplies its value.
        LanviVo.C_Layout.ExecuteFormatSQL("VERTRAG_ZERT", "ID", oID, {{"ID_VERTRAG_KOPF", IdVertrag},
                                                              {"ID_ADR_ZERT", uchZert},
                                                              {"PROZENT", ucnProzent}
                                                              })


        ' The contract header is marked as changed after both saves and deletes.
        c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertrag)

        Me.bbiNeu.Tag = ""
        EnableButtons(True)
        RefreshGrid(oID)

        bolChange = True

        ValvaLia.C_Focus.SetFocus(Me, Me.bbiNeu)
        Me.bbiNeu.Tag = ""
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.bbiNeu.Tag = ""
        ' Reruns the focused-row handler with Nothing as sender and arguments, so that handler has
        ' to accept Nothing.
        gvZert_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                ' The delete runs in a transaction, and a failure in the SQL rolls it back and
                ' shows the message.
                C_Data.ExecuteSQL("DELETE FROM VERTRAG_ZERT WHERE ID = " & Me.gvZert.GetRowCellValue(Me.gvZert.FocusedRowHandle, "ID"))
                C_Data.Commit()

                c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertrag)

                ' Removes the row from the bound table and lets pending UI messages run, so the
                ' grid focuses a neighbouring row before its ID is read.
                Me.gvZert.GetFocusedDataRow.Delete()
                Application.DoEvents()

                Dim oID As Integer
                Dim row As DataRow = Me.gvZert.GetDataRow(Me.gvZert.FocusedRowHandle)
                ' When no rows remain, the handle is negative and ID 0 is used. The row fetched
                ' above is only read when the handle is valid.
                If Me.gvZert.FocusedRowHandle < 0 Then
                    oID = 0
                Else
                    oID = CInt(row("ID").ToString)
                End If
                row = Nothing

                EnableButtons(True)
                RefreshGrid(oID)
                bolChange = True
                RefreshGrid(oID)

            Catch ex As Exception
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critic, "", "")
            End Try
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' The casts require the control to sit in a WidgetContainer, and the command goes to the
        ' handle of the parent of that document's control.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).
                       Control.Parent.Handle, 61728)
    End Sub

    Private Sub ucVertragZert_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the localized strings before the custom action menu is built.
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
    End Sub


    Private Sub btsiSerienAnderung_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiSerienAnderung.CheckedChanged
        If Me.btsiSerienAnderung.Checked Then
            ' With nothing selected, the toggle is reset, which fires this handler again with
            ' Checked False and does nothing.
            If Me.gvZert.SelectedRowsCount = 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critic, "", "")
                Me.btsiSerienAnderung.Checked = False
                Exit Sub
            End If

            Dim selected = Me.gvZert.GetSelectedRows
            Dim strWhere = ""
            For indx As Integer = selected.GetLowerBound(0) To selected.GetUpperBound(0)
                ' Builds a comma list of the selected IDs, for example rows with IDs 5 and 9 give
                ' "5, 9".
                strWhere &= If(strWhere = "", "", ", ") & Me.gvZert.GetRowCellValue(selected(indx), "ID")
            Next

            Dim serie As New F_Vertrag_SerienAnderung
            If serie.Run(strWhere, True) Then
                bolChange = True
                RefreshGrid(Me.gvZert.GetRowCellValue(Me.gvZert.FocusedRowHandle, "ID"))

                If serie.bolCopy Then
                    Dim rowHandle As Integer
                    For j As Integer = selected.GetLowerBound(0) To selected.GetUpperBound(0)
                        ' Looks each old ID up again after the refresh, searching from the first
                        ' row, as the rows may have been selected in any order. The order of IDs in
                        ' strWhere matches the order of selected, and CInt accepts the leading
                        ' space left by the ", " separator.
                        rowHandle = Me.gvZert.LocateByDisplayText(0, gvZert.Columns.Item("ID"), CInt(strWhere.Split(",")(j)))
                        ' LocateByDisplayText returns a negative handle when the ID is no longer
                        ' found after the refresh.
                        selected(j) = rowHandle
                    Next
                End If

                ' Clears the selection on row 0, then selects the rows from the earlier selection
                ' again.
                Me.gvZert.UnselectRow(0)
                For indx As Integer = selected.GetLowerBound(0) To selected.GetUpperBound(0)
                    Me.gvZert.SelectRow(selected(indx))
                Next
            End If

            ' Unchecking makes the toggle act like a push button for the next use.
            Me.btsiSerienAnderung.Checked = False
            serie.Dispose()
        End If
    End Sub

    Private Sub gvZert_DoubleClick(sender As Object, e As EventArgs) Handles gvZert.DoubleClick
        ' Double-click opens edit only when the edit button is enabled and visible, and only if
        ' the click hit a row rather than a header or empty space.
        If Me.bbiBearbeiten.Enabled And Me.bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = grid.GridControl.PointToClient(Control.MousePosition)
            If grid.CalcHitInfo(pt).InRow Then
                Me.bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvZert_RowCountChanged(sender As Object, e As EventArgs) Handles gvZert.RowCountChanged
        ' The sender is late-bound. The editors are synced to the focused row only when that row
        ' is a data row.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvZert_FocusedRowChanged(gvZert, Nothing)
        End If
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' Closing assumes the control's direct parent is an XtraForm.
        CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
    End Sub

#Region "ZERT"
    ''' <summary>
    ''' Expects the picker's ValueID to match an existing ADR_ZERT row, since the first result row
    ''' is read without a count check.
    ''' </summary>
    Private Sub LoadZert()
        If Me.uchZert.ValueID = "" Then
            Me.uchZert.Value = ""
            Me.uctZertNr.Value = ""
            Me.ucdZertDatumVon.Value = ""
            Me.ucdZertDatumBis.Value = ""
            Me.ucrZertBemerkung.Value = ""
            Me.uccZertUnzulassig.ValueChecked = False
            Exit Sub
        End If

        Dim dt As DataTable = C_Data.Table("SELECT T_ZERT_ART.KURZ AS T_ZERT_ARTKURZ, T_ZERT_ART.LANG AS T_ZERT_ARTLANG, ADR_ZERT.NUMMER, ADR_ZERT.DAT_VON,ADR_ZERT.DAT_BIS, ADR_ZERT.BEMERKUNG, ADR_ZERT.UNZULASSIG " &
                                           "FROM ADR_ZERT LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                                           "WHERE ADR_ZERT.ID = " & Me.uchZert.ValueID)
        Me.uchZert.Value = dt.Rows(0).Item("T_ZERT_ARTKURZ").ToString
        Me.uchZert.ValueLong = dt.Rows(0).Item("T_ZERT_ARTLANG").ToString
        Me.uctZertNr.Value = dt.Rows(0).Item("NUMMER").ToString
        Me.ucdZertDatumVon.Value = dt.Rows(0).Item("DAT_VON")
        Me.ucdZertDatumBis.Value = dt.Rows(0).Item("DAT_BIS")
        Me.ucrZertBemerkung.Value = dt.Rows(0).Item("BEMERKUNG").ToString
        ' A NULL UNZULASSIG shows as unchecked.
        Me.uccZertUnzulassig.ValueChecked = CBool(IIf(IsDBNull(dt.Rows(0).Item("UNZULASSIG")), False, dt.Rows(0).Item("UNZULASSIG")))
        dt = Nothing
    End Sub

    Private Sub ucnProzent_ValueChanged() Handles ucnProzent.ValueChanged
        ' Clamps the percentage to 0..100, for example 120 becomes 100 and -5 becomes 0. An empty
        ' value is left alone, and the reassignment fires this handler again with an in-range
        ' value.
        If Me.ucnProzent.Value <> "" Then
            If CDbl(Me.ucnProzent.Value) < 0 Then
                Me.ucnProzent.Value = 0
            ElseIf CDbl(Me.ucnProzent.Value) > 100 Then
                Me.ucnProzent.Value = 100
            End If
        End If
    End Sub

    Private Sub uchZert_ValueChanged() Handles uchZert.ValueChanged
        ' A new certificate gets a default of 100 percent only when no percentage was entered.
        If Me.ucnProzent.Value = "" Then Me.ucnProzent.Value = 100
        LoadZert()
    End Sub

    Private Sub uchZert_ValueDataSource() Handles uchZert.ValueDataSource
        Dim strSQL As String = ""

        ' The display columns are aliased with the editors' captions, so the picker's headers
        ' match the field labels. Subquery A holds the contract's customer. When option
        ' VERTRAG_MANDANT_ZERT is "1", it also holds the ACL address (ID_ACL_ORG, else ID_ACL) for
        ' address categories with IST_AUSGANGSRECHNUNG = 1. GROUP BY removes duplicates before the
        ' join with the contract's delivery dates. A certificate passes if its validity overlaps
        ' delivery: it starts no later than delivery ends and ends no earlier than delivery
        ' starts, or has no end. A missing delivery date compares the certificate date with
        ' itself, so that side always passes.
        strSQL = "SELECT ADR_ZERT.ID,T_ZERT_ART.KURZ, T_ZERT_ART.LANG, ADR_ZERT.NUMMER,ADR_ZERT.DAT_VON AS [" & Me.ucdZertDatumVon.ValueCaption & "],ADR_ZERT.DAT_BIS AS [" & Me.ucdZertDatumBis.ValueCaption & "],ADR_ZERT.BEMERKUNG AS [" & Me.ucrZertBemerkung.ValueCaption & "],ADR_ZERT.UNZULASSIG  AS [" & Me.uccZertUnzulassig.ValueCaption & "] " &
                 "FROM ADR_ZERT LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                 "INNER JOIN (" &
                 "SELECT A.ID_ADR_KU,VERTRAG_KOPF.DATUM_LIEFER_VON,VERTRAG_KOPF.DATUM_LIEFER_BIS " &
                 "FROM (" &
                 "SELECT VERTRAG_KOPF.ID_ADR_KU " &
                 "FROM VERTRAG_KOPF " &
                 "WHERE ID = " & IdVertrag &
                 IIf(C_Optionen.GetNumber("VERTRAG_MANDANT_ZERT") = "1",
                    " UNION ALL " &
                    "SELECT ACL.ID_ADR " &
                    "FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 " &
                    "INNER JOIN ACL ON ACL.ID = ISNULL(VERTRAG_KOPF.ID_ACL_ORG,VERTRAG_KOPF.ID_ACL) " &
                    "WHERE VERTRAG_KOPF.ID = " & IdVertrag,
                     "") & ") A" &
                 " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = " & IdVertrag &
                 " GROUP BY A.ID_ADR_KU,VERTRAG_KOPF.DATUM_LIEFER_VON,VERTRAG_KOPF.DATUM_LIEFER_BIS" &
                 ") VK ON VK.ID_ADR_KU = ADR_ZERT.ID_ADR" &
                 " WHERE ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 " &
                 " AND (" &
                 " (ADR_ZERT.DAT_VON <= ISNULL(VK.DATUM_LIEFER_BIS, ADR_ZERT.DAT_VON))" &
                 " AND (ADR_ZERT.DAT_BIS >= ISNULL(VK.DATUM_LIEFER_VON, ADR_ZERT.DAT_BIS) or ADR_ZERT.DAT_BIS is null) " &
                 ")"
        C_Comm.uchSQL(Me.uchZert, strSQL)
    End Sub

#End Region

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = gvZert
        If gridView.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Critic, "", "")
            Exit Sub
        End If

        Dim strDocName As String = ""
        ' The file belongs to the certificate (ID_ADR_ZERT), not to the assignment row.
        Dim icdDocID As Integer = CInt(gridView.GetDataRow(gridView.FocusedRowHandle)("ID_ADR_ZERT"))
        Dim dt As DataTable = C_Data.Table("SELECT DOKUMENT FROM ADR_ZERT WHERE ID = " & icdDocID)
        If dt.Rows.Count > 0 Then
            strDocName = dt.Rows(0).Item("DOKUMENT").ToString
        End If

        If strDocName = "" Then
            C_MssgBox.Meldung("FE-AD-21", ucMssgBoxTyp.Critic, "", "")
            Exit Sub
        End If

        Dim strFile As String = C_SharedData.WindowsTempPath
        If strFile = "" Or (Not IO.Directory.Exists(strFile)) Then
            C_MssgBox.Meldung("FE-GL-47{" & strFile & "}", ucMssgBoxTyp.Critic, "", "")
            Exit Sub
        End If

        strFile = IO.Path.Combine(strFile, strDocName)
        Dim docBlob() As Byte

        Try
            ' A leftover file of the same name is deleted first. If that fails, for example
            ' because another program holds it, the open is cancelled with a message.
            If IO.File.Exists(strFile) Then
                IO.File.Delete(strFile)
            End If
        Catch ex As Exception
            C_MssgBox.Meldung("FE-AD-07{" & strDocName & "}{" & ex.Message & "}", ucMssgBoxTyp.Critic, "", "")
            Exit Sub
        End Try

        docBlob = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM ADR_ZERT WHERE ID = " & icdDocID)
        ' If no stored file data is returned, nothing is written or opened and no message appears.
        If docBlob IsNot Nothing Then
            Try
                Using num As New IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                    num.Write(docBlob, 0, docBlob.Length)
                End Using

                JalviVia.C_PrintXtra.OpenFile(strFile)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-AD-07{" & strDocName & "}{" & ex.Message & "}", ucMssgBoxTyp.Critic, "", "")
            End Try
        End If
    End Sub

End Class
