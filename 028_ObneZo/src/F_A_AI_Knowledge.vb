' Hosts a modal dialog that lists knowledge entries in a grid, edits the focused entry in the
' editor controls, and keeps AI option values on a second tab. Run checks rights, loads entries
' and options, then shows the form. Moving focus in the grid copies the row into the editors
' through Feld. EnableButtons switches between browse mode and edit mode, and bbiNeu.Tag holds
' "NEW" so saving knows an insert from an update. Each successful save or delete resets the system
' prompt and reloads the grid, refocusing the saved entry.
Imports System.ComponentModel
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia
Imports WfpLocCore
Public Class F_A_AI_Knowledge
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Holds the texts for keys 1708 and 5371, used for the ZEICHEN column caption and the status
    ''' bar.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1708,5371", "")
    Private gvMem As C_GridView_Menu

    Private Const KAT_QUELLE = "wfp_T_AI_KAT_SEL"

    ''' <summary>
    ''' Shows a message and returns False at once when the node is not visible; otherwise returns
    ''' True only when the dialog was editable. gvMem must exist before EnableButtons calls SetValue
    ''' on it.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean) As Boolean
        If C_Rights.IsNodeVisible("HIZ_AI") = False Then C_MssgBox.Meldung("FE-G1-25") : Return False
        ' Read-only applies if either the caller or the node rights ask for it.
        bolReadOnly = pReadOnly OrElse C_Rights.IsNodeReadOnly("HIZ_AI")
        gvMem = New C_GridView_Menu(gvListe)
        C_Loc.LoadFormStrings(Me, True)

        C_AI_InstProfil.ArtikelAktualisieren()

        ValueData()

        RefreshGrid(0)
        LoadEigenschaften()
        EnableButtons(True)
        C_Position.LoadFormDX(Me, {gcListe})
        ShowDialog()
        Return bolReadOnly = False
    End Function

    Private Sub ValueData()
        uchKategorie.valueDataTableSQL = KAT_QUELLE
        uchKategorie.valueDataTable = C_AI_Knowledge.GetKategorien()
    End Sub

#Region "Buttons"
    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. The group boxes are enabled only in
    ''' edit mode, while New, Edit, Delete and Close work only in browse mode.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcFelder)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcTextFix)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcTextCust)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcEigenschaften)

        bbiNeu.Enabled = bolReadOnly = False And pValue
        bbiBearbeiten.Enabled = bolReadOnly = False And pValue
        ' Delete also needs a real focused row, so a negative handle such as an empty grid keeps
        ' it disabled.
        bbiLoschen.Enabled = bolReadOnly = False And pValue And gvListe.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue

        gvMem.SetValue(pValue)
        If pValue Then gvListe.Focus()
    End Sub

    ''' <summary>
    ''' Reloads every entry and labels only the listed columns with the matching editor captions,
    ''' hiding all others. A pSelID of 0 counts as False, so no row is refocused.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        gcListe.DataSource = C_AI_Knowledge.GetAll()
        With gvListe
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "TOPIC_KEY" : .Columns(i).Caption = uctTopicKey.ValueCaption
                    Case "KATEGORIE" : .Columns(i).Caption = uchKategorie.ValueCaption
                    Case "TITEL" : .Columns(i).Caption = uctTitel.ValueCaption
                    Case "TAGS" : .Columns(i).Caption = uctTags.ValueCaption
                    Case "NODE_TAG" : .Columns(i).Caption = uctNodeTag.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccGesperrt.ValueCaption
                    Case "IST_IMMER_IM_PROMPT" : .Columns(i).Caption = uccImmerImPrompt.ValueCaption
                    Case "ANZ_AUFRUFE" : .Columns(i).Caption = ucnAufrufe.ValueCaption
                    Case "ZEICHEN" : .Columns(i).Caption = ColString("1708")
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
        End With
        gvListe.ClearGrouping()
        gcListe.ForceInitialize()

        If pSelID Then
            ' If the ID is not found, the handle comes back as Integer.MinValue and focus stays
            ' where it is.
            Dim i = gvListe.LocateByValue("ID", pSelID)
            If Not i = Integer.MinValue Then gvListe.FocusedRowHandle = i
        End If

        ShowStatus()
    End Sub
#End Region

#Region "Daten-Bearbeitung"
    ''' <summary>
    ''' A missing row, for example after reloading an empty list, blanks the editors instead. The
    ''' flags accept "True" or "1", so both boolean and numeric column values tick the box.
    ''' </summary>
    Private Sub gvListe_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvListe.FocusedRowChanged
        Dim DR As DataRow = gvListe.GetDataRow(gvListe.FocusedRowHandle)
        If DR Is Nothing Then ClearEditor() : Return

        uctTopicKey.Value = Feld(DR, "TOPIC_KEY")
        uctTitel.Value = Feld(DR, "TITEL")
        uctTags.Value = Feld(DR, "TAGS")
        uctNodeTag.Value = Feld(DR, "NODE_TAG")
        ucrTextFix.Value = Feld(DR, "TEXT_FIX_DE")
        ucrTextCust.Value = Feld(DR, "TEXT_CUST_DE")
        uccGesperrt.ValueChecked = Feld(DR, "UNZULASSIG") = "True" OrElse Feld(DR, "UNZULASSIG") = "1"
        uccImmerImPrompt.ValueChecked = Feld(DR, "IST_IMMER_IM_PROMPT") = "True" OrElse Feld(DR, "IST_IMMER_IM_PROMPT") = "1"
        ucnAufrufe.Value = Feld(DR, "ANZ_AUFRUFE")

        uchKategorie.ValueID = Feld(DR, "ID_T_AI_KAT")
        uchKategorie.Value = Feld(DR, "KAT_KURZ")
        uchKategorie.ValueLong = Feld(DR, "KATEGORIE")

        ' Delete stays off in edit mode because bbiClose is enabled only in browse mode.
        bbiLoschen.Enabled = bolReadOnly = False And bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Returns "" for a missing column or a DBNull value, so callers can compare and trim without
    ''' null checks.
    ''' </summary>
    Private Shared Function Feld(pRow As DataRow, pSpalte As String) As String
        If Not pRow.Table.Columns.Contains(pSpalte) Then Return ""
        If IsDBNull(pRow(pSpalte)) Then Return ""
        Return pRow(pSpalte).ToString
    End Function

    Private Sub ClearEditor()
        uctTopicKey.Value = ""
        uctTitel.Value = ""
        uctTags.Value = ""
        uctNodeTag.Value = ""
        ucrTextFix.Value = ""
        ucrTextCust.Value = ""
        uccGesperrt.ValueChecked = False
        uccImmerImPrompt.ValueChecked = False
        ucnAufrufe.Value = ""
        uchKategorie.ValueID = ""
        uchKategorie.Value = ""
        uchKategorie.ValueLong = ""
    End Sub
#End Region

#Region "Navigation"
    ''' <summary>
    ''' Starts an insert: switches to the entry tab, blanks the editors and marks the Tag "NEW" for
    ''' the save step.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        xtcMain.SelectedTabPage = xtpWissen
        ClearEditor()
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        uctTopicKey.Focus()
    End Sub

    ''' <summary>
    ''' Clearing the Tag makes the next save update the focused row. Focus goes to the first editor
    ''' of the visible tab.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        If xtcMain.SelectedTabPage Is xtpWissen Then
            uctTopicKey.Focus()
        Else
            uctApiKey.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On the options tab, only the option values are saved. Otherwise the knowledge entry is
    ''' validated and saved.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If xtcMain.SelectedTabPage Is xtpEigenschaften Then
            If SaveEigenschaften() = False Then Return
            EnableButtons(True)
            Return
        End If

        If LanviVo.C_Layout.RequiredCheckDX("", gcFelder) = False Then Return

        ' FK stays 0 for a new entry, and for an edit it becomes the focused row's ID.
        Dim fNew = CStr(bbiNeu.Tag) = "NEW"
        Dim FK = 0
        If fNew = False AndAlso gvListe.FocusedRowHandle >= 0 Then
            FK = CType(Feld(gvListe.GetDataRow(gvListe.FocusedRowHandle), "ID"), Integer)
        End If

        ' A topic key already used by another entry blocks saving, and the form stays in edit
        ' mode.
        If SchluesselVergeben(uctTopicKey.Value.Trim, FK) Then
            C_MssgBox.Meldung("FE-GL-03")
            uctTopicKey.Focus()
            Return
        End If

        Dim strErr = ""
        ' An empty category ID is sent as 0.
        Dim lngID = C_AI_Knowledge.Save(FK, uctTopicKey.Value.Trim, CType(If(uchKategorie.ValueID = "", "0", uchKategorie.ValueID), Integer),
                                        uctNodeTag.Value.Trim, uctTitel.Value.Trim, uctTags.Value.Trim, ucrTextFix.Value, ucrTextCust.Value,
                                        uccGesperrt.ValueChecked, uccImmerImPrompt.ValueChecked, strErr)

        ' An ID of 0 means failure: strErr is shown and the form stays in edit mode, so the user
        ' can correct the data and retry.
        If lngID = 0 Then
            C_MssgBox.Meldung($"FE-AI-06{{Speichern}}{{{strErr}}}")
            Return
        Else
            bbiNeu.Tag = ""
            ' Saved entries can change the system prompt, so its cached state is reset before the
            ' grid reloads.
            C_AI_SystemPrompt.Reset()
            EnableButtons(True)
            RefreshGrid(lngID)
        End If
    End Sub

    ''' <summary>Prueft im geladenen Grid, ob der Schluessel bereits von einem anderen Eintrag als pId verwendet wird</summary>
    Private Function SchluesselVergeben(pTopicKey As String, pId As Integer) As Boolean
        Dim dt = TryCast(gcListe.DataSource, DataTable)
        If dt Is Nothing Then Return False
        For Each DR As DataRow In dt.Rows
            ' Compares keys without regard to case: "Abc" matches a row with "ABC" whose ID is 7
            ' while saving with pId 3, so the key counts as taken. For a new entry pId is 0, so
            ' any match with a nonzero ID counts.
            If String.Equals(Feld(DR, "TOPIC_KEY"), pTopicKey, StringComparison.OrdinalIgnoreCase) AndAlso CType(Feld(DR, "ID"), Integer) <> pId Then Return True
        Next
        Return False
    End Function

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvListe.FocusedRowHandle >= 0 = False Then Return
        ' If the delete routine returns False, the grid and editors stay unchanged.
        If CalneRio.C_Delete.AI_KNOWLEDGE_F_A(CType(Feld(gvListe.GetDataRow(gvListe.FocusedRowHandle), "ID"), Integer).ToString) = False Then Return

        C_AI_SystemPrompt.Reset()
        ClearEditor()
        RefreshGrid(0)
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Calling the focus handler directly refills the editors from the focused row, since it
    ''' ignores its arguments. Reloading the options undoes unsaved changes on the other tab.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvListe_FocusedRowChanged(Nothing, Nothing)
        LoadEigenschaften()
        EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub gvListe_DoubleClick(sender As Object, e As EventArgs) Handles gvListe.DoubleClick
        ' Double-clicking works only when Edit is allowed.
        If bbiBearbeiten.Enabled = False Then Exit Sub
        bbiBearbeiten.PerformClick()
    End Sub

    Private Sub gvListe_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvListe.BeforeLeaveRow
        ' Zeilenwechsel verhindern, solange bearbeitet wird
        e.Allow = bbiClose.Enabled
    End Sub
#End Region

#Region "Eigenschaften"
    Private Sub LoadEigenschaften()
        ' Option values are read fresh each time, so Cancel and a save both show the stored state.
        uctModell.Value = C_Optionen.GetText("AI_CHAT_GALLEBEX_MODEL")
        ucnRunden.Value = C_Optionen.GetNumber("AI_TOOLS_MAX_ITERATIONS").ToString
        ucnZeilen.Value = C_Optionen.GetNumber("AI_TOOLS_MAX_ROWS").ToString
        ucnErgebnisKb.Value = C_Optionen.GetNumber("AI_TOOLS_MAX_RESULT_KB").ToString
        ucnAnhangMb.Value = C_Optionen.GetNumber("AI_ASSIST_MAX_ATTACH_MB").ToString
        uctApiKey.Value = ApiKeyMaske()     ' nie im Klartext anzeigen
    End Sub

    ''' <summary>Zeigt den API-Schluessel nur mit vier Stellen und Punkten maskiert an</summary>
    Private Shared Function ApiKeyMaske() As String
        ' Example: a key ending in "wxyz" shows as twelve bullets followed by "wxyz". A key of
        ' four or fewer characters shows only the bullets.
        Dim strKey = WfpAI_Service.AIConfig.Instance.GallebexApiKey
        If String.IsNullOrWhiteSpace(strKey) Then Return ""
        If strKey.Length <= 4 Then Return New String("•"c, 12)
        Return New String("•"c, 12) & strKey.Substring(strKey.Length - 4)
    End Function

    ''' <summary>
    ''' An empty model field keeps the stored model, and invalid numbers fall back to fixed defaults
    ''' through Zahl. Any exception is reported and returns False, which keeps the form in edit
    ''' mode.
    ''' </summary>
    Private Function SaveEigenschaften() As Boolean
        Try
            If uctModell.Value.Trim <> "" Then C_Optionen.SetText("AI_CHAT_GALLEBEX_MODEL", uctModell.Value.Trim)
            C_Optionen.SetNumber("AI_TOOLS_MAX_ITERATIONS", Zahl(ucnRunden.Value, 20))
            C_Optionen.SetNumber("AI_TOOLS_MAX_ROWS", Zahl(ucnZeilen.Value, 100))
            C_Optionen.SetNumber("AI_TOOLS_MAX_RESULT_KB", Zahl(ucnErgebnisKb.Value, 16))
            C_Optionen.SetNumber("AI_ASSIST_MAX_ATTACH_MB", Zahl(ucnAnhangMb.Value, 5))

            ' Key nur ersetzen, wenn ein neuer (nicht maskierter) Wert eingegeben wurde
            If uctApiKey.Value.Trim <> "" AndAlso uctApiKey.Value.Contains("•") = False Then
                Dim strErr = ""
                ' A failed key save returns False before the configuration is reloaded.
                If C_AI.ApiKeySave(uctApiKey.Value.Trim, strErr) = False Then C_MssgBox.Meldung($"FE-AI-06{{{uctApiKey.ValueCaption}}}{{{strErr}}}") : Return False
                uctApiKey.Value = ApiKeyMaske()
            End If

            ' The configuration is reloaded and the prompt is reset, so the new options take
            ' effect. The options are then read back so the display matches what was stored.
            WfpAI_Service.AIConfig.ReloadConfiguration()
            C_AI_SystemPrompt.Reset()
            LoadEigenschaften()
            ShowStatus()
            Return True
        Catch ex As Exception
            C_MssgBox.Meldung($"FE-AI-06{{OPTIONEN}}{{{ex.Message}}}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Accepts only positive integers: " 42 " gives 42, while "0", "-3", "abc" or Nothing give
    ''' pVorgabe.
    ''' </summary>
    Private Shared Function Zahl(pText As String, pVorgabe As Integer) As Integer
        Dim i As Integer
        If Integer.TryParse(If(pText, "").Trim, i) AndAlso i > 0 Then Return i Else Return pVorgabe
    End Function

    Private Sub ShowStatus()
        Dim dt = TryCast(gcListe.DataSource, DataTable)
        ' With no loaded table, the count shows 0.
        Dim i = If(dt Is Nothing, 0, dt.Rows.Count)
        ' The second part shows one text when the stored key option is empty and another when it
        ' is set.
        rsbMain.Text = $"{uchKategorie.ValueCaption}: {i}    {uctApiKey.ValueCaption}: {If(C_Optionen.GetText("AI_CHAT_GALLEBEX_KEY") = "", C_Loc.MeldungText("IN-AI-76"), ColString("5371"))}"
    End Sub
#End Region

    Private Sub F_A_AI_Knowledge_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save is enabled only in edit mode, so this asks about unsaved changes. Cancel keeps the
        ' form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MssgBox.Meldung("SI-GL-22", ucMssgBoxTyp.Ja_Nein_Abbrechen)
                Case MsgBoxResult.Cancel : e.Cancel = True : Exit Sub
                ' After Yes, Save staying enabled means the save failed, so closing is cancelled.
                ' No closes the form and discards the edits.
                Case MsgBoxResult.Yes : bbiSpeichern.PerformClick() : If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
            End Select
        End If

        ' The layout is stored only when the form actually closes.
        C_Position.SaveFormDX(Me, {gcListe})
    End Sub
End Class
