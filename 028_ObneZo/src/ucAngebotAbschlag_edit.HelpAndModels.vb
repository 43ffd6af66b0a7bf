' Provides the keyboard lookup help, VAT lookup filtering, model menu and range checks for the
' control's grid rows. UniHelp opens a grid help dialog for the VAT and type columns. The focus
' and row-count handlers rebind the VAT dropdown. Both restrict VAT IDs through MwstIdList when
' strID_T_MWST is set and the row's MWST_WIE_HOLZ flag is true. The model menu keeps the selected
' model ID in bsiModelle.Name, with 0 meaning none. InitModelle rebuilds the menu and
' Model_Changed applies a selection.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Partial Public Class ucAngebotAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Class Glob" '########################################################

#End Region

#Region "Events" '############################################################

    ''' <summary>
    ''' Lookup Import in allen Zellen mit STRG
    ''' </summary>
    Private Sub UniHelp(sender As Object, e As KeyEventArgs)
        ' Leaves without action when no column has focus, the control is read-only or saving is
        ' disabled.
        If gvMain.FocusedColumn Is Nothing Or bolReadOnly Or Not bbiSpeichern.Enabled Then Exit Sub
        Dim strFast As String = ""
        Dim strSQL As String
        Select Case gvMain.FocusedColumn.FieldName
            Case "ID_T_MWST"
                ' Ctrl opens the help dialog seeded with the current value, and Delete clears the
                ' cell to DBNull.
                If e.KeyCode = Keys.ControlKey Then
                    strFast = DirectCast(sender, LookUpEdit).EditValue.ToString
                    ' Uses the same condition as gvMain_FocusedRowChanged, so the dialog offers
                    ' the same VAT IDs as the dropdown.
                    If strID_T_MWST <> "" AndAlso gvMain.FocusedRowHandle >= 0 AndAlso gvMain.GetFocusedRowCellValue("MWST_WIE_HOLZ") Then
                        strSQL = "SELECT ID,KURZ FROM T_MWST WHERE ID IN (" & MwstIdList() & ") ORDER BY LDNR"
                    Else
                        strSQL = "SELECT ID,KURZ FROM T_MWST ORDER BY LDNR"
                    End If
                    ' When GridHelp returns False the cell keeps its value. Otherwise strFast is
                    ' read back as the chosen ID.
                    If Not C_Position.GridHelp(Parent.Parent.Parent, "", strFast, strSQL) Then GoTo ex
                    DirectCast(sender, LookUpEdit).EditValue = CInt(strFast)
                ElseIf e.KeyCode = Keys.Delete Then 'del
                    DirectCast(sender, LookUpEdit).EditValue = DBNull.Value
                End If
            Case "ID_T_ABSCHLAG_TYP"
                If e.KeyCode = Keys.ControlKey Then
                    strFast = DirectCast(sender, LookUpEdit).EditValue.ToString
                    ' Type help lists every row of T_ABSCHLAG_TYP with no filter or ordering.
                    If C_Position.GridHelp(Parent.Parent.Parent, "", strFast, "SELECT ID,LANG FROM T_ABSCHLAG_TYP") Then
                        DirectCast(sender, LookUpEdit).EditValue = CInt(strFast)
                    Else
                        GoTo ex
                    End If
                ElseIf e.KeyCode = Keys.Delete Then 'del
                    DirectCast(sender, LookUpEdit).EditValue = DBNull.Value
                End If
        End Select
ex:
    End Sub

    Private Sub gvMain_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles gvMain.SelectionChanged

    End Sub

    ''' <summary>
    ''' Rebinds the VAT column's lookup on each focus change, because the allowed IDs depend on the
    ''' focused row's MWST_WIE_HOLZ flag.
    ''' </summary>
    Private Sub gvMain_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged
        If strID_T_MWST <> "" AndAlso gvMain.FocusedRowHandle >= 0 AndAlso gvMain.GetFocusedRowCellValue("MWST_WIE_HOLZ") Then
            DirectCast(colMwst.ColumnEdit, RepositoryItemLookUpEdit).DataSource = C_Data.Table("SELECT ID,KURZ FROM T_MWST WHERE ID IN (" & MwstIdList() & ") ORDER BY LDNR")
        Else
            DirectCast(colMwst.ColumnEdit, RepositoryItemLookUpEdit).DataSource = C_Data.Table("SELECT ID,KURZ FROM T_MWST ORDER BY LDNR")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds strID_T_MWST from integers only, so the text placed into the IN clause holds just
    ''' digits and commas. Each part has spaces and then single quotes trimmed, and parts that do
    ''' not parse are dropped. For example, " '3', 7,x" becomes "3,7".
    ''' </summary>
    Private Function MwstIdList() As String
        Dim lstIds As New List(Of String)
        For Each strPart As String In strID_T_MWST.Split(","c)
            Dim intId As Integer
            If Integer.TryParse(strPart.Trim.Trim("'"c), intId) Then lstIds.Add(intId.ToString)
        Next
        Return String.Join(",", lstIds)
    End Function

    Private Sub Modelle_Show()

        ' Starts from the currently selected model ID held in bsiModelle.Name, or 0 when that name
        ' is not numeric.
        Dim intBtnID As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim intOldBtnID As Integer = intBtnID
        Using myF_models As New F_ModelsDX
            myF_models.Run(strRelation, "ANGEBOT_ABSCHLAG" & IdAngebotKopf, intBtnID, Nothing)
        End Using 'myF_models

        ' Rebuilds the menu after the dialog closes, since models may have been added or removed
        ' there.
        InitModelle()
        'Wenn ein Modell ausgewählt ist 
        Dim i As Integer = 0
        ' Searches for the item whose Name equals intBtnID. If none matches, i ends equal to Count
        ' and nothing is re-applied.
        While i <= bsiModelle.ItemLinks.Count - 1
            If bsiModelle.ItemLinks.Item(i).Item.Name.ToString = intBtnID.ToString Then
                Exit While
            End If
            i += 1
        End While
        'Aktuelles Modell wurde gefunden und Button shift+Modell wird aufgerufen
        If i <> bsiModelle.ItemLinks.Count AndAlso intOldBtnID = intBtnID Then
            bsiModelle.Caption = bsiModelle.ItemLinks.Item(i).Item.Caption
            bsiModelle.Tag = bsiModelle.ItemLinks(i).Item.Tag
            bsiModelle.Name = bsiModelle.ItemLinks(i).Item.Name
        End If
    End Sub

    ''' <summary>
    ''' Disposes old items and detaches Model_Changed before clearing, so repeated calls do not
    ''' stack items or handlers.
    ''' </summary>
    Private Sub InitModelle()
        'zuerst immer die Items Bereinigen damit es zu keine Redundanz kommt
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim buttonls As BarButtonItem
        Dim strCap_Ausgewändlt As Collection = MidetorLocCore.C_Loc.LoadColString(0, "214", "")
        ' Index 0 is always the fixed "none" entry with Name 0 and empty Tag, which loaded models
        ' follow.
        buttonls = New BarButtonItem(rcAbschlag.Manager, strCap_Ausgewändlt("214"))
        AddHandler buttonls.ItemClick, AddressOf Model_Changed
        buttonls.Tag = ""
        buttonls.Name = 0
        bsiModelle.AddItem(buttonls)

        Dim myPar(2) As Microsoft.Data.SqlClient.SqlParameter
        myPar(0) = DorlaVex.C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User)
        myPar(1) = DorlaVex.C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        myPar(2) = DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)
        ' Loads the models visible to the current user and ACL for this relation.
        Dim MyModel As DataTable = DorlaVex.C_Data.Table("midetor_MODELS_REL_SEL", myPar)

        ' Reads the model stored for this header, where 0 means none is stored.
        Dim intactModelID As Integer = C_Abschlag.ActualAngebotAbschlag(IdAngebotKopf, strRelation)
        With MyModel
            For i As Integer = 0 To .Rows.Count - 1
                buttonls = New BarButtonItem(rcAbschlag.Manager, .Rows(i).Item("NAME").ToString)
                buttonls.Tag = .Rows(i).Item("MODEL").ToString
                buttonls.Name = .Rows(i).Item("ID").ToString
                bsiModelle.AddItem(buttonls)
                AddHandler buttonls.ItemClick, AddressOf Model_Changed
                'überprüfe welches Modell aktiv ist
                If intactModelID <> 0 Then
                    ' Uses i + 1 to skip the fixed entry at index 0. Passing Nothing for e only
                    ' updates the display without saving.
                    If intactModelID = .Rows(i).Item("ID") Then Model_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
                End If
            Next
        End With
        If intactModelID = 0 Then
            bsiModelle.Name = 0
            bsiModelle.Tag = ""
            bsiModelle.Caption = strCap_Ausgewändlt("214")
        End If
    End Sub

    ''' <summary>
    ''' A call with e Nothing comes from InitModelle with an item link as sender. A user click also
    ''' saves the model ID for the header, refreshes the grid and marks the control as changed.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        'Das Neue Name soll mit Model ID befüllt werden
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
            C_Abschlag.SaveAngebotAbschlag(IdAngebotKopf, CInt(e.Item.Name))
            RefreshGrid()
            _bolChange = True
        End If
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub

    Private Sub gvMain_RowCountChanged(sender As Object, e As EventArgs) Handles gvMain.RowCountChanged
        ' Re-applies the VAT lookup when rows are added or removed, but only if the focused handle
        ' has a data row.
        If IsNothing(gvMain.GetDataRow(gvMain.FocusedRowHandle)) = False Then
            gvMain_FocusedRowChanged(gvMain, Nothing)
        End If
    End Sub

    Private Sub valid_MengeAll(sender As Object, e As CancelEventArgs)
        ' Cancels an edit that would invert the range, while an empty partner value always passes.
        ' With BIS 100, entering VON 150 is rejected. With VON 100, entering BIS 100 is accepted
        ' because equal bounds pass.
        If Not sender.editvalue Is Nothing Then
            Select Case sender.parent.mainView.focusedcolumn.FieldName
                Case "BASISWERT_VON"
                    e.Cancel = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_BIS").ToString <> "" AndAlso gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_BIS") < sender.value
                Case "BASISWERT_BIS"
                    e.Cancel = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_VON").ToString <> "" AndAlso gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_VON") > sender.value
            End Select
        End If
    End Sub

#End Region

End Class
