' Runs the ribbon and list-box commands of the criteria selection form, where lbcCriteria holds
' the formula as an ordered list of entries, each carrying an encoded tag. Selecting an entry
' decodes its tag through C_Sel.ReCode back into the field, operator and value editors. The insert
' and overwrite commands go the other way, building entries from FormulaText and FormulaKey. The
' display, model and OK commands join all tags with ";" and hand the string to C_Sel.KonvToSQL,
' CheckSyntax or F_ModelsDX. bsiModelle holds the current model as a caption (text), a Tag
' (formula key) and a Name (ID), and every edit resets it to the "1277" caption with ID -1.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.ComponentModel

Imports LanviVo
Imports LanviVo.C_MssgBox
Imports WfpNGgen
Imports CalbeTra
Imports CalbeTra.C_Translate
Imports JaldeRio
Imports LanreTo
Partial Public Class F_Selection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Newly Declared"
#End Region

    ''' <summary>
    ''' Moves the selected entry of lbcCriteria one step by swapping the sub-item texts of it and
    ''' its neighbour, then moves the selection along. The items themselves stay in place.
    ''' </summary>
    Private Sub MoveItemListBoxControl(ByRef pLbcByRef As ListBoxControl, ByVal pMoveUp As Boolean)
        Dim i As Integer
        Dim strTextString As String
        Dim iSel As Integer
        With lbcCriteria
            If .SelectedItems.Count = 0 Then
                ' Keine Belegung
            Else
                iSel = .SelectedIndices(0)
                If pMoveUp Then
                    ' At either end of the list there is no neighbour to swap with, so the method
                    ' only reselects the end entry and returns.
                    If iSel = 0 Then
                        .Items(0).Selected = True
                        .Select()
                        Exit Sub
                    End If
                    For i = 0 To .Items(iSel).SubItems.Count - 1
                        strTextString = .Items(iSel - 1).SubItems(i).Text
                        .Items(iSel - 1).SubItems(i).Text = .Items(iSel).SubItems(i).Text
                        .Items(iSel).SubItems(i).Text = strTextString
                    Next
                    .Items(iSel).Selected = False
                    .Items(iSel - 1).Selected = True
                    .Refresh()
                    .Focus()
                Else
                    If iSel = .Items.Count - 1 Then
                        .Items(.Items.Count - 1).Selected = True
                        .Select()
                        Exit Sub
                    End If
                    For i = 0 To .Items(iSel).SubItems.Count - 1
                        strTextString = .Items(iSel + 1).SubItems(i).Text
                        .Items(iSel + 1).SubItems(i).Text = .Items(iSel).SubItems(i).Text
                        .Items(iSel).SubItems(i).Text = strTextString
                    Next
                    .Items(iSel).Selected = False
                    .Items(iSel + 1).Selected = True
                    .Refresh()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Stores the form's position on every close, whether it was closed by OK or by cancel.
    ''' </summary>
    Private Sub OnDefaultFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Private Sub lbcCriteria_SelectedValueChanged(sender As Object, e As EventArgs) Handles lbcCriteria.SelectedValueChanged
        If lbcCriteria.SelectedIndices.Count = 0 Then
        Else
            Dim strFldValue As String = ""
            Dim iFldID As Integer = 0
            Dim iOperator As Integer = 0
            ' ReCode decodes the selected entry's tag into a field ID, an operator ID and a value,
            ' which are written into the three local variables.
            Call C_Sel.ReCode(lbcCriteria.Items(lbcCriteria.SelectedIndices(0)).tag, iFldID, iOperator, strFldValue)

            ' Connector and bracket entries, meaning tag "OR" or a first character of "(" or ")",
            ' carry no field, so all three editors are cleared.
            If lbcCriteria.Items(lbcCriteria.SelectedIndices(0)).tag = "OR" Or Mid(lbcCriteria.Items(lbcCriteria.SelectedIndices(0)).tag, 1, 1) = "(" Or
                Mid(lbcCriteria.Items(lbcCriteria.SelectedIndices(0)).tag, 1, 1) = ")" Then
                cbeFeldauswahl.SelectedIndex = -1
                cbeOperator.SelectedIndex = -1
                teWert.Text = ""

            ElseIf iFldID <> 0 And iOperator <> 0 Then
                cbeFeldauswahl.SelectedIndex = -1
                ' Fill Fieldname [1255-Text]
                For j As Integer = 0 To cbeFeldauswahl.Properties.Items.Count - 1
                    ' The combo item ID is parsed as a Double before it is compared, so an ID that
                    ' is not numeric throws here.
                    If Double.Parse(cbeFeldauswahl.Properties.Items(j).ID.ToString) = iFldID Then
                        cbeFeldauswahl.SelectedIndex = j
                        Exit For
                    End If
                Next
                ' Fill Operator [1256-ID]
                cbeOperator.SelectedIndex = -1
                For j As Integer = 0 To cbeOperator.Properties.Items.Count - 1
                    If cbeOperator.Properties.Items(j).ID = iOperator Then
                        cbeOperator.SelectedIndex = j
                        Exit For
                    End If
                Next
                ' Fill Value [1254-Text] -> DropDown mit Values
                teWert.Text = strFldValue
            Else
                ' In this branch only the value is cleared. Field and operator keep whatever they
                ' showed before.
                teWert.Text = ""
            End If
        End If
    End Sub

    Private Sub F_SelectionDX_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts with nothing selected, so the editors are not filled from an entry until the user
        ' picks one.
        lbcCriteria.UnSelectAll()
    End Sub

    Private Sub lbcCriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbcCriteria.SelectedIndexChanged

    End Sub

#Region "Drag&Drop of Formula-items... "
    Private Sub lbcCriteria_DragLeave(sender As Object, e As EventArgs) Handles lbcCriteria.DragLeave
    End Sub

    Private Sub lbcCriteria_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lbcCriteria.DragOver
    End Sub
#End Region

#Region "Bar: Edit Formula"
    Private Sub bbiGoFirst_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGoFirst.ItemClick
        ' Does nothing when the list is empty or the first entry is already selected. Items(0) is
        ' only read in the Else branch.
        If lbcCriteria.SelectedIndex = 0 Or lbcCriteria.Items.Count = 0 Then
        Else
            lbcCriteria.SelectedItem = lbcCriteria.Items(0)
        End If
    End Sub

    Private Sub bbiOneLeft_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOneLeft.ItemClick
        If lbcCriteria.SelectedIndex = 0 Then
        Else
            lbcCriteria.SelectedIndex = lbcCriteria.SelectedIndex - 1
        End If
    End Sub

    Private Sub bbiOneRight_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOneRight.ItemClick
        lbcCriteria.SelectedIndex = lbcCriteria.SelectedIndex + 1
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMoveUp.ItemClick
        ' Moves the selected entry up by removing it and inserting the same object one index
        ' lower, then selecting it again. For example, index 3 is reinserted at 2.
        Dim idx As Integer = lbcCriteria.SelectedIndex
        Dim row As Object = lbcCriteria.SelectedItem

        If lbcCriteria.Items.Count = 0 Then
        Else
            ' The first entry cannot move up, so nothing happens.
            If idx = 0 Then
            ElseIf row IsNot Nothing Then
                lbcCriteria.Items.RemoveAt(idx)
                lbcCriteria.Items.Insert(idx - 1, row)
                lbcCriteria.SelectedItem = row
            Else
                lbcCriteria.Select()
            End If
        End If
    End Sub

    Private Sub bbiMoveDown_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMoveDown.ItemClick
        Dim idx As Integer = lbcCriteria.SelectedIndex
        Dim row As Object = lbcCriteria.SelectedItem

        ' Moves the entry only when there is a selection and a row below it. With 3 items and
        ' index 2, 3 < 3 is false, so the list is just focused.
        If Not idx = -1 AndAlso idx + 1 < lbcCriteria.Items.Count Then
            lbcCriteria.Items.RemoveAt(idx)
            lbcCriteria.Items.Insert(idx + 1, row)
            lbcCriteria.SelectedItem = row
        Else
            lbcCriteria.Select()
        End If
    End Sub

    Private Sub bbiDeleteLine_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDeleteLine.ItemClick
        If Not lbcCriteria.SelectedIndex = -1 Then
            lbcCriteria.Items.RemoveAt(lbcCriteria.SelectedIndex)
        End If
    End Sub

    Private Sub bbiClear_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClear.ItemClick
        ' Empties the formula and the editors, then resets bsiModelle to the "1277" caption with
        ' an empty key and ID -1, the same state the edit commands set.
        lbcCriteria.Items.Clear()
        cbeFeldauswahl.SelectedIndex = -1
        cbeOperator.SelectedIndex = -1
        teWert.Text = ""
        bsiModelle.Caption = ColString("1277") ' ComboBox.Text 
        bsiModelle.Tag = ""                    ' ComboBox.Name
        bsiModelle.Name = -1                  ' ComboBox.ID
    End Sub
#End Region

#Region "Bar: Criteria"
    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick
        Dim strBufferTag As String = ""
        ' Joins the entry tags in list order with ";". For example, tags A, OR and B give
        ' "A;OR;B".
        For i As Integer = 0 To lbcCriteria.Items.Count - 1
            strBufferTag = strBufferTag & IIf(strBufferTag = "", "", ";") & lbcCriteria.Items(i).Tag
        Next

        Dim strFrom As String = ""
        Dim strWhere As String = ""
        Call C_Sel.KonvToSQL(strBufferTag, strComboTypFill, strFrom, strWhere)

        ' Shows the FROM part and, only when KonvToSQL produced a non-empty condition, the WHERE
        ' part.
        Call ucMssgBox(" FROM " & strFrom &
                       IIf(strWhere = "", "", " WHERE " & strWhere), ucMssgBoxTyp.Information, "", "")
    End Sub

    Private Sub bbiAbfragePrufen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfragePrufen.ItemClick
        ' Passes True here, while the OK and model commands pass False.
        Call CheckSyntax(True)
    End Sub
#End Region

#Region "Bar: Models"
    ''' <summary>
    ''' Opens the model dialog only for a formula that passes CheckSyntax(False). Afterwards it
    ''' reloads the model list, reselects the model in bsiModelle and reloads the criteria from its
    ''' key.
    ''' </summary>
    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        Dim intModelID As Integer
        If CheckSyntax(False) Then
            Dim strBufferTag As String = ""
            For i As Integer = 0 To lbcCriteria.Items.Count - 1
                strBufferTag = strBufferTag & IIf(strBufferTag = "", "", ";") & lbcCriteria.Items(i).Tag
            Next
            ' Only a positive bsiModelle.Name counts as an existing model. A Name of "-1" after an
            ' edit leaves intModelID at 0, while "7" gives 7.
            If bsiModelle.Name <> "" AndAlso CType(bsiModelle.Name, Double) > 0 Then
                intModelID = bsiModelle.Name
            End If
            Dim mModel As F_ModelsDX
            mModel = New F_ModelsDX
            mModel.Run(strRelation, strBufferTag, intModelID, Nothing)
            ' IsModelSaved is read before Dispose, because the dialog is no longer used after
            ' that.
            bolModelSaved = CType(mModel.IsModelSaved, Boolean)
            mModel.Dispose()

            LoadModelle()

            ' With ID 0 the caption falls back to "214", with an empty key and ID 0. Otherwise the
            ' freshly loaded link whose Name equals the ID supplies caption, key and ID.
            If intModelID = 0 Then
                bsiModelle.Caption = ColString("214") 'ComboBox.Text 
                bsiModelle.Tag = ""                     'ComboBox.Name
                bsiModelle.Name = 0                  'ComboBox.ID
            Else
                For i As Integer = 0 To bsiModelle.ItemLinks.Count - 1
                    If bsiModelle.ItemLinks(i).Item.Name = intModelID.ToString Then
                        bsiModelle.Caption = bsiModelle.ItemLinks(i).Item.Caption
                        bsiModelle.Tag = bsiModelle.ItemLinks(i).Item.Tag
                        bsiModelle.Name = bsiModelle.ItemLinks(i).Item.Name
                        Exit For
                    End If
                Next
            End If

            ' The criteria are rebuilt from the key now stored in bsiModelle.Tag. That key stays
            ' empty when no model ID was set or no link matched.
            Call LoadCriteria(CStr(bsiModelle.Tag))
        End If
    End Sub

#End Region

#Region "Bar: Formula"
    Private Sub bbiGoLast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGoLast.ItemClick
        ' Does nothing on an empty list. Otherwise it selects the entry at Count - 1.
        Dim _lbcItemsCount As Integer = lbcCriteria.Items.Count
        If _lbcItemsCount = 0 Then
        Else
            lbcCriteria.SelectedItem = lbcCriteria.Items(_lbcItemsCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Inserts an "OR" connector right after the selected entry and moves the selection onto it.
    ''' Its key "OR" is the value lbcCriteria_SelectedValueChanged treats as a connector.
    ''' </summary>
    Private Sub bbiOder_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOder.ItemClick
        If lbcCriteria.SelectedItems.Count = 0 Then
        Else
            bsiModelle.Caption = ColString("1277") 'ComboBox.Text 
            bsiModelle.Tag = FormulaKey()         'ComboBox.Name
            bsiModelle.Name = -1                  'ComboBox.ID
            lbcCriteria.Items.Insert(lbcCriteria.SelectedIndex + 1, New MyList(strOR, 0, "OR"))
            lbcCriteria.SelectedIndex = lbcCriteria.SelectedIndex + 1
        End If
    End Sub

    Private Sub bbiEinfugen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEinfugen.ItemClick
        ' An empty FormulaText means the editors hold no complete criterion, so nothing is
        ' inserted.
        If FormulaText() = "" Then
        Else
            bsiModelle.Caption = ColString("1277") 'ComboBox.Text 
            bsiModelle.Tag = FormulaKey()        'ComboBox.Name
            bsiModelle.Name = -1                  'ComboBox.ID
            ' The entry goes in after the current selection. With index 2 selected it lands at 3,
            ' and the next line moves the selection to 3.
            lbcCriteria.Items.Insert(lbcCriteria.SelectedIndex + 1, New MyList(FormulaText(), 0, FormulaKey()))
            lbcCriteria.SelectedIndex = lbcCriteria.SelectedIndex + 1
        End If
    End Sub

    Private Sub bbiUberschreiben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUberschreiben.ItemClick
        If FormulaText() = "" Then
        Else
            bsiModelle.Caption = ColString("1277") 'ComboBox.Text 
            bsiModelle.Tag = FormulaKey()        'ComboBox.Name
            bsiModelle.Name = -1                  'ComboBox.ID
            ' The selected indices are copied into an array before any entry is replaced, so the
            ' loop works from the selection as it stood at the click.
            Dim selIdx(lbcCriteria.SelectedIndices.Count - 1) As Integer
            For k As Integer = 0 To lbcCriteria.SelectedIndices.Count - 1
                selIdx(k) = lbcCriteria.SelectedIndices(k)
            Next
            ' Every selected entry is replaced by a new entry built from the current editors, each
            ' with the same text and key.
            For i As Integer = selIdx.Length - 1 To 0 Step -1
                lbcCriteria.Items(selIdx(i)) = New MyList(FormulaText(), 0, FormulaKey())
            Next
        End If
    End Sub
#End Region

#Region "Commands: OK, Close"
    Private Sub bbiOK_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOK.ItemClick
        ' The form closes and bolOK is set only when the formula passes CheckSyntax(False).
        ' Otherwise the form stays open.
        If CheckSyntax(False) Then
            bolOK = True
            Close()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Closes without setting bolOK.
        Close()
    End Sub
#End Region

#Region "Fill Fields/Funnels"
    Private Sub sbAuswahl_Click(sender As Object, e As EventArgs) Handles sbFields.Click
        Dim arrResult As ArrayList
        arrResult = New ArrayList
        Dim mAuswahl As F_Selection_Fields
        mAuswahl = New F_Selection_Fields
        ' The field picker fills arrResult. Its first element holds an ID at position 0 and a name
        ' at position 1.
        mAuswahl.Run(strComboTypFill, arrResult)
        mAuswahl.Dispose()
        Dim j As Integer

        ' Zurückgegeben wird arrResult(group).
        If arrResult.Count = 0 Then
            ' Benutzer hat Dialog abgebrochen.
        Else
            ' Suche im Kombi nach dem selektierten Eintrag 'result(0)' und zeige ihn danach an.
            For j = 0 To cbeFeldauswahl.Properties.Items.Count - 1
                ' Both name and ID must match, so a combo entry that only shares the name with the
                ' picked field is not selected.
                If cbeFeldauswahl.Properties.Items(j).name = arrResult(0)(1) And cbeFeldauswahl.Properties.Items(j).ID = arrResult(0)(0) Then
                    cbeFeldauswahl.SelectedIndex = j
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

End Class
