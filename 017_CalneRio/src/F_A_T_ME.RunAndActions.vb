' Runs a modal master-detail editor for table T_ME. A grid lists the rows loaded from
' "wfp_T_ME_SEL", and detail controls show the focused row. EnableButtons switches the form
' between browse mode (True) and edit mode (False). The form keeps its state in bolReadOnly,
' gvMenu and bbiNeu.Tag: "NEW" marks an insert and an empty Tag marks an update, and both save and
' the ID uniqueness check read this flag. Saving validates the input, inserts the row through a
' stored procedure when it is new, writes every field through ExecuteFormatSQL, and then reloads
' the grid focused on the saved ID.
Imports JalviVia
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Ribbon
Partial Public Class F_A_T_ME
    Inherits RibbonForm

    ''' <summary>
    ''' bolReadOnly and gvMenu must be set before the first EnableButtons call, because that method
    ''' reads the flag and calls gvMenu.SetValue. The grid is filled with no preselection (0), the
    ''' form enters browse mode, and then ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Run(pReadOnly As Boolean)
        
        Me.bolReadOnly = pReadOnly
        Me.gvMenu = New C_GridView_Menu(Me.gvME)
        Call C_Loc.LoadFormStrings(Me, True)
        Dim Obj As New C_FormAction(Me)
        Call Obj.InitCustomActionMenu
        
        'Data and controls
        Call Me.RefreshGrid(0)
        Call Me.EnableButtons(true)
        
        'Try to load position (location, state and size)
        Call C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcME})
        
        'Show the dialog
        Me.ShowDialog
        
    End Sub
    
    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. New needs write access; Edit and
    ''' Delete also need a focused data row. For example, a read-only form with a row focused and
    ''' pValue True gets New, Edit and Delete disabled while Close, Export and Print stay enabled.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        
        
        ' The detail group box is editable only when pValue is False, so it is the opposite of the
        ' grid-side buttons.
        Call JalviVia.C_Layout.EnabledGroupBoxDX((Not pValue),Me.gcMenge)
        Me.bbiNeu.Enabled = ((Not Me.bolReadOnly)  _
                    And pValue)
        Me.bbiBearbeiten.Enabled = (((Not Me.bolReadOnly)  _
                    And (pValue And (Me.gvME.FocusedRowHandle >= 0))))
        ' Other handlers read these flags to detect edit mode: FormClosing checks
        ' bbiSpeichern.Enabled for unsaved edits, and BeforeLeaveRow checks bbiClose.Enabled.
        Me.bbiSpeichern.Enabled = (Not pValue)
        Me.bbiAbbrechen.Enabled = (Not pValue)
        Me.bbiLoschen.Enabled = ((Not Me.bolReadOnly)  _
                    And (pValue And (Me.gvME.FocusedRowHandle >= 0)))
        Me.bbiClose.Enabled = pValue
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue
        Me.gvMenu.SetValue(pValue)
        If pValue Then
            Me.gvME.Focus
        End If
        
    End Sub
    
    ''' <summary>
    ''' Each column caption is taken from the matching detail control's ValueCaption, so grid
    ''' headers match the field labels. Any column not listed is hidden and removed from the
    ''' customization form, so the user cannot show it again. A pSelID of 0 means no row is
    ''' reselected.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        
        Dim I As Integer
        Dim FieldName As String
        Dim vRows As Integer
        Dim vSelId_Row As Integer
        
        Me.gcME.DataSource = C_Data.Table("wfp_T_ME_SEL")
        With Me.gvME
            
            For I = 0 To (.Columns.Count - 1)
                FieldName = .Columns.Item(I).FieldName
                Select Case (FieldName)
                    Case ("ID")
                        .Columns.Item(I).Caption = Me.ucnID.ValueCaption
                    Case ("NUMMER")
                        .Columns.Item(I).Caption = Me.uctNummer.ValueCaption
                    Case ("KURZ")
                        .Columns.Item(I).Caption = Me.uctKurz.ValueCaption
                    Case ("LANG")
                        .Columns.Item(I).Caption = Me.uctLang.ValueCaption
                    Case ("LDNR")
                        .Columns.Item(I).Caption = Me.ucnLDNR.ValueCaption
                    Case ("HOLZ")
                        .Columns.Item(I).Caption = Me.uccHOLZ.ValueCaption
                    Case ("PROZENT")
                        .Columns.Item(I).Caption = Me.uccProzent.ValueCaption
                    Case ("FM")
                        .Columns.Item(I).Caption = Me.uccFM.ValueCaption
                    Case ("RM")
                        .Columns.Item(I).Caption = Me.uccRM.ValueCaption
                    Case ("ATTO")
                        .Columns.Item(I).Caption = Me.uccATTO.ValueCaption
                    Case ("SRM")
                        .Columns.Item(I).Caption = Me.uccSRM.ValueCaption
                    Case ("MWH")
                        .Columns.Item(I).Caption = Me.uccMWH.ValueCaption
                    Case ("TRANSP")
                        .Columns.Item(I).Caption = Me.uccTRANSP.ValueCaption
                    Case ("LUTRO")
                        .Columns.Item(I).Caption = Me.uccLUTRO.ValueCaption
                    Case ("STANDART")
                        .Columns.Item(I).Caption = Me.uccStandart.ValueCaption
                    Case ("UNZULASSIG")
                        .Columns.Item(I).Caption = Me.uccUnzulassig.ValueCaption
                    Case ("XRECH_UBL")
                        .Columns.Item(I).Caption = Me.uctXrech.ValueCaption
                    Case Else
                        .Columns.Item(I).Visible = false
                        .Columns.Item(I).OptionsColumn.ShowInCustomizationForm = false
                End Select
            Next
            
        End With
        Me.gvME.ClearGrouping
        ' The grid is initialized first so that LocateByDisplayText can search rows that already
        ' exist.
        Me.gcME.ForceInitialize
        Me.gvME.OptionsSelection.EnableAppearanceFocusedCell = false
        
        If (pSelID <> 0) Then
            ' vRows is never assigned, so the search starts at row 0 and compares the ID column's
            ' display text with the decimal text of pSelID. The code treats Int32.MinValue as the
            ' not-found result.
            vSelId_Row = Me.gvME.LocateByDisplayText(vRows, Me.gvME.Columns.Item("ID"), CStr(pSelID))
            If (vSelId_Row <> System.Int32.MinValue) Then
                Me.gvME.FocusedRowHandle = vSelId_Row
                ' This explicit call copies the newly focused row into the detail controls.
                Call  _
                    Me.gvME_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID stays locked in browse mode. Only bbiNeu unlocks it.
        Me.ucnID.ValueLock = true
        
    End Sub
    
    ''' <summary>
    ''' A negative handle (no data row) clears every detail control. Otherwise each field is copied
    ''' from the DataRow, and flags are converted with CBool. The handler ignores sender and e, so
    ''' RefreshGrid and Cancel call it with Nothing. It always ends in browse mode.
    ''' </summary>
    Private Sub gvME_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvME.FocusedRowChanged
        
        'Show the data row
        Dim Row As System.Data.DataRow
        Row = Me.gvME.GetDataRow(Me.gvME.FocusedRowHandle)
        If (Me.gvME.FocusedRowHandle < 0) Then
            Me.ucnID.Value = ""
            Me.uctNummer.Value = ""
            Me.uctKurz.Value = ""
            Me.uctLang.Value = ""
            Me.ucnLDNR.Value = ""
            Me.uccHOLZ.ValueChecked = false
            Me.uccProzent.ValueChecked = false
            Me.uccFM.ValueChecked = false
            Me.uccRM.ValueChecked = false
            Me.uccATTO.ValueChecked = false
            Me.uccSRM.ValueChecked = false
            Me.uccMWH.ValueChecked = false
            Me.uccTRANSP.ValueChecked = false
            Me.uccLUTRO.ValueChecked = false
            Me.uccStandart.ValueChecked = false
            Me.uccUnzulassig.ValueChecked = false
            Me.uctXrech.Value = ""
        Else
            Me.ucnID.Value = CStr(Row.Item("ID").ToString)
            Me.uctNummer.Value = CStr(Row.Item("NUMMER").ToString)
            Me.uctKurz.Value = CStr(Row.Item("KURZ").ToString)
            Me.uctLang.Value = CStr(Row.Item("LANG").ToString)
            Me.ucnLDNR.Value = CStr(Row.Item("LDNR").ToString)
            Me.uccHOLZ.ValueChecked = CBool(Row.Item("HOLZ"))
            Me.uccProzent.ValueChecked = CBool(Row.Item("PROZENT"))
            Me.uccFM.ValueChecked = CBool(Row.Item("FM"))
            Me.uccRM.ValueChecked = CBool(Row.Item("RM"))
            Me.uccATTO.ValueChecked = CBool(Row.Item("ATTO"))
            Me.uccSRM.ValueChecked = CBool(Row.Item("SRM"))
            Me.uccMWH.ValueChecked = CBool(Row.Item("MWH"))
            Me.uccTRANSP.ValueChecked = CBool(Row.Item("TRANSP"))
            Me.uccLUTRO.ValueChecked = CBool(Row.Item("LUTRO"))
            Me.uccUnzulassig.ValueChecked = CBool(Row.Item("UNZULASSIG"))
            Me.uccStandart.ValueChecked = CBool(Row.Item("STANDART"))
            Me.uctXrech.Value = CStr(Row.Item("XRECH_UBL").ToString)
        End If
        Call Me.EnableButtons(true)
        
    End Sub
    
    ''' <summary>
    ''' Edit mode starts with Tag "NEW". The proposed ID is MAX(ID)+1, or 1 when T_ME is empty; for
    ''' example, a largest ID of 41 gives 42. The ID is then unlocked so the user can change it, and
    ''' ucnID_ValueChanged checks each change for duplicates.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        
        Me.EnableButtons(false)
        Me.bbiNeu.Tag = "NEW"
        
        'Generate the new ID
        Dim SQLScript As String
        
        SQLScript = " SELECT CASE WHEN  MAX(T_ME.ID) IS NULL THEN 1 ELSE MAX(T_ME.ID)+1 END AS NEW_ID " & 
            " FROM T_ME "
        Me.ucnID.Value = CStr(C_Data.Table(SQLScript).Rows(0).Item("NEW_ID"))
        Me.uctNummer.Value = ""
        Me.uctKurz.Value = ""
        Me.uctLang.Value = ""
        Me.ucnLDNR.Value = ""
        Me.uccHOLZ.ValueChecked = false
        Me.uccProzent.ValueChecked = false
        Me.uccFM.ValueChecked = false
        Me.uccRM.ValueChecked = false
        Me.uccATTO.ValueChecked = false
        Me.uccSRM.ValueChecked = false
        Me.uccMWH.ValueChecked = false
        Me.uccTRANSP.ValueChecked = false
        Me.uccLUTRO.ValueChecked = false
        Me.uccUnzulassig.ValueChecked = false
        Me.uccStandart.ValueChecked = false
        Me.uctXrech.Value = ""
        Me.ucnID.ValueLock = false
        Me.uctNummer.Focus
        
    End Sub
    
    ''' <summary>
    ''' An empty Tag makes save update the existing row. Its key is the focused row's ID, and the
    ''' detail fields keep their current values.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        
        Me.EnableButtons(false)
        Me.bbiNeu.Tag = ""
        Me.uctNummer.Focus
        
    End Sub
    
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        
        
        ' SelId is read before validation. For an edit it is the key of the row being updated; for
        ' a new row it is replaced after the insert.
        Dim SelId As Integer
        If (Me.gvME.FocusedRowHandle >= 0) Then
            SelId = CInt(Me.gvME.GetDataRow(Me.gvME.FocusedRowHandle).Item("ID").ToString)
        End If
        
        ' If the required-field check fails, nothing is written and the form stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcMenge) Then
            
            ' For rows not marked UNZULASSIG, a non-empty result from CheckHolzEinh is embedded in
            ' the message key, for example "FE-SD-03{FM}". The matching checkbox is focused when
            ' the result names one. Every branch here exits without saving.
            If (Not Me.uccUnzulassig.ValueChecked) Then
                Dim msg As String = Me.CheckHolzEinh
                If (msg <> "") Then
                    C_MssgBox.Meldung(("FE-SD-03{" + (msg + "}")), ucMssgBoxTyp.Exclamation, "", "")
                    Select Case msg
                        Case "FM"
                            Me.uccFM.Focus
                            Exit Sub
                        Case "RM"
                            Me.uccRM.Focus
                            Exit Sub
                        Case "ATTO"
                            Me.uccATTO.Focus
                            Exit Sub
                        Case "SRM"
                            Me.uccSRM.Focus
                            Exit Sub
                        Case "MWH"
                            Me.uccMWH.Focus
                            Exit Sub
                        Case "TRANSP"
                            Me.uccTRANSP.Focus
                            Exit Sub
                        Case "LUTRO"
                            Me.uccLUTRO.Focus
                            Exit Sub
                    End Select
                    Exit Sub
                End If
            End If
            
            ' UniqueID returns True when the ID is already used by another row, so True blocks the
            ' save.
            If Me.UniqueID Then
                C_MssgBox.Meldung("FE-GL-03",ucMssgBoxTyp.Exclamation, "", "")
                Me.ucnID.Focus
                Exit Sub
            End If
            
            ' A new row is first created by the stored procedure with only ID, KURZ and LANG. This
            ' lets the keyed write below find it. SelId then switches to the new ID.
            If Me.bbiNeu.Tag = "NEW" Then
                Dim SQLScript As String
                
                SQLScript = "wfp_T_ME_INS" 
                
                Dim par() As Microsoft.Data.SqlClient.SqlParameter = { Nothing,  Nothing,  Nothing}
                par(0) = C_Data.ParBindInt32("ID", Me.ucnID.Value)
                par(1) = C_Data.ParBindNVarCh("KURZ", Me.uctKurz.ValueMaxLenght, Me.uctKurz.Value)
                par(2) = C_Data.ParBindNVarCh("LANG", Me.uctLang.ValueMaxLenght, Me.uctLang.Value)
                
                
                C_Data.Table(SQLScript,par)
                SelId = CInt(Me.ucnID.Value)
            End If
            
            Dim pTable As String
            Dim keyName As String
            Dim keyVal As String
            Dim FieldsValue(,) As Object
            pTable = "T_ME"
            keyName = "ID"
            keyVal = CStr(SelId)
            ' The array holds 19 name/value pairs, mostly with the controls themselves as values.
            ' The names depend on the Tag: a new row fills ID_USERS and leaves the DATUM_ANDERUNG
            ' name empty, while an edit does the reverse. The Tag must still be "NEW" at this
            ' point.
            FieldsValue = New Object(18, 1) {
                        {IIf((Me.bbiNeu.Tag = "NEW"),"ID_USERS",""), C_SharedData.ID_User},
                        {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                        {IIf((Me.bbiNeu.Tag = "NEW"),"","DATUM_ANDERUNG"), "GETDATE()"},
                        {"NUMMER", Me.uctNummer},
                        {"KURZ", Me.uctKurz},
                        {"LANG", Me.uctLang},
                        {"LDNR", Me.ucnLDNR},
                        {"HOLZ", Me.uccHOLZ},
                        {"PROZENT", Me.uccProzent},
                        {"FM", Me.uccFM},
                        {"RM", Me.uccRM},
                        {"ATTO", Me.uccATTO},
                        {"SRM", Me.uccSRM},
                        {"MWH", Me.uccMWH},
                        {"TRANSP", Me.uccTRANSP},
                        {"LUTRO", Me.uccLUTRO},
                        {"STANDART", Me.uccStandart},
                        {"UNZULASSIG", Me.uccUnzulassig},
                        {"XRECH_UBL", Me.uctXrech}}
            LanviVo.C_Layout.ExecuteFormatSQL(pTable, keyName, keyVal, FieldsValue)
            SelId = CInt(keyVal)
            ' The flag is cleared only after the field list has been built from it.
            Me.bbiNeu.Tag = ""
            ' Marking the saved row as STANDART clears STANDART on every other row, so this path
            ' leaves one standard row.
            If (Me.uccStandart.ValueChecked = true) Then
                C_Data.ExecuteSQL(("UPDATE T_ME SET STANDART = 0 WHERE ID <> " + CStr(SelId)))
            End If
            ' The form returns to browse mode, and the reload refocuses the saved row by its ID.
            Call  _
                Me.EnableButtons(true)
            Call  _
                Me.RefreshGrid(SelId)
        End If
        
    End Sub
    
    ''' <summary>
    ''' The button is enabled only when a data row is focused, so GetDataRow has a row here. If
    ''' C_Delete.T_ME returns True, the row is also removed from the bound table. DoEvents lets the
    ''' grid move focus, and the grid is reloaded on the newly focused row, or on none (0) when the
    ''' list is empty.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        
        Dim SelId As Integer
        SelId = CInt(Me.gvME.GetDataRow(Me.gvME.FocusedRowHandle).Item("ID").ToString)
        If C_Delete.T_ME(CStr(SelId)) Then
            Me.gvME.GetFocusedDataRow.Delete
            System.Windows.Forms.Application.DoEvents
            Dim Row As System.Data.DataRow
            Row = Me.gvME.GetDataRow(Me.gvME.FocusedRowHandle)
            If (Me.gvME.FocusedRowHandle < 0) Then
                SelId = 0
            Else
                SelId = CInt(Row.Item("ID").ToString)
            End If
            Call  _
                Me.RefreshGrid(SelId)
            Call  _
                Me.EnableButtons(true)
        End If
        
    End Sub
    
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closing goes through FormClosing, which handles unsaved edits.
        Me.Close
    End Sub
    
    ''' <summary>
    ''' Edits are discarded by reloading the detail controls from the focused row. The ID is
    ''' relocked, the insert flag is cleared, and the form returns to browse mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        
        Me.bbiNeu.Tag = ""
        Call  _
            Me.gvME_FocusedRowChanged(Nothing, Nothing)
        Me.ucnID.ValueLock = true
        Call  _
            Me.EnableButtons(true)
        
    End Sub
    
    Private Sub gvME_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvME.BeforeLeaveRow
        ' Close is disabled only in edit mode, so the user cannot move to another row while
        ' editing. Parsing the Boolean's text gives back the same value.
        e.Allow = Boolean.Parse(Me.bbiClose.Enabled.ToString)
    End Sub
    
    Private Sub F_A_T_ME_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        
        
        ' Save is enabled only in edit mode. "Yes" tries to save; if Save is still enabled
        ' afterwards, validation stopped the save and closing is cancelled. "No" discards the
        ' edits, and "Cancel" keeps the form open.
        If Me.bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Me.bbiSpeichern.PerformClick
                    If Me.bbiSpeichern.Enabled Then
                        e.Cancel = true
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    Me.bbiAbbrechen.PerformClick
                Case MsgBoxResult.Cancel
                    e.Cancel = true
                    Exit Sub
            End Select
            
        End If
        
        ' The form position is saved only when closing goes ahead.
        Call  _
            C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcME})
        
    End Sub
    
    ''' <summary>
    ''' True means a duplicate. An empty or non-numeric ID gives False. Parsing to Long means only
    ''' the parsed number goes into the SQL. In edit mode the focused row's own ID is excluded; for
    ''' example, editing row 7 and typing an existing ID 9 gives a count of 1, which returns True.
    ''' </summary>
    Private Function UniqueID() As Boolean
        
        UniqueID = false
        
        If Me.ucnID.Value <> "" Then
            Dim idValue As Long
            If Not Long.TryParse(Me.ucnID.Value, idValue) Then
                Exit Function
            End If
            Dim dsTab As System.Data.DataTable
            Dim addsql As String
            If (Me.bbiNeu.Tag = "NEW") Then
                addsql = ""
            Else
                addsql = (" AND T_ME.ID <> " + Me.gvME.GetDataRow(Me.gvME.FocusedRowHandle).Item("ID").ToString)
            End If
            dsTab = C_Data.Table((("SELECT COUNT(T_ME.ID) AS POCET " & " FROM T_ME " & " WHERE T_ME.ID =" + (CStr(idValue) + addsql))))
            UniqueID = CBool(dsTab.Rows(0).Item("POCET"))
            dsTab = Nothing
        End If
        
    End Function
    
    ''' <summary>
    ''' This runs on every change to the ID control. Save repeats the same check before writing.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        
        
        If Me.UniqueID Then
            C_MssgBox.Meldung("FE-GL-03",ucMssgBoxTyp.Exclamation, "", "")
            Me.ucnID.Focus
            Exit Sub
        End If
        
    End Sub
    
    ''' <summary>
    ''' One handler serves all export formats. e.Item tells C_Grid.Export which format was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        C_Grid.Export(Me.gcME, Me.gvME, e.Item)
    End Sub
    
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview prints the grid contents with the form's title.
        Call  _
            C_PrintXtra.DruckPreview(Me.gcME, Me.Text, 1)
    End Sub
    
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu pops up at the current mouse cursor position.
        Me.pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub
    
End Class
