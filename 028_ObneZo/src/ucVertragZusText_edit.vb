' Shows and edits the ZUS_TEXT column of one VERTRAG_KOPF row. Run stores the record ID and
' read-only flag, loads the text unless the control starts in edit mode, builds the model menu and
' sets the buttons. EnableButtons switches between a viewing state and an editing state, and
' IsEditing reads that state back. Saving, cancelling and picking a model all write or reload
' ZUS_TEXT. Saving and picking a model also call VERTRAG_KOPF_ANDERUNG and set bolChange, so the
' host can tell the row was modified.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views

Public Class ucVertragZusText_edit
    Private ID_VertragKopf As Integer
    Private bolReadOnly As Boolean
    Private _bolChange As Boolean
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "214", "")
    Public ReadOnly Property bolChange As Boolean
        Get
            Return _bolChange
        End Get
    End Property
    Public ReadOnly Property IsEditing As Boolean
        Get
            ' True exactly when EnableButtons was last called with False, because only that call
            ' disables bbiClose.
            Return bbiClose.Enabled = False
        End Get
    End Property

    ''' <summary>
    ''' With bolEdit True the text is not loaded here and the control opens in the editing state.
    ''' </summary>
    Public Sub Run(ByRef _ID_Kopf As Integer, ByVal _bolReadOnly As Boolean, bolEdit As Boolean)
        ID_VertragKopf = _ID_Kopf
        bolReadOnly = _bolReadOnly
        _bolChange = False

        If bolEdit = False Then
            RefreshData(ID_VertragKopf)
        End If

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim FAction As New CalneRio.C_FormAction(Me)

        FAction.InitCustomActionMenu()
        InitModelle("VERTRAG_ZUS_TEXT")
        EnableButtons(Not bolEdit)
    End Sub

    Private Sub RefreshData(ID As Integer)
        ' If no row matches ID, ucrZusText keeps whatever value it already had.
        Dim DT As DataTable = DorlaVex.C_Data.Table("SELECT ZUS_TEXT FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & ID)
        Dim DR As DataRow
        If DT.Rows.Count <> 0 Then
            DR = DT.Rows(0)
            ucrZusText.Value = DR("ZUS_TEXT").ToString
        End If
    End Sub

    Private Sub EnableButtons(Value As Boolean)
        ' Aktion
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)
        ' Bearbeiten needs both the viewing state and a control that is not read-only, and the
        ' model items follow it.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiModelle.Enabled = bbiBearbeiten.Enabled
        bsiModelle.Enabled = bbiBearbeiten.Enabled
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        If Value Then
            gcMain.Focus()
        End If
    End Sub

    Private Sub Modelle_Show()
        Dim i As Integer
        Dim value As Integer
        Dim ValueVorher As Integer
        ' bsiModelle.Name holds the selected model ID as text, "0" when none is selected, and a
        ' non-numeric name falls back to 0.
        ValueVorher = CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))
        value = ValueVorher

        Dim F As New CalneRio.F_ModelsDX
        F.Run("VERTRAG_ZUS_TEXT", ucrZusText.Value.ToString, value, Nothing)
        F.Dispose()

        ' The menu is rebuilt after the dialog closes, so it lists the models stored at that
        ' point.
        InitModelle("VERTRAG_ZUS_TEXT")

        ' When no item name matches value, the loop leaves i equal to Count. For example, with
        ' three links and no match, i ends at 3 and nothing is restored.
        For i = 0 To bsiModelle.ItemLinks.Count - 1
            If bsiModelle.ItemLinks(i).Item.Name.ToString = value.ToString Then
                Exit For
            End If
        Next
        If i <> bsiModelle.ItemLinks.Count Then
            If ValueVorher = value Then
                bsiModelle.Caption = bsiModelle.ItemLinks(i).Item.Caption
                bsiModelle.Tag = bsiModelle.ItemLinks(i).Item.Tag
                bsiModelle.Name = bsiModelle.ItemLinks(i).Item.Name
            End If
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ucrZusText.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' When the required-field check fails, nothing is written and the control stays in the
        ' editing state.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            LanviVo.C_Layout.ExecuteFormatSQL("VERTRAG_KOPF", "ID", ID_VertragKopf, {{"ZUS_TEXT", ucrZusText}})
            c_vertrag.VERTRAG_KOPF_ANDERUNG(ID_VertragKopf)
            _bolChange = True
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' ID 0 means there is no stored row to reload, so cancelling closes the control instead.
        If ID_VertragKopf = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            RefreshData(ID_VertragKopf)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(ParentForm, CType(Parent, Widget.WidgetContainer).Document.Control.Parent.Handle, 61728)
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub

    Private Sub InitModelle(strRelation As String)
        Dim bolModelSet As Boolean = False

        ' Old items are released together with their Model_Changed handlers before the links are
        ' cleared, so stale items no longer update the menu.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim btn As New BarButtonItem(rcZusTextEdit.Manager, CStr(ColString("214")))
        AddHandler btn.ItemClick, AddressOf Model_Changed
        btn.Tag = ""
        btn.Name = "0"
        bsiModelle.AddItem(btn) ' --> bsiModelle.ItemLinks() ist dann verfügbar ... 
        Dim PapaTable As DataTable = DorlaVex.C_Data.Table("midetor_MODELS_REL_SEL",
                                           {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                            DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                            DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)})
        For i = 0 To PapaTable.Rows.Count - 1
            btn = New BarButtonItem(rcZusTextEdit.Manager, PapaTable.Rows(i)("NAME").ToString())
            btn.Tag = PapaTable.Rows(i)("MODEL").ToString
            btn.Name = PapaTable.Rows(i)("ID").ToString
            bsiModelle.AddItem(btn)
            AddHandler btn.ItemClick, AddressOf Model_Changed

            ' The link index is i + 1 because link 0 is the "0" entry added first. For example,
            ' row i = 2 is link 3. Passing Nothing as e only updates the caption, so matching the
            ' current text does not rewrite the database.
            If bolModelSet = False AndAlso btn.Tag = ucrZusText.Value Then
                Model_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
                bolModelSet = True
            End If
        Next

        ' When no model's text equals the current ZUS_TEXT, the menu shows the "0" entry.
        If bolModelSet = False Then
            bsiModelle.Name = "0"
            bsiModelle.Tag = ""
            bsiModelle.Caption = CStr(ColString("214"))
        End If
        PapaTable = Nothing
    End Sub

    Private Sub Model_Changed(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ' e is Nothing only on the call from InitModelle, where sender is a link and Item is read
        ' late-bound. A real click carries e and applies the model.
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name

            refreshUCR(e.Item.Tag.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Picking a model saves at once, whereas typed text waits for Speichern. The "0" entry has an
    ''' empty Tag, so choosing it writes an empty text.
    ''' </summary>
    Private Sub refreshUCR(text As String)
        ucrZusText.Value = text
        LanviVo.C_Layout.ExecuteFormatSQL("VERTRAG_KOPF", "ID", ID_VertragKopf, {{"ZUS_TEXT", ucrZusText}})
        c_vertrag.VERTRAG_KOPF_ANDERUNG(ID_VertragKopf)
        _bolChange = True
    End Sub
End Class
