' Fills and shows the import grid from a loaded delivery data set, and handles the editing,
' coloring, drag and drop and closing behavior of the import form. FillJALVEVIA adds display
' columns to the table it is given and picks the record layout from the version id in the DN
' header. It then prepares an import object, adds one row per record and binds the table to
' gcImpFile, hiding each column it does not name. Cell drawing compares each row's ZIEL with the
' NAME values in gvHAB, and editing is limited to ZIEL, LOS and CHK. The mouse handlers share
' downHitInfo so that a drag out of gvHAB starts only after the pointer has moved far enough.
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.c_Sql
Imports CalneRio
Imports JalviVia.C_GridDX
Imports CalbeTra

Partial Public Class F_Import_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pDtMain must already hold GUID, CHK, LISTE, LOS and ZIEL columns, because rows below write
    ''' to or style them without adding them; calling this twice on the same table throws, since the
    ''' columns added here would be duplicates.
    ''' </summary>
    Private Sub FillJALVEVIA(ByVal pDtMain As DataTable)
        pDtMain.Columns.Add("FUHR_ID", GetType(String))
        pDtMain.Columns.Add("MESS_DAT_TIME", GetType(String))
        pDtMain.Columns.Add("LIEF_DAT_TIME", GetType(String))
        pDtMain.Columns.Add("KU_NAME", GetType(String))
        pDtMain.Columns.Add("KU_LFSCHNR", GetType(String))
        pDtMain.Columns.Add("KU_UW_NAME", GetType(String))
        pDtMain.Columns.Add("LI_LFSCHNR", GetType(String))
        pDtMain.Columns.Add("LI_GDNR", GetType(String))
        pDtMain.Columns.Add("LI_REVIER", GetType(String))
        pDtMain.Columns.Add("LI_ABTEILUNG", GetType(String))
        pDtMain.Columns.Add("LI_HERKUNFT", GetType(String))
        pDtMain.Columns.Add("LI_INFO", GetType(String))
        pDtMain.Columns.Add("LI_V_NR", GetType(String))
        pDtMain.Columns.Add("LISU_NAME", GetType(String))
        pDtMain.Columns.Add("FR_NAME", GetType(String))
        pDtMain.Columns.Add("FR_TMNR", GetType(String))
        pDtMain.Columns.Add("FR_TMNR_HA", GetType(String))
        ' Only these two sums and VPRO_ID are typed as numbers; every other added column holds
        ' text.
        pDtMain.Columns.Add("SUM_STAEMME", GetType(Integer))
        pDtMain.Columns.Add("SUM_VERR_VOL", GetType(Double))
        pDtMain.Columns.Add("VPRO_ID", GetType(Integer))


        ' The layout is chosen by searching row 0 of the DN table for a marker inside VERSION_ID,
        ' with SAEGE tested first. If neither marker is found, the method leaves with the columns
        ' added but no rows and no grid binding.
        If InStr(SQLStr(mELDATXML, 0, "DN", "VERSION_ID"), "FHPDATSAEGE") > 0 Then
            myJALVEVIA_TYPE = "SAEGE"
        ElseIf InStr(SQLStr(mELDATXML, 0, "DN", "VERSION_ID"), "FHPDATIND") > 0 Then
            myJALVEVIA_TYPE = "IND"
        Else
            Exit Sub
        End If

        Dim ImpJALVEVIA As New C_Imp_JALVEVIA
        ' The header model number is kept as text in bsiKopfModelle.Name; any non-numeric name
        ' becomes 0.
        Dim pImp As New C_Imp("IMPORTFHP", CInt(IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0)))
        ' If InitVar fails, a message with the file name is shown and the grid is left unbound;
        ' only on success are the field definitions loaded through FilldtFeld.
        If Not ImpJALVEVIA.InitVar(FileName, mELDATXML, pImp, CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))) Then
            C_MssgBox.Meldung("FE-IE-04{" & FileName & "}", ucMssgBoxTyp.MsgBoxInfo, "", "")
            Exit Sub
        Else
            pImp.FilldtFeld()
        End If

        ' The loop count comes from the DS table but the index reads VPRO rows, so VPRO needs at
        ' least as many rows as DS; with 3 DS rows, VPRO rows 0 to 2 are read.
        For Each i As Integer In Enumerable.Range(0, mELDATXML.Tables("DS").Rows.Count)

            ' Each section lookup below is keyed by this VPRO_ID, whereas the version check above
            ' used 0.
            Dim Vpro_ID As Integer = CInt(mELDATXML.Tables("VPRO").Rows(i).Item("VPRO_ID"))
            Dim NewRow As DataRow = pDtMain.NewRow()
            NewRow("VPRO_ID") = Vpro_ID

            Select Case myJALVEVIA_TYPE
                Case "SAEGE"
                    ' GUID and LISTE are built the same way, by joining KU_UID, UA_ID, FUHR_ID and
                    ' MESS_DAT from the KA section directly one after another.
                    NewRow("GUID") = SQLStr(mELDATXML, Vpro_ID, "KA", "KU_UID") + SQLStr(mELDATXML, Vpro_ID, "KA", "UA_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "FUHR_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_DAT")
                    ' Each imported row starts with CHK set and an empty LOS.
                    NewRow("CHK") = 1
                    NewRow("LISTE") = SQLStr(mELDATXML, Vpro_ID, "KA", "KU_UID") + SQLStr(mELDATXML, Vpro_ID, "KA", "UA_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "FUHR_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_DAT")
                    NewRow("LOS") = ""
                    NewRow("FUHR_ID") = SQLStr(mELDATXML, Vpro_ID, "KA", "FUHR_ID")
                    ' Date and time are joined with no separator, so the column holds plain text
                    ' rather than a parsed date.
                    NewRow("MESS_DAT_TIME") = SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_DAT") + SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_TIME")
                    NewRow("LIEF_DAT_TIME") = SQLStr(mELDATXML, Vpro_ID, "KA", "LIEF_DAT") + SQLStr(mELDATXML, Vpro_ID, "KA", "LIEF_TIME")
                    NewRow("KU_NAME") = SQLStr(mELDATXML, Vpro_ID, "KKU", "KU_NAME")
                    NewRow("KU_LFSCHNR") = SQLStr(mELDATXML, Vpro_ID, "KKU", "KU_LFSCHNR")
                    NewRow("KU_UW_NAME") = SQLStr(mELDATXML, Vpro_ID, "KKU", "KU_UW_NAME")
                    NewRow("LI_LFSCHNR") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_LFSCHNR")
                    NewRow("LI_GDNR") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_GDNR")
                    NewRow("LI_REVIER") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_REVIER")
                    NewRow("LI_ABTEILUNG") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_ABTEILUNG")
                    NewRow("LI_HERKUNFT") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_HERKUNFT")
                    NewRow("LI_INFO") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_INFO")
                    NewRow("LI_V_NR") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_V_NR")
                    NewRow("LISU_NAME") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LISU_NAME")
                    NewRow("FR_NAME") = SQLStr(mELDATXML, Vpro_ID, "KFR", "FR_NAME")
                    NewRow("FR_TMNR") = SQLStr(mELDATXML, Vpro_ID, "KFR", "FR_TMNR")
                    NewRow("FR_TMNR_HA") = SQLStr(mELDATXML, Vpro_ID, "KFR", "FR_TMNR_HA")
                    ' Both sums go through SQLNum with the arguments 5, 0 for the trunk count and
                    ' 11, 3 for the volume, filling the Integer and Double columns added above.
                    NewRow("SUM_STAEMME") = SQLNum(mELDATXML, Vpro_ID, "SUPRO", "SUM_STAEMME", 5, 0, True)
                    NewRow("SUM_VERR_VOL") = SQLNum(mELDATXML, Vpro_ID, "SUPRO", "SUM_VERR_VOL", 11, 3, True)

                ' The IND layout matches SAEGE field for field except for the time used in
                ' MESS_DAT_TIME.
                Case "IND"
                    NewRow("GUID") = SQLStr(mELDATXML, Vpro_ID, "KA", "KU_UID") + SQLStr(mELDATXML, Vpro_ID, "KA", "UA_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "FUHR_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_DAT")
                    NewRow("CHK") = 1
                    NewRow("LISTE") = SQLStr(mELDATXML, Vpro_ID, "KA", "KU_UID") + SQLStr(mELDATXML, Vpro_ID, "KA", "UA_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "FUHR_ID") + SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_DAT")
                    NewRow("LOS") = ""
                    NewRow("FUHR_ID") = SQLStr(mELDATXML, Vpro_ID, "KA", "FUHR_ID")
                    ' IND records take their measurement time from MESS_TIME_OUT instead of
                    ' MESS_TIME.
                    NewRow("MESS_DAT_TIME") = SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_DAT") + SQLStr(mELDATXML, Vpro_ID, "KA", "MESS_TIME_OUT")
                    NewRow("LIEF_DAT_TIME") = SQLStr(mELDATXML, Vpro_ID, "KA", "LIEF_DAT") + SQLStr(mELDATXML, Vpro_ID, "KA", "LIEF_TIME")
                    NewRow("KU_NAME") = SQLStr(mELDATXML, Vpro_ID, "KKU", "KU_NAME")
                    NewRow("KU_LFSCHNR") = SQLStr(mELDATXML, Vpro_ID, "KKU", "KU_LFSCHNR")
                    NewRow("KU_UW_NAME") = SQLStr(mELDATXML, Vpro_ID, "KKU", "KU_UW_NAME")
                    NewRow("LI_LFSCHNR") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_LFSCHNR")
                    NewRow("LI_GDNR") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_GDNR")
                    NewRow("LI_REVIER") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_REVIER")
                    NewRow("LI_ABTEILUNG") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_ABTEILUNG")
                    NewRow("LI_HERKUNFT") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_HERKUNFT")
                    NewRow("LI_INFO") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_INFO")
                    NewRow("LI_V_NR") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LI_V_NR")
                    NewRow("LISU_NAME") = SQLStr(mELDATXML, Vpro_ID, "KLI", "LISU_NAME")
                    NewRow("FR_NAME") = SQLStr(mELDATXML, Vpro_ID, "KFR", "FR_NAME")
                    NewRow("FR_TMNR") = SQLStr(mELDATXML, Vpro_ID, "KFR", "FR_TMNR")
                    NewRow("FR_TMNR_HA") = SQLStr(mELDATXML, Vpro_ID, "KFR", "FR_TMNR_HA")
                    NewRow("SUM_STAEMME") = SQLNum(mELDATXML, Vpro_ID, "SUPRO", "SUM_STAEMME", 5, 0, True)
                    NewRow("SUM_VERR_VOL") = SQLNum(mELDATXML, Vpro_ID, "SUPRO", "SUM_VERR_VOL", 11, 3, True)
            End Select

            pDtMain.Rows.Add(NewRow)
        Next

        ' After binding, the loop below walks every column the view holds and sets captions,
        ' editors or visibility by field name.
        gcImpFile.DataSource = pDtMain
        With gvImpFile
            For Each j As Integer In Enumerable.Range(0, .Columns.Count)
                Select Case .Columns.Item(j).FieldName
                    Case "CHK"
                        .Columns.Item(j).Caption = " "
                    Case "LISTE"
                        'Nothing to do
                    Case "ZIEL"
                        ' ZIEL and LOS get captions from ColString keys "1811" and "1812" and text
                        ' editors from FormatColText with 50 and 20.
                        .Columns.Item(j).Caption = CStr(ColString.Item("1811"))
                        .Columns.Item(j).ColumnEdit = FormatColText(50)
                    Case "LOS"
                        .Columns.Item(j).Caption = CStr(ColString.Item("1812"))
                        .Columns.Item(j).ColumnEdit = FormatColText(20)
                    Case "FUHR_ID"
                        'Nothing to do
                    Case "MESS_DAT_TIME"
                        'Nothing to do
                    Case "LIEF_DAT_TIME"
                        'Nothing to do
                    Case "KU_NAME"
                        'Nothing to do
                    Case "KU_LFSCHNR"
                        'Nothing to do
                    Case "KU_UW_NAME"
                        'Nothing to do
                    Case "LI_LFSCHNR"
                        'Nothing to do
                    Case "LI_GDNR"
                        'Nothing to do
                    Case "LI_REVIER"
                        'Nothing to do
                    Case "LI_ABTEILUNG"
                        'Nothing to do
                    Case "LI_HERKUNFT"
                        'Nothing to do
                    Case "LI_INFO"
                        'Nothing to do
                    Case "LI_V_NR"
                        'Nothing to do
                    Case "LISU_NAME"
                        'Nothing to do
                    Case "FR_NAME"
                        'Nothing to do
                    Case "FR_TMNR"
                        'Nothing to do
                    Case "FR_TMNR_HA"
                        'Nothing to do
                    Case "SUM_STAEMME"
                        'Nothing to do
                    Case "SUM_VERR_VOL"
                        'Nothing to do
                    Case Else
                        ' Any field not named above, such as GUID or VPRO_ID, is hidden; the names
                        ' listed with no action stay visible with their default captions.
                        .Columns.Item(j).Visible = False
                End Select
            Next
        End With

    End Sub

    ''' <summary>
    ''' The text is read as day, month and year separated by dots. Fewer than three parts or a
    ''' non-numeric part throws inside the Try and yields Nothing. DateSerial rolls over
    ''' out-of-range parts, so day 32 of month 1 becomes day 1 of month 2.
    ''' </summary>
    Private Shadows Function Dat(ByVal pValue As String) As Date?
        Dim pArray() As String
        pArray = Split(pValue, ".")
        Try
            Dat = DateSerial(CInt(pArray(2)), CInt(pArray(1)), CInt(pArray(0)))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Only ZIEL, LOS and CHK can be edited; opening an editor on any other column is cancelled.
    ''' sender is used late bound to read the focused column.
    ''' </summary>
    Private Sub gvMain1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvImpFile.ShowingEditor
        Select Case sender.FocusedColumn.FieldName
            Case "ZIEL", "LOS", "CHK"
                'Nothing to do everything is allowed
            Case Else
                e.Cancel = True
        End Select
    End Sub

    Private Shadows Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' The single-record option is stored per user, then column errors and the find text of gvHAB
    ''' are cleared before the layout of gcHAB is saved and the MDI parent is told the form is
    ''' closing, passing bolChange.
    ''' </summary>
    Private Sub F_Import_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        c_LetzteWerte.setBitUser("IMPORT_JALVEVIA_MODUS_EINZEL", bciEinzelstamm.Checked, C_SharedData.ID_User)
        gvHAB.ClearColumnErrors()
        gvHAB.FindFilterText = ""
        C_Position.SaveFormDX(Me, {gcHAB})
        c_mdi.MDIFormClose(Handle, bolChange, 0)
    End Sub

    Private Sub gvMain1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles gvImpFile.KeyPress
        'Leeres Event damit Datei Dialog funkt 
    End Sub

    ''' <summary>
    ''' Typing into ZIEL or LOS clears ID_HAB_KOPF and ID_HAB_LOS_KOPF on the focused row, so ids
    ''' set by an earlier assignment are not kept with a changed value.
    ''' </summary>
    Private Sub gcMain1_EditorKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles gcImpFile.EditorKeyPress
        With gvImpFile
            Select Case .FocusedColumn.FieldName
                Case "ZIEL", "LOS"
                    .SetRowCellValue(.FocusedRowHandle, "ID_HAB_KOPF", DBNull.Value)
                    .SetRowCellValue(.FocusedRowHandle, "ID_HAB_LOS_KOPF", DBNull.Value)
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Negative row handles, such as group rows, are skipped. Cells start with the skin's disabled
    ''' color and turn light green when ZIEL equals the NAME of any row in gvHAB; a ZIEL of "A" and
    ''' a gvHAB row named "A" give green.
    ''' </summary>
    Private Sub gvMain1_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvImpFile.CustomDrawCell
        If Not e.RowHandle < 0 Then
            Dim vColor As Color = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            ' A DBNull ZIEL converts to an empty string, so rows without a target keep the
            ' disabled color without scanning gvHAB.
            If Not String.Equals(sender.GetRowCellValue(e.RowHandle, "ZIEL").ToString(), "") Then
                ' Each drawn cell scans all gvHAB rows, and the scan goes on after a match; the
                ' color stays green once set.
                For Each i As Integer In Enumerable.Range(0, gvHAB.RowCount)
                    Dim rh As Integer = gvHAB.GetRowHandle(i)
                    If Not rh = DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                        If String.Equals(sender.GetRowCellValue(e.RowHandle, "ZIEL").ToString(), gvHAB.GetRowCellValue(rh, "NAME").ToString()) Then
                            vColor = Color.LightGreen
                        End If
                    End If
                Next
            End If

            With CType(e.Cell, GridCellInfo)
                Select Case e.Column.FieldName
                    ' The three editable columns keep their default background; every other cell
                    ' shows the match color.
                    Case "ZIEL", "LOS", "CHK"
                    Case Else
                        .Appearance.BackColor = vColor
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' The assignment dialog gets the model number from bsiModelle.Name, with 0 for non-numeric
    ''' text, and the models are reloaded afterwards with that number.
    ''' </summary>
    Private Sub bbiZuordnungHabDaten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZuordnungHabDaten.ItemClick
        Dim iImpMdlNr As Integer = CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))
        Dim Zuord As New F_Imp_Zuord_JALVEVIA
        Zuord.Run(iImpMdlNr, KuUid)
        InitModelle(iImpMdlNr)
    End Sub

    ''' <summary>
    ''' Same pattern for header data: the dialog also receives alColName, is disposed, and the
    ''' header models are reloaded with the chosen number.
    ''' </summary>
    Private Sub bbiKopfdatenzuordnung_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZuordnungKopfDaten.ItemClick
        Dim iImpMdlNr As Integer = CInt(IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0))
        Dim Zuord As New F_Imp_Kopf_JALVEVIA
        Zuord.Run(iImpMdlNr, alColName, KuUid)
        Zuord.Dispose()
        InitKopfModelle(iImpMdlNr)
    End Sub

    ''' <summary>
    ''' Only string payloads are accepted; both grids then show a Move effect.
    ''' </summary>
    Private Sub gcHAB_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcHAB.DragOver, gcImpFile.DragOver
        If Not e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.None
        Else
            If CType(sender, DevExpress.XtraGrid.GridControl).Name = gcImpFile.Name Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.Move
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holding any modifier key cancels a pending drag. Only a left click on a row, outside the row
    ''' indicator, records the hit info that MouseMove needs.
    ''' </summary>
    Private Sub gvIZ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvHAB.MouseDown, gvImpFile.MouseDown
        Dim vHI As GridHitInfo = CType(sender, GridView).CalcHitInfo(New Point(e.X, e.Y))
        If ModifierKeys <> Keys.None Then
            downHitInfo = Nothing
            Return
        End If
        If e.Button = MouseButtons.Left AndAlso vHI.InRow AndAlso vHI.HitTest <> GridHitTest.RowIndicator Then
            downHitInfo = vHI
        Else
            downHitInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A drag starts once the pointer leaves a rectangle of the system drag size centered on the
    ''' press point. With a 4 by 4 size and a press at (100,50), the rectangle spans x 98 to 101, so
    ''' moving to (102,50) starts the drag. Only gvHAB starts one, with the string "DOWN" as
    ''' payload.
    ''' </summary>
    Private Sub gvIZ_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvHAB.MouseMove, gvImpFile.MouseMove
        If (e.Button = MouseButtons.Left) And downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)
            If Not (dragRect.Contains(New Point(e.X, e.Y))) Then
                'haal name der tabel ophet aus drag
                If CType(sender, GridView).Name = gvHAB.Name Then
                    ' Start the drag and drop operation.
                    CType(sender, GridView).GridControl.DoDragDrop("DOWN", DragDropEffects.Copy Or DragDropEffects.Move Or DragDropEffects.Scroll)
                End If
                ' Clearing the hit info here means one press starts at most one drag, and a move
                ' out of gvImpFile just cancels the pending state.
                downHitInfo = Nothing
            End If
        End If
    End Sub

End Class
