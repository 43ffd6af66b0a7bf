' Shows and edits, in a modal ribbon form, the dispatch settings of one address: one grid lists
' every allowed data-log type with its send status, receive status and media type, and the other
' lists every allowed address type with its field name. Run stores the address and read-only flag,
' loads captions into colString, binds both grids through RefreshData, then puts the form in view
' mode with EnableButtons(True) before showing it. Cell editors are checked combo boxes built from
' the ValueData_ queries, and the delete button column clears the focused row's values through
' ClearDataClick. Run returns bolChange once the dialog closes.
Imports DevExpress.XtraEditors.Controls
Imports LanviVo
Imports LanviVo.C_GlobalApp
Imports JalviVia.C_GridDX
Imports DorlaVex
Imports WfpLocCore.C_Loc

Partial Public Class F_Adr_JALVEVIAVersandprofile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcJalvevia As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Sets the fields that later steps read (IdAdr for the joins in RefreshData) before any data
    ''' is loaded; the order below matters because the column setup reads colString and the button
    ''' states need the bound columns.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean, pIdAdr As Integer, pAdrKatTyp As String) As Boolean
        bolReadOnly = pReadOnly
        IdAdr = pIdAdr
        ' Appends the address category type to whatever relationName already holds.
        relationName = relationName + pAdrKatTyp

        'LANGUAGE
        Call LoadFormStrings(Me, True)

      ' ACTION MENU
      With New C_FormAction(Me)
         .InitCustomActionMenu()
         ' Registers the "ADR" ribbon action so that it obtains the current address ID from
         ' GetSelectedIDs.
         .CustomRibbonAction("ADR", AddressOf GetSelectedIDs)
      End With

      ' Loads the caption texts used later (11 for the delete column, 4194 and 4195 for the view
      ' captions, 4196, 4197, 4998 and 4999 for the value columns); this must run before
      ' RefreshData, which reads colString.
      colString = LoadColString(1, "11,214,2249,4194,4195,4197,4196,4200,4998,4999", "")
      gvStatusMedia.ViewCaption = CStr(colString("4194"))
      gvAdrField.ViewCaption = CStr(colString("4195"))

      ' Binds both grids first, so that EnableButtons finds the ID_ITEM columns it configures;
      ' EnableButtons(True) then starts the form in view mode.
      RefreshData()
      InitModelle_Versand()
      EnableButtons(True)

      'Pos
      If Not (C_Position.LoadFormDX(Me)) Then
         gvAdrField.BestFitColumns()
         gvStatusMedia.BestFitColumns()
      End If
      ' ShowDialog blocks until the form closes, so the returned bolChange covers the whole
      ' editing session.
      Me.ShowDialog()

      'Return value
      Run = bolChange
   End Function

    ''' <summary>
    ''' Returns the ID of the current address.
    ''' </summary>
    ''' <returns></returns>
    Public Function GetSelectedIDs() As String
        ' Converted to a string for the ribbon action callback registered in Run.
        Return CStr(IdAdr)
   End Function
#Region "Members"
#End Region


#Region "Data und Grid"

    ''' <summary>
    ''' Refresh all view.
    ''' </summary>
    Private Sub RefreshData()
      Dim strSQL As String
      Dim colColumnView As DevExpress.XtraGrid.Columns.GridColumnCollection

      ' The left join starts from the type table, so every allowed type (UNZULASSIG = 0) gets a
      ' row in LDNR order even when the address has nothing stored; such rows have NULL in ID_ITEM
      ' and the value columns. The "0" prefix keeps the literal numeric, e.g. IdAdr 42 gives 042,
      ' which SQL reads as 42.
      strSQL = "select JALVEVIA.ID ID_ITEM, TBL.ID ID_T_JALVEVIA_DATLOG_TYP , ISNULL(TBL.LANG,TBL.KURZ) NAME  ,JALVEVIA.STATUS_ID, JALVEVIA.STATUS_ID_EMPFANG ,  JALVEVIA.MEDIENTYP " &
              " from  T_JALVEVIA_DATLOG_TYP TBL LEFT JOIN ADR_FHPDATLOG_STATUS_MEDIA JALVEVIA on JALVEVIA.ID_T_JALVEVIA_DATLOG_TYP = TBL.ID AND JALVEVIA.ID_ADR = 0" & IdAdr & " WHERE TBL.UNZULASSIG = 0 " &
              " ORDER BY TBL.LDNR"

      gcStatusMedia.DataSource = C_Data.Table(strSQL)

      With gvStatusMedia
         colColumnView = .Columns
         Dim iCols As Integer
         For iCols = 0 To (colColumnView.Count - 1)
            Dim strColName As String
            strColName = colColumnView(iCols).FieldName
            ' Only the delete column, the type name and the value columns are shown; any other
            ' column, such as the type ID, is hidden and kept out of the customization form.
            Select Case strColName
               Case "ID_ITEM"
                  colColumnView(iCols).Caption = CStr(colString.Item("11"))
                  ' The delete button calls ClearDataClick for this view; focus set here is
                  ' switched again later by EnableButtons.
                  colColumnView(iCols).ColumnEdit = FormatButtonEdit("DELETE", Function() ClearDataClick(gvStatusMedia))
                  colColumnView(iCols).OptionsColumn.AllowFocus = False
                  colColumnView(iCols).OptionsColumn.TabStop = False
               Case "NAME"
                  colColumnView(iCols).Caption = " "
                  ' The type name only labels the row and cannot be edited.
                  ColumnDisabled(colColumnView(iCols))
               Case "STATUS_ID"
                  colColumnView(iCols).Caption = CStr(colString.Item("4998"))
                  ' Each status column gets its own editor instance, so the status list is queried
                  ' once per column.
                  colColumnView(iCols).ColumnEdit = setColumnEditorStatus()
               Case "STATUS_ID_EMPFANG"
                  colColumnView(iCols).Caption = CStr(colString.Item("4999"))
                  colColumnView(iCols).ColumnEdit = setColumnEditorStatus()
               Case "MEDIENTYP"
                  colColumnView(iCols).Caption = CStr(colString.Item("4197"))
                  colColumnView(iCols).ColumnEdit = setColumnEditor(ValueData_Media(), gvStatusMedia)
               Case Else
                  colColumnView(iCols).Visible = False
                  colColumnView(iCols).OptionsColumn.ShowInCustomizationForm = False
            End Select
         Next iCols
      End With

      gcStatusMedia.ForceInitialize()
      gvStatusMedia.OptionsSelection.EnableAppearanceFocusedCell = False

      ' Same pattern as the status grid: every allowed address type is listed, with NULL ID_ITEM
      ' and FELDNAME when the address has no field stored, and the name falls back from LANG to
      ' KURZ to TYP_ENG.
      strSQL = "select JALVEVIA.ID ID_ITEM, TBL.ID ID_T_JALVEVIA_ADRESS_TYP , ISNULL(ISNULL(TBL.LANG,TBL.KURZ),TBL.TYP_ENG) NAME   ,JALVEVIA.FELDNAME " &
              " from  T_JALVEVIA_ADRESS_TYP TBL  LEFT JOIN ADR_FHPADRTYP_FELDNAME JALVEVIA on JALVEVIA.ID_T_JALVEVIA_ADRESS_TYP = TBL.ID AND JALVEVIA.ID_ADR = 0" & IdAdr & " WHERE TBL.UNZULASSIG = 0 " &
              " ORDER BY TBL.LDNR"

      gcAdrField.DataSource = C_Data.Table(strSQL)

      With gvAdrField
         colColumnView = .Columns
         Dim iCols As Integer
         For iCols = 0 To (colColumnView.Count - 1)
            Dim strColName As String
            strColName = colColumnView(iCols).FieldName
            Select Case strColName
               Case "ID_ITEM"
                  colColumnView(iCols).Caption = CStr(colString.Item("11"))
                  colColumnView(iCols).ColumnEdit = FormatButtonEdit("DELETE", Function() ClearDataClick(gvAdrField))
                  colColumnView(iCols).OptionsColumn.AllowFocus = False
                  colColumnView(iCols).OptionsColumn.TabStop = False
               Case "NAME"
                  colColumnView(iCols).Caption = " "
                  ColumnDisabled(colColumnView(iCols))
               Case "FELDNAME"
                  colColumnView(iCols).Caption = CStr(colString.Item("4196"))
                  colColumnView(iCols).ColumnEdit = setColumnEditor(ValueData_AdrField(), gvAdrField)
               Case Else
                  colColumnView(iCols).Visible = False
                  colColumnView(iCols).OptionsColumn.ShowInCustomizationForm = False
            End Select
         Next iCols
      End With

      gcAdrField.ForceInitialize()
      gvAdrField.OptionsSelection.EnableAppearanceFocusedCell = False

   End Sub

   ''' <summary>
   ''' ItemAdd for combobox. Attention: setColumnEditor) and individually) Columns with ColumnEdit=  =RepositoryItemCheckedComboBoxEdit
   ''' </summary>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Private Function setColumnEditorStatus() As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit

      ' The status query returns ID, Status and Name, so the dictionary maps each ID to its
      ' display name, e.g. '-' to 'kein Versand'; a repeated ID in the first column would make
      ' Dictionary.Add throw.
      Dim tblList As DataTable = C_Data.Table(ValueData_Status())
      Dim dic As New System.Collections.Generic.Dictionary(Of String, String)
      If tblList.Columns.Count >= 3 AndAlso tblList.Columns.Contains("Name") Then
         For intRows = 0 To (tblList.Rows.Count - 1)
            dic.Add(tblList.Rows(intRows).Item(0).ToString, tblList.Rows(intRows).Item("Name").ToString)
         Next
      End If

      setColumnEditorStatus = FormatCheckedComboboxEdit(tblList)
      setColumnEditorStatus.SelectAllItemVisible = False
      ' chkTextChange is captured by the Popup handler, so the GetDisplayText handler is attached
      ' at most once per repository item, on the first popup whose sender is a
      ' CheckedComboBoxEdit.
      Dim chkTextChange As Boolean = False
      AddHandler setColumnEditorStatus.Popup, Sub(sender As Object, e As EventArgs)
                                                 Dim comboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit = TryCast(sender, DevExpress.XtraEditors.CheckedComboBoxEdit)
                                                 If Not chkTextChange AndAlso comboBoxEdit IsNot Nothing Then
                                                    AddHandler comboBoxEdit.GetDisplayText, Sub(sender1 As Object, e1 As GetDisplayTextEventArgs)
                                                                                               If dic IsNot Nothing AndAlso dic.Count > 0 Then
                                                                                                  ' The display text holds the checked IDs joined by
                                                                                                  ' ", ", e.g. "-, 3"; each ID is replaced by its name
                                                                                                  ' and IDs missing from the dictionary are dropped.
                                                                                                  ' If the text contains '*' anywhere, it becomes the
                                                                                                  ' name of '*' alone, whatever else is checked.
                                                                                                  Dim values As String() = e1.DisplayText.Split(New String() {", "}, StringSplitOptions.None)
                                                                                                  Dim findCnt As Integer = dic.Count
                                                                                                  If e1.DisplayText.IndexOf("*") >= 0 Then
                                                                                                     e1.DisplayText = dic("*")
                                                                                                  Else
                                                                                                     e1.DisplayText = String.Join(", ", values.Where(Function(val) dic.ContainsKey(val)).Select(Function(val) dic(val)))
                                                                                                  End If
                                                                                               End If
                                                                                            End Sub
                                                    chkTextChange = True
                                                 End If
                                              End Sub

   End Function

   Private Function setColumnEditor(strSQL As String, gv As DevExpress.XtraGrid.Views.Grid.GridView) As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit

      ' Works like setColumnEditorStatus for any list query, but the dictionary is filled only
      ' when the query returns at least three columns including Name; ValueData_Media and
      ' ValueData_AdrField return two, so for them it stays empty and the GetDisplayText handler
      ' leaves the text unchanged.
      Dim tblList As DataTable = C_Data.Table(strSQL)
      Dim dic As New System.Collections.Generic.Dictionary(Of String, String)
      If tblList.Columns.Count >= 3 AndAlso tblList.Columns.Contains("Name") Then

         For intRows = 0 To (tblList.Rows.Count - 1)
            dic.Add(tblList.Rows(intRows).Item(0).ToString, tblList.Rows(intRows).Item("Name").ToString)
         Next


      End If

      setColumnEditor = FormatCheckedComboboxEdit(tblList)
      setColumnEditor.SelectAllItemVisible = False
      Dim chkTextChange As Boolean = False
      AddHandler setColumnEditor.Popup, Sub(sender As Object, e As EventArgs)
                                           Dim comboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit = TryCast(sender, DevExpress.XtraEditors.CheckedComboBoxEdit)



                                           If Not chkTextChange AndAlso comboBoxEdit IsNot Nothing Then
                                              AddHandler comboBoxEdit.GetDisplayText, Sub(sender1 As Object, e1 As GetDisplayTextEventArgs)

                                                                                         If dic IsNot Nothing AndAlso dic.Count > 0 Then
                                                                                            Dim values As String() = e1.DisplayText.Split(", ")
                                                                                            Dim findCnt As Integer = dic.Count

                                                                                            If e1.DisplayText.IndexOf("*") >= 0 Then
                                                                                               e1.DisplayText = dic("*")
                                                                                            Else
                                                                                               e1.DisplayText = String.Join(", ", values.Where(Function(val) dic.ContainsKey(val)).Select(Function(val) dic(val)))

                                                                                            End If

                                                                                         End If
                                                                                      End Sub
                                              chkTextChange = True
                                           End If
                                        End Sub

   End Function

   ''' <summary>
   ''' Called by the delete button of either grid, which is matched by its Name against the two
   ''' known views. Only the editable value cells of the focused row are set to DBNull; ID_ITEM and
   ''' the type columns stay, so the row remains listed. Returns False when no data row is focused
   ''' (negative handle) and, through the default value of a Function, also when the view is not
   ''' editable, as in view mode.
   ''' </summary>
   Private Function ClearDataClick(gv As DevExpress.XtraGrid.Views.Grid.GridView) As Boolean
      If gv.OptionsBehavior.Editable Then
         If gv.FocusedRowHandle >= 0 Then
            Select Case gv.Name

               Case gvStatusMedia.Name

                  gvStatusMedia.SetRowCellValue(gvStatusMedia.FocusedRowHandle, "STATUS_ID", DBNull.Value)
                  gvStatusMedia.SetRowCellValue(gvStatusMedia.FocusedRowHandle, "STATUS_ID_EMPFANG", DBNull.Value)
                  gvStatusMedia.SetRowCellValue(gvStatusMedia.FocusedRowHandle, "MEDIENTYP", DBNull.Value)

               Case gvAdrField.Name

                  gvAdrField.SetRowCellValue(gvAdrField.FocusedRowHandle, "FELDNAME", DBNull.Value)

            End Select
            Return True
         Else
            Return False
         End If
      End If
   End Function


   Private Function ValueData_Status() As String
      Dim strSql As String
      ' Status IDs are converted to nvarchar so they can be unioned with the '*' and '-' entries;
      ' those two have a NULL LDNR, which SQL Server sorts first in ascending order, so they head
      ' the list.
      strSql = "select m.ID,m.Status, m.Name from ( SELECT '*' AS ID, '*' as [Status] , '*' as [Name] , null LDNR   UNION ALL " &
               " SELECT '-' AS ID, 'kein Versand' as [Status] , 'kein Versand' as [Name] , null LDNR  UNION ALL " &
               "select convert(nvarchar(10), T_JALVEVIA_STATUS.ID), convert(nvarchar(10),T_JALVEVIA_STATUS.ID) , isnull(T_JALVEVIA_STATUS.LANG,T_JALVEVIA_STATUS.STATUS_ENG) LANG , T_JALVEVIA_STATUS.LDNR " &
               " from T_JALVEVIA_STATUS where UNZULASSIG =0  ) m order by m.LDNR "

      ValueData_Status = strSql
   End Function
   Private Function ValueData_Media() As String
      Dim strSql As String
      ' Fixed choice list of '*', XML and PDF, with ID and text identical.
      strSql = "SELECT '*' AS ID, '*' AS [Typ]  UNION ALL " &
               "SELECT 'XML' AS ID, 'XML' " &
               " UNION ALL SELECT 'PDF' AS ID, 'PDF' "

      ValueData_Media = strSql
   End Function
   Private Function ValueData_AdrField() As String
      Dim strSql As String
      ' GROUP BY FELD_NAME yields each field name once, taken only from fields assigned to an
      ' address type, after the '*' entry.
      strSql = "SELECT '*' AS ID, '*' as [Feld]  UNION ALL " &
               "select T_JALVEVIA_FELDER.FELD_NAME , T_JALVEVIA_FELDER.FELD_NAME from T_JALVEVIA_FELDER where ID_T_JALVEVIA_ADRESS_TYP is not null group by FELD_NAME "

      ValueData_AdrField = strSql
   End Function

#End Region


#Region "Private Sub"
    ''' <summary>
    ''' Enable allways read, good for print...
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
      'ReadWrite
      bbiBearbeiten.Enabled = Not (bolReadOnly) And pValue
      ' pValue True means view mode and False edit mode: edit is offered only in view mode and
      ' only when the form is not read-only, save and cancel only in edit mode, close only in view
      ' mode.
      bbiSpeichern.Enabled = Not (pValue)
      bbiAbbrechen.Enabled = Not (pValue)
      bbiClose.Enabled = pValue

      ' The dispatch model menu follows the save button and the models button follows the edit
      ' button, so each is usable in the same mode as its partner.
      bsiModel_Versand.Enabled = bbiSpeichern.Enabled
      bbiModelle.Enabled = bbiBearbeiten.Enabled

      Dim list As New List(Of DevExpress.XtraGrid.Views.Grid.GridView) From {
         gvStatusMedia,
         gvAdrField
      }
      For i = 0 To list.Count - 1
         ' Both grids accept edits only while save is enabled, that is in edit mode.
         list(i).OptionsBehavior.Editable = bbiSpeichern.Enabled

         ' In edit mode the delete column becomes focusable and editable so its button can be
         ' clicked; in view mode it turns read-only again, overriding the focus setting made in
         ' RefreshData.
         If list(i).Columns("ID_ITEM") IsNot Nothing Then
            With list(i).Columns("ID_ITEM")
               .OptionsColumn.AllowEdit = Not pValue
               .OptionsColumn.AllowFocus = Not pValue
               .OptionsColumn.ReadOnly = Not pValue
            End With
         End If
      Next

   End Sub
#End Region


End Class
