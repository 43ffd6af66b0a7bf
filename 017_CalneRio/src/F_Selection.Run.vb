' Runs a modal dialog that builds a selection as a list of criteria lines. Each line carries a tag
' such as "field|operator|value", "OR" or a bracket, and the dialog returns those tags joined by
' ";" together with a model ID. Run fills the field combo, loads the saved models into the model
' bar, resolves the passed model ID or selection string, and calls LoadCriteria to turn the tags
' back into display lines. While the dialog is open, the field combo, operator combo and value box
' feed FormulaKey and FormulaText, which the bar handlers use to add or overwrite lines. The model
' bar's Caption, Tag and Name hold the current model's title, criteria string and ID, and
' CheckSyntax converts the tags to SQL and test-runs them inside a rolled-back transaction.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Controls
Imports CalbeTra
Imports MidetorNGgen

''' <summary>
''' Dialog zur Verkettung von logischen Ausdrücken für die Selektion.
''' </summary>
Partial Public Class F_Selection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Display text for OR lines. The tag stored with such a line is the plain "OR", and
    ''' LoadCriteria maps that tag back to this text.
    ''' </summary>
    Private Const strOR As String = "========================= O  D  E  R ========================="

    ''' <summary>
    ''' Reports bolModelSaved, which the model bar handler sets from the models dialog after it
    ''' closes.
    ''' </summary>
    ReadOnly Property IsModelSaved As Object
        Get
            IsModelSaved = bolModelSaved
        End Get
    End Property

    ''' <summary>
    ''' Same as the full overload with pOnlyRead False, so all editing controls stay enabled.
    ''' </summary>
    Overloads Function Run(pComboTypFill As String, pRelation As String, ByRef pIDModelByRef As String, ByRef pSelektionWhereByRef As String) As Boolean
        Run = Run(pComboTypFill, pRelation, pIDModelByRef, pSelektionWhereByRef, False)
    End Function

    Overloads Function Run(pComboTypFill As String, pRelation As String, ByRef pIdModelByRef As String, ByRef pSelektionWhereByRef As String,
                          pOnlyRead As Boolean) As Boolean
        ' Aufruf des Dialogs
        ' Parameter:
        ' pComboTypFill: Typ in midetorGENERIC der impelemntierten Grid-Combo
        ' pIdModelByRef: UserModel, immer vorhanden (ID=0 und Name=Standard)
        ' pSelektionWhereByRef
        ' pOnlyRead: Keine Änderungen zulassen (z.B. beim Editieren der Einheit)

        Call LanviVo.C_Position.LoadFormDX(Me)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim bolAction As New C_FormAction(Me) : bolAction.InitCustomActionMenu()

        strComboTypFill = pComboTypFill
        strRelation = pRelation

        ' Füllen der Feldauswahlbox mit allen Spaltenüberschriften
        Dim ObjModuleConfig = C_Gen.FillModuleColumns(strComboTypFill, "")
        ' The combo is cleared before filling so the entries are not duplicated. Each entry's ID
        ' is the module's ColumnID, the number that FormulaKey writes as the field part of a tag.
        cbeFeldauswahl.Properties.Items.Clear()
        For i = 0 To ObjModuleConfig.Columns.Count - 1
            cbeFeldauswahl.Properties.Items.Add(New MyList(ObjModuleConfig.Columns(i).Caption,
                                                           ObjModuleConfig.Columns(i).ColumnID))
        Next i

        cbeFeldauswahl.SelectedIndex = -1
        cbeOperator.SelectedIndex = -1
        teWert.Text = ""

        ' In read-only mode the model group is hidden and no model menu is loaded. Both branches
        ' set Name to 0 before the model matching below.
        If pOnlyRead Then
            rpgModelle.Visible = False
            bsiModelle.Name = 0
        Else
            rpgModelle.Visible = True
            Call LoadModelle()
            bsiModelle.Name = 0
        End If

        rpgPos_Clear.Enabled = Not pOnlyRead

        bbiAbfragePrufen.Enabled = Not pOnlyRead
        bbiClear.Enabled = Not pOnlyRead
        rpgEdit.Enabled = Not pOnlyRead

        bbiMoveDown.Enabled = Not pOnlyRead
        bbiMoveUp.Enabled = Not pOnlyRead
        gbFields.Enabled = Not pOnlyRead
        bbiOK.Enabled = Not pOnlyRead

        ' The ID arrives as text and is compared with -1. Any other value is looked up among the
        ' model menu entries by their Name.
        If Not pIdModelByRef = -1 Then
            ' Model wurde übergeben
            For i = 0 To bsiModelle.ItemLinks.Count - 1
                If bsiModelle.ItemLinks(i).Item.Name = pIdModelByRef.ToString Then
                    bsiModelle.Caption = bsiModelle.ItemLinks(i).Item.Caption
                    bsiModelle.Tag = bsiModelle.ItemLinks(i).Item.Tag
                    bsiModelle.Name = bsiModelle.ItemLinks(i).Item.Name
                    Exit For
                End If
            Next
            ' Name is still 0 when no menu entry matched. For example, passing "5" with no model
            ' named "5" falls back to the standard model with an empty criteria string.
            If bsiModelle.Name = 0 Then
                ' Standard Model
                bsiModelle.Caption = ColString("214")
                bsiModelle.Tag = ""
                bsiModelle.Name = 0
            End If
        Else
            ' With -1, the passed selection string is shown as unsaved criteria, using caption
            ' 1277 and ID -1, the same state that the edit buttons set.
            bsiModelle.Caption = ColString("1277")
            bsiModelle.Tag = pSelektionWhereByRef
            bsiModelle.Name = -1
        End If

        ' The list is always rebuilt from the bar's tag, which holds the matched model's MODEL
        ' string, the passed selection, or empty for the standard model.
        Call LoadCriteria(CStr(bsiModelle.Tag))

        ' bolOK is reset before the modal call because only the OK handler sets it, and only after
        ' CheckSyntax passes.
        bolOK = False
        ShowDialog()
        If bolOK Then
            Run = True
            ' Rückgabe der selektieren ID-Resultate
            pSelektionWhereByRef = ""
            ' An edited or unsaved selection (-1) is reported as model 0. The criteria themselves
            ' are returned in pSelektionWhereByRef.
            pIdModelByRef = bsiModelle.Name
            If bsiModelle.Name = -1 Then pIdModelByRef = 0

            For i = 0 To lbcCriteria.Items.Count - 1
                ' Tags are joined in list order. For example, lines tagged 12|3|1.5, OR and
                ' 7|1|abc give "12|3|1.5;OR;7|1|abc".
                pSelektionWhereByRef = pSelektionWhereByRef & IIf(pSelektionWhereByRef = "", "", ";") & lbcCriteria.Items(i).Tag
            Next
        Else
            Run = False
        End If
    End Function

    Private ReadOnly Property FieldText(ByVal pIntKod As Integer) As String
        Get
            ' Returned unchanged when no combo entry has the given field code.
            FieldText = "???"
            For i = 0 To cbeFeldauswahl.Properties.Items.Count - 1
                If cbeFeldauswahl.Properties.Items(i).iD = pIntKod Then
                    FieldText = cbeFeldauswahl.Properties.Items(i).NAme
                    Exit For
                End If
            Next
        End Get
    End Property

    Private Sub LoadCriteria(pClause As String)
        ' Lade die bestehende Array in die Auswahl
        Dim intIndexField As Integer, intIndexOperator As Integer
        Dim i As Integer
        Dim strText As String

        ' Each ";"-separated piece becomes at most one list line.
        Dim strArray As String() = Split(pClause, ";")
        lbcCriteria.Items.Clear()
        intIndexField = 0 : intIndexOperator = 0 : strText = ""
        Dim strTypGen As String = C_Gen.TypGen(strComboTypFill)
        For i = 0 To UBound(strArray)
            Call C_Sel.ReCode(strArray(i), intIndexField, intIndexOperator, strText)
            ' OR and bracket pieces are recognised from the raw piece, whatever ReCode returned
            ' for them.
            If strArray(i) = "OR" Then
                strText = strOR
            ElseIf Mid(strArray(i), 1, 1) = "(" Or Mid(strArray(i), 1, 1) = ")" Then
                strText = strArray(i)
            ElseIf intIndexField <> 0 And intIndexOperator <> 0 Then
                Select Case C_Sel.TypOfField(strTypGen, intIndexField)
                    Case "text"
                        ' For text fields a blank value is shown quoted, so a value of "" displays
                        ' as ''. Operators 9 and 10 are excluded because they take no value.
                        If intIndexOperator <> 9 And intIndexOperator <> 10 AndAlso Trim(strText) = "" Then strText = "'" & strText & "'"
                End Select
                ' The display line is the field caption, then the operator text, then the value if
                ' there is one, each separated by a space.
                strText = Me.FieldText(intIndexField) & " " & C_Sel.OperatorText(intIndexOperator) &
                          IIf(strText = "", "", " " & strText)
            Else
                strText = ""
            End If
            ' Pieces that produced no text are dropped, so an empty clause yields an empty list.
            If strText <> "" Then lbcCriteria.Items.Add(New MyList(strText, 0, strArray(i)))
        Next
        If lbcCriteria.Items.Count > 0 Then
            lbcCriteria.MakeItemVisible(0) : lbcCriteria.Select()
        End If

    End Sub
    Private Sub LoadModelle()
        Dim dtModelle As DataTable
        Dim strSQL As String
        Dim j As Integer
        Dim barButtonItem1 As BarButtonItem

        ' The existing menu items are handed to C_Menu.DisposeItems with the Model_Changed handler
        ' before the links are cleared. This matters because LoadModelle also runs again after the
        ' models dialog closes.
        C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()

        strSQL = "midetor_MODELS_REL_SEL"
        ' Models are read per user, ACL and relation, so only models for the current relation
        ' appear in the menu.
        Dim aryPar As Microsoft.Data.SqlClient.SqlParameter() = {
            DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
            DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
            DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)}
        dtModelle = DorlaVex.C_Data.Table(strSQL, aryPar)

        For j = 0 To dtModelle.Rows.Count - 1
            ' Each row becomes a menu button whose caption is NAME, whose Tag is the MODEL
            ' criteria string and whose Name is the ID as text. Run and the models handler match
            ' on that Name.
            barButtonItem1 = New BarButtonItem(rcMain.Manager, dtModelle.Rows(j)("NAME").ToString)
            AddHandler barButtonItem1.ItemClick, AddressOf Model_Changed
            barButtonItem1.Tag = dtModelle.Rows(j)("MODEL").ToString
            barButtonItem1.Name = dtModelle.Rows(j)("ID").ToString
            bsiModelle.AddItem(barButtonItem1)
        Next
        dtModelle = Nothing
    End Sub

    Private Sub Model_Changed(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Model hat wechseln stattgefunden
        bsiModelle.Caption = e.Item.Caption
        ' The bar takes over the clicked model's title, criteria and ID, and the list is then
        ' fully replaced by that model's criteria.
        bsiModelle.Tag = e.Item.Tag
        bsiModelle.Name = e.Item.Name
        Call LoadCriteria(bsiModelle.Tag)
    End Sub

    ''' <summary>
    ''' Tastendruck Strg : Aufruf des Menüs für Drag-Drop
    ''' </summary>
    Private Sub cbeFeldauswahl_KeyDown(sender As Object, obje As KeyEventArgs) Handles cbeFeldauswahl.KeyDown
        ' Pressing the Ctrl key alone opens the field picker dialog through the fields button's
        ' click handler.
        If obje.KeyCode = Keys.ControlKey Then sbFields.PerformClick()
    End Sub

    ''' <summary>
    ''' Eine neues Feld wurde ausgewählt.
    ''' Insert der erlaubten Bedingungen
    ''' </summary>
    Private Sub cbeFeldauswahl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeFeldauswahl.SelectedIndexChanged
        Dim cbicOperators
        Dim strKindField As String
        Const cStr2 = "numeric", cStr3 = "date", cStr4 = "datetime"

        cbicOperators = cbeOperator.Properties.Items
        ' The operator list is cleared before the -1 check, so clearing the field also leaves no
        ' operators to pick.
        cbicOperators.Clear()
        cbeOperator.Text = ""

        strKindField = C_Gen.TypGen(strComboTypFill)

        If cbeFeldauswahl.SelectedIndex = -1 Then Exit Sub

        teWert.Text = ""
        Select Case C_Sel.TypOfField(strKindField, cbeFeldauswahl.Properties.Items(cbeFeldauswahl.SelectedIndex).ID)
            ' Numeric and date fields get operators 1 to 6, 9 and 10. All other types fall to the
            ' text set 1, 6, 7, 8, 9 and 10. The IDs given here are the operator numbers that
            ' FormulaKey writes.
            Case cStr3, cStr4, cStr2 ' Numerisch oder Datum
                cbicOperators.Add(New MyList(C_Sel.OperatorText(1), 1))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(2), 2))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(3), 3))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(4), 4))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(5), 5))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(6), 6))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(9), 9))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(10), 10))
            Case Else ' Text
                cbicOperators.Add(New MyList(C_Sel.OperatorText(1), 1))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(6), 6))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(7), 7))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(8), 8))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(9), 9))
                cbicOperators.Add(New MyList(C_Sel.OperatorText(10), 10))
        End Select
        cbicOperators = Nothing
    End Sub

    Private Function CheckSyntax(pShowMsgbox As Boolean) As Boolean
        Dim strFilter As String
        Dim i As Integer

        ' Starts True, so an empty list passes without any query being run.
        CheckSyntax = True
        ' Prüfen der Syntax Normalerweise in durchzuführenden MOVE
        strFilter = ""
        For i = 0 To lbcCriteria.Items.Count - 1
            strFilter = strFilter & IIf(strFilter = "", "", ";") & lbcCriteria.Items(i).tag
        Next
        If strFilter <> "" Then
            Dim strSelectFrom As String = "", strSelectWhere As String = ""
            C_Sel.KonvToSQL(strFilter, strComboTypFill, strSelectFrom, strSelectWhere)
            ' An empty FROM part from KonvToSQL is treated as a formula syntax error.
            If strSelectFrom = "" Then
                ' Fehler
                LanviVo.C_MssgBox.Meldung("FE-SM-01", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                Return False ' Syntattische Fehler in der Formel
            Else ' Prüfen der SQL mittels Read->Rollback
                Dim strSqlStm As String
                C_Gen.GetFrom(C_Gen.TypGen(strComboTypFill), 0, "") ' Das ist bloss nach zu prüfen ob genügend Parameter vorhanden sind
                ' The count query is only a test. It runs inside a transaction that is rolled back
                ' on both success and failure, and its result is not used.
                Call DorlaVex.C_Data.BeginTransaction()
                Try
                    ' The count is taken over the ID column of the table name that GetFrom
                    ' returns, combined with the converted FROM part and the WHERE part when there
                    ' is one.
                    strSqlStm = "SELECT COUNT(" & C_Gen.GetFrom(C_Gen.TypGen(strComboTypFill), 0, "") & ".ID)" &
                        " FROM " & strSelectFrom &
                        IIf(strSelectWhere = "", "", " WHERE " & strSelectWhere)
                    Call DorlaVex.C_Data.Table(strSqlStm) ' execute SQL
                    Call DorlaVex.C_Data.Rollback()
                    ' The success message appears only when requested. OK and the models handler
                    ' call this silently and show only the error messages.
                    If pShowMsgbox Then Call LanviVo.C_MssgBox.Meldung("IN-SM-01", LanviVo.ucMssgBoxTyp.Information, "", "")
                Catch ex As System.Exception
                    Call DorlaVex.C_Data.Rollback()
                    Call LanviVo.C_MssgBox.Meldung("FE-SM-01", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                    Return False
                End Try
            End If
        End If
    End Function

    Private Sub cbeOperator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeOperator.SelectedIndexChanged
        If cbeOperator.SelectedIndex = -1 Then Exit Sub
        Select Case cbeOperator.Properties.Items(cbeOperator.SelectedIndex).ID
            ' Operators 9 and 10 take no value, so the value box is emptied and locked and the
            ' value button is disabled.
            Case 9, 10 ' ist Null - ist nicht Null
                teWert.Text = ""
                teWert.Properties.ReadOnly = True
                sbValue.Enabled = False
            Case Else
                teWert.Properties.ReadOnly = False
                sbValue.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns "" unless both a field and an operator are selected. There is no validation here;
    ''' callers run FormulaText first.
    ''' </summary>
    Private Function FormulaKey() As String
        ' Erstellt einen key aus der derzeitige Bedingung
        If cbeFeldauswahl.SelectedIndex = -1 Or cbeOperator.SelectedIndex = -1 Then
            FormulaKey = ""
        Else
            ' The key is "fieldID|operatorID|" followed by the value. For example, field 12,
            ' operator 3 and value "1,5" on a numeric field give "12|3|1.5".
            FormulaKey = CStr(cbeFeldauswahl.Properties.Items(cbeFeldauswahl.SelectedIndex).ID & "|" &
                             cbeOperator.Properties.Items(cbeOperator.SelectedIndex).id & "|")
            Select Case C_Sel.TypOfField(C_Gen.TypGen(strComboTypFill), cbeFeldauswahl.Properties.Items(cbeFeldauswahl.SelectedIndex).ID)
                Case "numeric"
                    FormulaKey &= Replace(teWert.Text, ",", ".")
                Case Else
                    FormulaKey &= teWert.Text
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns "" after showing an error whenever the input is invalid, and the callers treat "" as
    ''' nothing to insert.
    ''' </summary>
    Private Function FormulaText() As String
        ' Erstellt die Anzeigszeile der derzeitige Bedingung
        Dim strValue As String

        FormulaText = ""
        If cbeFeldauswahl.SelectedIndex = -1 Then ' Kein Feld eingegeben
            LanviVo.C_MssgBox.Meldung("FE-SM-02", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            cbeFeldauswahl.Focus()
            Exit Function
        End If
        If cbeOperator.SelectedIndex = -1 Then ' Kein Operator eingegeben
            LanviVo.C_MssgBox.Meldung("FE-SM-03", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            cbeOperator.Focus()
            Exit Function
        End If
        ' ";" is rejected because it separates the tags of the joined criteria string.
        If InStr(teWert.Text, ";") <> 0 Then ' Semikolon dürfen nicht in Text vorkommen
            LanviVo.C_MssgBox.Meldung("FE-SM-05", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            teWert.Focus()
            Exit Function
        End If

        strValue = ""
        Select Case cbeOperator.Properties.Items(cbeOperator.SelectedIndex).ID
            Case 9, 10 ' ist Null - ist nicht Null
                teWert.Text = ""
            Case Else
                Dim strTypeField As String
                Dim bolFrmChk As Boolean
                strTypeField = C_Sel.TypOfField(C_Gen.TypGen(strComboTypFill), cbeFeldauswahl.Properties.Items(cbeFeldauswahl.SelectedIndex).ID)
                Select Case strTypeField
                    Case "date"
                        ' A date value passes as a plain integer with no "." or ",", or as a date
                        ' string without a space.
                        If IsNumeric(teWert.Text) And
                InStr(teWert.Text, ".") = 0 And InStr(teWert.Text, ",") = 0 Then
                            bolFrmChk = True
                        ElseIf IsDate(teWert.Text) And InStr(teWert.Text, " ") = 0 Then
                            bolFrmChk = True
                        Else
                            bolFrmChk = False
                        End If
                        If bolFrmChk Then
                            strValue = teWert.Text
                        Else
                            LanviVo.C_MssgBox.Meldung("FE-SM-06", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            teWert.Focus()
                            Exit Function
                        End If
                    Case "datetime"
                        If IsNumeric(teWert.Text) And
                InStr(teWert.Text, ".") = 0 And InStr(teWert.Text, ",") = 0 Then
                            bolFrmChk = True
                        ElseIf isDateTime(teWert.Text) Then
                            bolFrmChk = True
                        Else
                            bolFrmChk = False
                        End If
                        If bolFrmChk Then
                            strValue = teWert.Text
                        Else
                            LanviVo.C_MssgBox.Meldung("FE-SM-06", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            teWert.Focus()
                            Exit Function
                        End If
                    Case "numeric"
                        If IsNumeric(teWert.Text) Then
                            ' A decimal comma becomes a dot, matching FormulaKey. For example,
                            ' "2,5" is shown as 2.5.
                            strValue = Replace(teWert.Text, ",", ".")
                        Else
                            LanviVo.C_MssgBox.Meldung("FE-SM-07", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            teWert.Focus()
                            Exit Function
                        End If
                    Case "text"
                        If Not teWert.Properties.ReadOnly Then
                            ' A blank text value is shown as '' so that an empty-string comparison
                            ' remains visible in the line.
                            If Trim(teWert.Text) = "" Then
                                strValue = "'" & teWert.Text & "'"
                            Else
                                strValue = teWert.Text
                            End If
                        End If
                End Select
        End Select

        ' Uses the combos' visible texts, so the line matches what LoadCriteria builds from
        ' FieldText and OperatorText.
        FormulaText = cbeFeldauswahl.Text & " " & cbeOperator.Text &
                      IIf(strValue = "", "", " " & strValue)

    End Function

#Region " DragDrop Behavior "

    Private Sub lbcCriteria_DragDrop(ByVal sender As Object,
               ByVal e As System.Windows.Forms.DragEventArgs) _
               Handles lbcCriteria.DragDrop
        ' Item was dropped: insert a clone of each dragged item at the drop position.

        '<CLIENT coord position bei der droppen on de dropende Feld>
        Dim pt As Point = lbcCriteria.PointToClient(New Point(e.X, e.Y))
        ' The drop point arrives in screen coordinates and is converted to list coordinates to
        ' find the item under the cursor.
        Dim index As Integer = lbcCriteria.FindItem(pt)

        Dim dragItem() As System.Windows.Forms.ListViewItem =
            e.Data.GetData("System.Windows.Forms.ListViewItem()")
        Dim i As Integer = 0
        Dim item As ListViewItem
        For Each item In dragItem
            'Uses index + i so that dragged items keep the same order
            sender.Items.Insert(index, dragItem(i).Clone)
            ' After each clone is inserted, the first selected item is removed, so the drop moves
            ' items instead of copying them.
            lbcCriteria.Items.Remove(lbcCriteria.SelectedItems(0))
            index = index + 1
            i = i + 1
        Next item
    End Sub

    Private Sub lbcCriteria_DragEnter(ByVal sender As Object,
              ByVal e As System.Windows.Forms.DragEventArgs) _
              Handles lbcCriteria.DragEnter
        ' Set the effect to allow it to force the cursor to a "move" icon.
        If (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem()")) Then
            ' Only a dragged array of list view items is accepted, and it is shown as a move.
            ' Anything else gets None and cannot be dropped.
            e.Effect = System.Windows.Forms.DragDropEffects.Move
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub

#End Region

End Class
