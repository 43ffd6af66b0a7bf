' Maintains the detail lines of one ANNAHMESCHEIN header: a grid lists the lines and a group of
' editors shows and edits the focused one. The parent calls Init first, because it stores the
' header ID and loads the strings RefreshGrid needs for one caption. ValueData then fills the
' lookup lists, and RefreshGrid binds the grid. Each focus change copies the row into the editors
' and returns to view mode. EditNewRow, SaveData, DeleteData and MoveRowUp/MoveRowDown write to
' the database and then rebind. The edit-mode flag set by EnableButtons stops the grid from
' leaving a row while editing. CalcMaxMenge keeps the transport capacity in
' uchDetailTransportmittel.Tag, and the quantity checks compare against that value.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo.C_Layout

Public Class ucBRIRIVO_ControlsANDetail

    ''' <summary>
    ''' ID of the header record whose detail lines are shown; every query and insert is filtered by
    ''' it.
    ''' </summary>
    Private _ID_Kopf As Integer
    ''' <summary>
    ''' When True, EditNewRow prefixes new project numbers with "~" instead of the header number.
    ''' </summary>
    Private IsVorlage As Boolean
    ''' <summary>
    ''' True while the editors are unlocked; gvLieferdaten_BeforeLeaveRow reads it to keep focus on
    ''' the row being edited.
    ''' </summary>
    Private bolEditMode As Boolean
    ''' <summary>
    ''' True between EditNewRow and a save or a return to view mode; it makes SaveData insert first
    ''' and makes UniquProjectNr skip excluding the focused row.
    ''' </summary>
    Private isNewRowEdit As Boolean
    ''' <summary>
    ''' Localized strings keyed by string number, loaded in Init; RefreshGrid reads key "432" for
    ''' the HAB_NAME caption.
    ''' </summary>
    Private ColStringGrid As Collection = Nothing


    ''' <summary>
    ''' Hidden from designer serialization, so the form designer never writes a value for it; it is
    ''' set at run time through Init.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ID_Kopf() As Integer
        Get
            Return _ID_Kopf
        End Get
        Set(ByVal Value As Integer)
            _ID_Kopf = Value
        End Set
    End Property
    ''' <summary>
    ''' Exposed so the parent can tell whether a real row is focused (handles below zero mean no
    ''' data row).
    ''' </summary>
    Public ReadOnly Property GridFocusedRowHandle() As Integer
        Get
            Return gvDetailData.FocusedRowHandle
        End Get
    End Property
    Public ReadOnly Property GridRowCount() As Integer
        Get
            Return gvDetailData.DataRowCount
        End Get
    End Property

    ''' <summary>
    ''' Must run before RefreshGrid, since RefreshGrid indexes ColStringGrid and would fail while it
    ''' is still Nothing.
    ''' </summary>
    Public Sub Init(_ID_Kopf As Integer, _IsVorlage As Boolean)
        ID_Kopf = _ID_Kopf
        IsVorlage = _IsVorlage

        ColStringGrid = MidetorLocCore.C_Loc.LoadColString(2, "340, 431, 432, 447, 451, 455, 459, 463, 467, 471, 475, 479, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 521, 542, 563, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 723, 724, 725, 726, 727, 728, 729, 868, 949, 1019, 1020, 1112", "")

        MidetorLocCore.C_Loc.LoadFormStrings(Me, Me.GetType.Name, True)

    End Sub
    ''' <summary>
    ''' Value True means view mode: editors locked, row changes allowed, and any pending new-row
    ''' state dropped. Value False unlocks the editors and blocks row changes.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        bolEditMode = Not Value

        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcDetailControls)

        If Value Then
            isNewRowEdit = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the choice lists for the lookup editors. Rows flagged UNZULASSIG are left out, units
    ''' are limited to HOLZ=1, and orders are limited to those with no DATUM_ABSCHLIESEN. Holzart is
    ''' not loaded here but on demand in uchHolzart_ValueDataSource, since it depends on the chosen
    ''' Holzsorte.
    ''' </summary>
    Public Sub ValueData()
        Dim strSQL = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
                     "  FROM T_HOLZSORTE " &
                     " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " &
                     " ORDER BY T_HOLZSORTE.LDNR "

        LanviVo.C_Comm.uchSQL(uchDetailHolzsorte, strSQL)

        strSQL = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " &
                           " FROM T_ME " &
                          " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1 " &
                          " ORDER BY T_ME.LDNR "
        LanviVo.C_Comm.uchSQL(uchDetailME, strSQL)

        LanviVo.C_Comm.uchSQL(uchDetailTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG" &
                                  " FROM T_TRANSPORTMITTEL" &
                                  " WHERE T_TRANSPORTMITTEL.UNZULASSIG=0" &
                                  " ORDER BY T_TRANSPORTMITTEL.LDNR")

        strSQL = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG" &
                 " FROM AUFTRAG_KOPF" &
                 " WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " &
                 " ORDER BY AUFTRAG_KOPF.NUMMER"
        LanviVo.C_Comm.uchSQL(uchDetailAuftrag, strSQL)


    End Sub
    Public Sub RefreshGrid(selID As Integer)
        Dim intFindRow As Integer

        ' Moves focus off any data row before the data source is replaced.
        gvDetailData.FocusInvalidRow()

        ' Rebinds the grid to a fresh table for the current header.
        gcDetailData.DataSource = DorlaVex.C_Data.Table("midetor_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL", {DorlaVex.C_Data.ParBindInt32("pID_ANNAHMESCHEIN", ID_Kopf)})

        ' Column captions are taken from the matching editors so grid and editors show the same
        ' localized text; any column not listed, including ID, is hidden.
        With gvDetailData
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ORDNUNG"
                        .Columns(i).Caption = ucnDetailOrder.ValueCaption
                    Case "PROJEKT_NUMMER"
                        .Columns(i).Caption = uctDetailProjNr.ValueCaption
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns(i).Caption = uchDetailTransportmittel.ValueCaption
                    Case "TRANSPORTMITTEL_NR"
                        .Columns(i).Caption = uctDetailTransportmittelNr.ValueCaption
                    Case "AUFTRAG_NUMMER"
                        .Columns(i).Caption = uchDetailAuftrag.ValueCaption
                    Case "T_HOLZSORTE_KURZ"
                        .Columns(i).Caption = uchDetailHolzsorte.ValueCaption
                    Case "T_HOLZART_KURZ"
                        .Columns(i).Caption = uchDetailHolzart.ValueCaption
                    Case "MENGE"
                        .Columns(i).Caption = ucnDetailMenge.ValueCaption
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = uchDetailME.ValueCaption
                    Case "STUCK"
                        .Columns(i).Caption = ucnDetailStuck.ValueCaption
                    Case "LAGER"
                        .Columns(i).Caption = ucnDetailLager.ValueCaption
                    Case "LAGER_NR"
                        .Columns(i).Caption = uctDetailLagerNr.ValueCaption
                    Case "HAB_NAME"
                        .Columns(i).Caption = ColStringGrid("432")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvDetailData.ClearGrouping()
        gcDetailData.ForceInitialize()
        gvDetailData.OptionsSelection.EnableAppearanceFocusedCell = False
        ' LocateByDisplayText searches the ID column from row 0 and returns Integer.MinValue when
        ' nothing matches. With selID = 0 no search runs and intFindRow stays 0, so the first row
        ' is focused.
        If selID <> 0 Then intFindRow = gvDetailData.LocateByDisplayText(intFindRow, gvDetailData.Columns("ID"), CStr(selID))
        If intFindRow <> Integer.MinValue Then
            gvDetailData.FocusedRowHandle = intFindRow
        End If
        gvDetailData.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when the line may be saved. Capacity is recalculated first so the final warning
    ''' uses current values. A quantity over capacity only shows an information message and still
    ''' returns True; missing required fields or a duplicate project number return False.
    ''' </summary>
    Public Function CheckData() As Boolean
        Dim bolReturn As Boolean

        Call CalcMaxMenge()

        If Not LanviVo.C_Layout.RequiredCheckDX("", gcDetailControls) Then
            bolReturn = False
        ElseIf UniquProjectNr(uctDetailProjNr.Value) Then
            LanviVo.C_MssgBox.Meldung("FE-SD-01{" & uctDetailProjNr.ValueCaption & "}", LanviVo.ucMssgBoxTyp.mbIconStop, "", "")
            uctDetailProjNr.Focus()
            bolReturn = False
        Else
            ' Tag holds the capacity text from CalcMaxMenge. For example, Tag "20" and Menge "25"
            ' show the message but do not block the save.
            If uchDetailTransportmittel.Tag <> "" AndAlso ucnDetailMenge.Value <> "" AndAlso CDec(uchDetailTransportmittel.Tag) < CDec(ucnDetailMenge.Value) Then
                LanviVo.C_MssgBox.Meldung("IN-LG-10{" & uchDetailTransportmittel.Tag & "}", LanviVo.ucMssgBoxTyp.mbIconInformation, "", "")
            End If
            bolReturn = True
        End If
        Return bolReturn
    End Function

    ''' <summary>
    ''' Returns the ID of the saved line so the caller can pass it to RefreshGrid and keep it
    ''' focused.
    ''' </summary>
    Public Function SaveData() As Integer
        Dim Id_Detail As Integer = 0


        ' A new line is first inserted through the procedure, which returns the new ID in its
        ' first cell; the update below then writes all editor values to that ID.
        If isNewRowEdit Then
            Id_Detail = DorlaVex.C_Data.Table("midetor_BRIRIVO_ANNAHMESCHEIN_DETAIL_INS", {DorlaVex.C_Data.ParBindInt32("pID_ANNAHMESCHEIN", ID_Kopf), DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL), DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindNVarCh("pPROJEKT_NUMMER", uctDetailProjNr.ValueMaxLenght, uctDetailProjNr.Value)}).Rows(0)(0)
        Else
            ' If no data row is focused, Id_Detail stays 0 and the update below targets ID 0.
            If gvDetailData.FocusedRowHandle >= 0 Then Id_Detail = CInt(gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID").ToString)
        End If

        ' Column/value pairs for the update: editor controls are passed directly, and
        ' DATUM_ANDERUNG is passed as the text GETDATE().
        LanviVo.C_Layout.ExecuteFormatSQL("ANNAHMESCHEIN_DETAIL", "ID", Id_Detail,
                                           {{"ID_ANNAHMESCHEIN", ID_Kopf},
                                            {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                                            {"DATUM_ANDERUNG", "GETDATE()"},
                                            {"ORDNUNG", ucnDetailOrder},
                                            {"PROJEKT_NUMMER", uctDetailProjNr},
                                            {"ID_T_HOLZSORTE", uchDetailHolzsorte},
                                            {"ID_T_TRANSPORTMITTEL", uchDetailTransportmittel},
                                            {"ID_T_HOLZART", uchDetailHolzart},
                                            {"TRANSPORTMITTEL_NR", uctDetailTransportmittelNr},
                                            {"ID_AUFTRAG_KOPF", uchDetailAuftrag},
                                            {"MENGE", ucnDetailMenge},
                                            {"ID_T_ME", uchDetailME},
                                            {"STUCK", ucnDetailStuck},
                                            {"BEMERKUNG", ucrDetailBemerkung},
                                            {"LAGER", ucnDetailLager},
                                            {"LAGER_NR", uctDetailLagerNr}})

        ' Cleared so a later save of the same line updates it instead of inserting again.
        isNewRowEdit = False

        Return Id_Detail
    End Function
    ''' <summary>
    ''' Returns True only when the user confirmed and the database delete succeeded; on a database
    ''' error the message is shown and False is returned with the grid left unchanged.
    ''' </summary>
    Public Function DeleteData() As Boolean
        Dim bolReturn As Boolean = False
        Dim Id_Selected As Integer = CInt(gvDetailData.GetFocusedRowCellValue("ID").ToString)
        Dim DataRow As DataRow
        If LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.mbYesNo, "", "") = MsgBoxResult.Yes Then
            'Nach DELETE Einträge in DB
            Try
                DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_ANNAHMESCHEIN_DETAIL_DEL", DorlaVex.C_Data.ParBindInt32("pID", Id_Selected))
            Catch ex As Exception
                LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.mbIconStop, "", "")
                Exit Function
            End Try
            ' Removes the row from the bound table as well, so the grid moves focus to a
            ' neighbouring row before the new focus is read.
            gvDetailData.GetFocusedDataRow.Delete()
            Application.DoEvents()
            ' The newly focused row's ID is passed to RefreshGrid so it stays selected after
            ' rebinding; with no row left, 0 makes RefreshGrid focus the first row.
            DataRow = gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle)
            If gvDetailData.FocusedRowHandle < 0 Then
                Id_Selected = 0
            Else
                Id_Selected = CInt(DataRow.Item("ID").ToString)
            End If
            DataRow = Nothing
            bolReturn = True
            Call RefreshGrid(Id_Selected)
            Call EnableButtons(True)
        End If
        Return bolReturn
    End Function
    ''' <summary>
    ''' Prepares the editors for a new line: they are cleared, quantity and unit are copied from the
    ''' header, and the next order number and a free project number are suggested.
    ''' </summary>
    Public Sub EditNewRow()
        isNewRowEdit = True
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailControls)
        Dim strProjInit As String = ""
        ' The leading "0" before ID_Kopf keeps the SQL numeric; for ID_Kopf 15 the filter reads
        ' "=015", which equals 15.
        Dim dtMaxNumber As DataTable = DorlaVex.C_Data.Table("SELECT  ANNAHMESCHEIN.NUMMER, ANNAHMESCHEIN.MENGE, " &
                                                                    " ANNAHMESCHEIN.ID_T_ME, " &
                                                                    " T_ME.KURZ, T_ME.LANG " &
                                                               " FROM ANNAHMESCHEIN " &
                                                               " LEFT JOIN T_ME ON T_ME.ID = ANNAHMESCHEIN.ID_T_ME " &
                                                               "  WHERE ANNAHMESCHEIN.ID =0" & ID_Kopf)
        If dtMaxNumber.Rows.Count > 0 Then
            strProjInit = dtMaxNumber.Rows(0).Item("NUMMER").ToString & "_"
            ucnDetailMenge.Value = dtMaxNumber.Rows(0).Item("MENGE").ToString
            uchDetailME.ValueID = dtMaxNumber.Rows(0).Item("ID_T_ME").ToString
            uchDetailME.Value = dtMaxNumber.Rows(0).Item("KURZ").ToString
            uchDetailME.ValueLong = dtMaxNumber.Rows(0).Item("LANG").ToString
        End If
        dtMaxNumber = Nothing

        If IsVorlage Then strProjInit = "~"
        ' Next order number is the highest ORDNUNG of this header plus one, or 1 when it has no
        ' lines yet.
        Dim intTemp As Integer = DorlaVex.C_Data.Table("SELECT ISNULL(MAX(ORDNUNG),0) + 1  NR FROM ANNAHMESCHEIN_DETAIL WHERE ID_ANNAHMESCHEIN =0" & ID_Kopf).Rows(0)("NR").ToString
        ucnDetailOrder.Value = intTemp
        ' Counts up until the project number is free. Example: header NUMMER "A12" with highest
        ' ORDNUNG 3 tries "A12_4", then "A12_5" if that is taken. ucnDetailOrder keeps 4 even when
        ' the number advances.
        Do Until Not UniquProjectNr(strProjInit & intTemp)
            intTemp += 1
        Loop
        uctDetailProjNr.Value = strProjInit & intTemp

        Call uchDetailTransportmittel.Focus()
    End Sub
    ''' <summary>
    ''' Swaps the focused line with the next one by rewriting ORDNUNG from grid positions, so the
    ''' new values equal position + 1. Example: focused index 2 → the next row gets 3 and the
    ''' focused row gets 4. Returns False on the last row or with no row focused.
    ''' </summary>
    Public Function MoveRowDown() As Boolean
        Dim strOrderNumberUpdate As String
        Dim bolReturn As Boolean = False

        If gvDetailData.FocusedRowHandle >= 0 AndAlso gvDetailData.GetFocusedDataSourceRowIndex <> gvDetailData.DataRowCount - 1 Then
            strOrderNumberUpdate = CStr(gvDetailData.GetFocusedDataSourceRowIndex + 2)
            ' Setting the moved row to NULL first means the two lines never share an ORDNUNG value
            ' between the updates.
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET ORDNUNG = NULL WHERE ID = " & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET ORDNUNG = " & gvDetailData.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvDetailData.GetDataRow(gvDetailData.GetRowHandle(gvDetailData.GetFocusedDataSourceRowIndex + 1)).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET ORDNUNG = " & strOrderNumberUpdate & " WHERE ID = " & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID"))
            ' The grid is not yet rebound here, so the focused row still has the moved line's ID
            ' and RefreshGrid re-focuses it at its new position.
            RefreshGrid(CInt("0" & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID")))
            bolReturn = True
        End If
        Return bolReturn
    End Function
    ''' <summary>
    ''' Mirror of MoveRowDown. Example: focused index 2 → the previous row gets 3 and the focused
    ''' row gets 2. Index 0 returns False.
    ''' </summary>
    Public Function MoveRowUp() As Boolean
        Dim strOrderNumberUpdate As String
        Dim bolReturn As Boolean = False

        If gvDetailData.GetFocusedDataSourceRowIndex >= 1 Then
            strOrderNumberUpdate = CStr(gvDetailData.GetFocusedDataSourceRowIndex)
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET ORDNUNG = NULL WHERE ID = " & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET ORDNUNG = " & gvDetailData.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvDetailData.GetDataRow(gvDetailData.GetRowHandle(gvDetailData.GetFocusedDataSourceRowIndex - 1)).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET ORDNUNG = " & strOrderNumberUpdate & " WHERE ID = " & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID"))
            RefreshGrid(CInt("0" & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID")))
            bolReturn = True
        End If
        Return bolReturn
    End Function
    ''' <summary>
    ''' Lets the parent reload the editors from the current row without a real focus change.
    ''' </summary>
    Public Sub GridRowHandleChanged()
        gvLieferdaten_FocusedRowChanged(gvDetailData, Nothing)
    End Sub
    ''' <summary>
    ''' Copies every field of the focused row into its editor, or clears the editors when no data
    ''' row is focused. TRANS_MENGE goes into the transport editor's Tag as the capacity used by the
    ''' quantity checks. It ends in view mode.
    ''' </summary>
    Private Sub gvLieferdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvDetailData.FocusedRowChanged
        Dim dRow As DataRow = gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle)

        If gvDetailData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcDetailControls)
        Else
            ucnDetailOrder.Value = dRow.Item("ORDNUNG").ToString

            uchDetailTransportmittel.ValueID = dRow.Item("ID_T_TRANSPORTMITTEL").ToString
            uchDetailTransportmittel.Value = dRow.Item("T_TRANSPORTMITTEL_KURZ").ToString
            uchDetailTransportmittel.ValueLong = dRow.Item("T_TRANSPORTMITTEL_LANG").ToString
            uchDetailTransportmittel.Tag = dRow.Item("TRANS_MENGE").ToString

            uctDetailTransportmittelNr.Value = dRow.Item("TRANSPORTMITTEL_NR").ToString
            uctDetailProjNr.Value = dRow.Item("PROJEKT_NUMMER").ToString
            uchDetailAuftrag.ValueID = dRow.Item("ID_AUFTRAG_KOPF").ToString
            uchDetailAuftrag.Value = dRow.Item("AUFTRAG_NUMMER").ToString
            uchDetailAuftrag.ValueLong = dRow.Item("AUFTRAG_NAME").ToString
            uchDetailHolzart.ValueID = dRow.Item("ID_T_HOLZART").ToString
            uchDetailHolzart.Value = dRow.Item("T_HOLZART_KURZ").ToString
            uchDetailHolzart.ValueLong = dRow.Item("T_HOLZART_LANG").ToString
            uchDetailHolzsorte.ValueID = dRow.Item("ID_T_HOLZSORTE").ToString
            uchDetailHolzsorte.Value = dRow.Item("T_HOLZSORTE_KURZ").ToString
            uchDetailHolzsorte.ValueLong = dRow.Item("T_HOLZSORTE_LANG").ToString
            ucnDetailMenge.Value = dRow.Item("MENGE").ToString
            uchDetailME.ValueID = dRow.Item("ID_T_ME").ToString
            uchDetailME.Value = dRow.Item("T_ME_KURZ").ToString
            uchDetailME.ValueLong = dRow.Item("T_ME_LANG").ToString
            ucnDetailLager.Value = dRow.Item("LAGER").ToString
            uctDetailLagerNr.Value = dRow.Item("LAGER_NR").ToString
            ucnDetailStuck.Value = dRow.Item("STUCK").ToString
            ucrDetailBemerkung.Value = dRow.Item("BEMERKUNG").ToString
        End If
        dRow = Nothing

        Call EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Reloads the editors when the row count changes, but only while a data row is focused.
    ''' </summary>
    Private Sub gvLieferdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvDetailData.RowCountChanged
        If Not IsNothing(gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle)) Then
            gvLieferdaten_FocusedRowChanged(gvDetailData, Nothing)
        End If
    End Sub
    Private Sub gvLieferdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvDetailData.BeforeLeaveRow
        ' While editing, focus cannot leave the row, so unsaved editor values always belong to
        ' that row.
        e.Allow = Not bolEditMode
    End Sub
    Private Sub gvLieferdaten_DoubleClick(sender As Object, e As EventArgs) Handles gvDetailData.DoubleClick
    End Sub
    ''' <summary>
    ''' Recomputes the transport capacity into uchDetailTransportmittel.Tag. Tag is cleared first,
    ''' so it stays empty unless both Holzart and Transportmittel are chosen. Each ID gets a "0"
    ''' prefix so an empty unit or Holzsorte still passes a number (0). Menge is filled with the
    ''' capacity only when it is still empty.
    ''' </summary>
    Private Sub CalcMaxMenge()
        Dim intMeForStuck As Integer
        Dim dtResult As DataTable
        uchDetailTransportmittel.Tag = ""

        intMeForStuck = 0

        If uchDetailHolzart.ValueID <> "" AndAlso uchDetailTransportmittel.ValueID <> "" Then

            dtResult = DorlaVex.C_Data.Table("SELECT dbo.cust_f_midetor_TSP_TRANSPORTMITTEL_HOLZART_MENGE(0" & uchDetailHolzart.ValueID & ",0" & uchDetailTransportmittel.ValueID & ",0" & intMeForStuck & ",0" & uchDetailME.ValueID & ",0" & uchDetailHolzsorte.ValueID & ") MENGE")
            If dtResult.Rows.Count > 0 Then
                uchDetailTransportmittel.Tag = dtResult.Rows(0).Item("MENGE").ToString
                If ucnDetailMenge.Value = "" Then
                    ucnDetailMenge.Value = dtResult.Rows(0).Item("MENGE").ToString
                End If
            End If
            dtResult = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the project number is already used by another line of this header. When
    ''' editing an existing line, that line is left out of the count. An empty value, or no focused
    ''' data row, gives False without a query.
    ''' </summary>
    Private Function UniquProjectNr(strValue As String) As Boolean
        Dim bolReturn As Boolean = False
        If strValue <> "" AndAlso gvDetailData.FocusedRowHandle >= 0 Then
            bolReturn =
               DorlaVex.C_Data.Table("SELECT COUNT(ANNAHMESCHEIN_DETAIL.ID) AS CNT " _
             & " FROM ANNAHMESCHEIN_DETAIL " _
             & " WHERE ANNAHMESCHEIN_DETAIL.PROJEKT_NUMMER ='" & Replace(strValue, "'", "''") & "' AND ANNAHMESCHEIN_DETAIL.ID_ANNAHMESCHEIN =0" & ID_Kopf _
             & If(isNewRowEdit, "", " AND ANNAHMESCHEIN_DETAIL.ID <> " & gvDetailData.GetDataRow(gvDetailData.FocusedRowHandle).Item("ID").ToString)).Rows(0).Item("CNT") > 0
        End If
        Return bolReturn
    End Function
    ''' <summary>
    ''' Recalculates capacity whenever the quantity changes and warns, without blocking, when the
    ''' quantity is greater than it.
    ''' </summary>
    Private Sub ucndETAILMenge_ValueChanged() Handles ucnDetailMenge.ValueChanged
        Call CalcMaxMenge()
        If uchDetailTransportmittel.Tag <> "" AndAlso CDec(uchDetailTransportmittel.Tag) < CDec(ucnDetailMenge.Value) Then
            LanviVo.C_MssgBox.Meldung("IN-LG-10{" & uchDetailTransportmittel.Tag & "}", LanviVo.ucMssgBoxTyp.mbIconInformation, "", "")
        End If
    End Sub
    ''' <summary>
    ''' Fills the Holzart list on demand, limited to types linked to the selected Holzsorte through
    ''' TSP_HS_HA; with no Holzsorte chosen the filter compares against 0.
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchDetailHolzart.ValueDataSource
        Dim strSQL = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " &
                     "  FROM T_HOLZART " &
                     "  LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
                     " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchDetailHolzsorte.ValueID &
                     " ORDER BY T_HOLZART.LDNR "
        LanviVo.C_Comm.uchSQL(uchDetailHolzart, strSQL)
    End Sub
    ''' <summary>
    ''' Any input to the capacity function changing triggers a recalculation; the same holds for
    ''' Holzart, unit and Holzsorte below.
    ''' </summary>
    Private Sub uchDetailTransportmittel_ValueChanged() Handles uchDetailTransportmittel.ValueChanged
        Call CalcMaxMenge()
    End Sub
    Private Sub uchDetailHolzart_ValueChanged() Handles uchDetailHolzart.ValueChanged
        Call CalcMaxMenge()
    End Sub
    Private Sub uchDetailME_ValueChanged() Handles uchDetailME.ValueChanged
        Call CalcMaxMenge()
    End Sub
    Private Sub uchDetailHolzsorte_ValueChanged() Handles uchDetailHolzsorte.ValueChanged
        Call CalcMaxMenge()
    End Sub
End Class
