' Provides a ribbon-hosted editor for one numbered rich-text additional text on a header row of
' one of four tables, chosen by strTable. Run stores the context, loads the stored text and the
' list of text blocks, builds the template menu and starts in view or edit mode. EnableButtons
' switches between the modes, and IsEditing reads the mode back from the Close button. Saving goes
' through SaveData to UpdateZustTextRTF, which either copies a chosen template from T_ZUSTEXTE or
' writes the editor's RTF, and RefreshData then reloads the text. Text blocks are dragged from the
' list into the editor, and the drag handlers share customDragDropTarget and richEditGraphics.
Imports DevExpress.XtraEditors
Imports DevExpress.Office.Utils
Imports System.IO

Partial Public Class ucZusTextRTF_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents gcBaumstein As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbcTextbausteine As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents recRich As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rcZusTextEdit As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiSchabloneSave As DevExpress.XtraBars.BarButtonItem

    Private ID_Kopf As Integer
    ''' <summary>
    ''' Filled by RefreshData from ID_T_KAT_ADRESS and passed to the template query in
    ''' InitSchablone. It ends up 0 for BM_KOPF and AUFTRAG_KOPF_WAREN, whose queries select NULL
    ''' for it.
    ''' </summary>
    Private Id_T_KatAdr As Integer
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Reset by Run and set True after every save or template choice, so the host can see through
    ''' bolChange whether the stored text was written.
    ''' </summary>
    Private _bolChange As Boolean
    ''' <summary>
    ''' When True, Speichern and Abbrechen rebuild the template menu and clear the flag.
    ''' </summary>
    Private bolModelChanged As Boolean

    ''' <summary>
    ''' Appended to the column names, so 2 addresses ZUS_TEXT_RTF2 and ID_T_ZUSTEXTE2.
    ''' </summary>
    Private ZusTextIndex As Integer
    ''' <summary>
    ''' Must be one of the four table names handled by the Select Case blocks; any other value
    ''' matches no Case and leaves the SQL empty.
    ''' </summary>
    Private strTable As String

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property IDs As System.Collections.ArrayList
        Set(value As System.Collections.ArrayList)
            ' A non-empty list makes loads read its first id and makes saves write every id in it,
            ' in place of ID_Kopf.
            alID = value
        End Set
    End Property
    Public ReadOnly Property bolChange As Boolean
        Get
            Return _bolChange
        End Get
    End Property

    Public ReadOnly Property IsEditing As Boolean
        Get
            ' Edit mode is the only state in which EnableButtons disables Close, so the mode is
            ' derived from that button rather than from a separate flag.
            Return Not bbiClose.Enabled
        End Get
    End Property

    Public Sub Run(ByRef _ID_Kopf As Integer, _table As String, _ZusTextIndex As Integer, _bolReadOnly As Boolean, _bolEdit As Boolean)

        ID_Kopf = _ID_Kopf
        bolReadOnly = _bolReadOnly
        ZusTextIndex = _ZusTextIndex
        _bolChange = False
        strTable = _table

        ' Data is loaded up front in view mode or for a list of ids. RefreshData must run before
        ' InitSchablone, because the menu preselects a template by comparing against recRich.Tag
        ' and queries with Id_T_KatAdr.
        If Not _bolEdit Or
            alID.Count <> 0 Then
            RefreshData(ID_Kopf)
            FillTextBausteine()
        End If
        MidetorLocCore.C_Loc.LoadFormStrings(Me)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        InitSchablone()
        ' A True argument means view mode, so _bolEdit True starts the control in edit mode.
        EnableButtons(Not _bolEdit)
    End Sub
    Private Sub FillTextBausteine()
        Dim strSQL As String = ""

        lbcTextbausteine.Items.Clear()
        ' Lists only the short names (KURZ) of text blocks that are not marked UNZULASSIG and are
        ' flagged for this table, in RANG order.
        Select Case strTable

            Case "ANGEBOT_KOPF"
                strSQL = "SELECT T_TEXTBAUSTEIN.KURZ FROM T_TEXTBAUSTEIN WHERE ISNULL(T_TEXTBAUSTEIN.UNZULASSIG,0)=0 AND ISNULL(T_TEXTBAUSTEIN.IST_ANGEBOT,0)=1 ORDER BY T_TEXTBAUSTEIN.RANG"
            Case "RECH_KOPF"
                strSQL = "SELECT T_TEXTBAUSTEIN.KURZ FROM T_TEXTBAUSTEIN WHERE ISNULL(T_TEXTBAUSTEIN.UNZULASSIG,0)=0 AND ISNULL(T_TEXTBAUSTEIN.IST_RECHNUNG,0)=1 ORDER BY T_TEXTBAUSTEIN.RANG"
            Case "BM_KOPF"
                strSQL = "SELECT T_TEXTBAUSTEIN.KURZ FROM T_TEXTBAUSTEIN WHERE ISNULL(T_TEXTBAUSTEIN.UNZULASSIG,0)=0 AND ISNULL(T_TEXTBAUSTEIN.IST_BM,0)=1 ORDER BY T_TEXTBAUSTEIN.RANG"
            Case "AUFTRAG_KOPF_WAREN"
                strSQL = "SELECT KURZ FROM T_TEXTBAUSTEIN WHERE ISNULL(UNZULASSIG,0)=0 AND IST_AUFTRAG_WAREN=1 ORDER BY T_TEXTBAUSTEIN.RANG"
        End Select

        With DorlaVex.C_Data.Table(strSQL)
            For i As Integer = 0 To .Rows.Count - 1
                lbcTextbausteine.Items.Add(.Rows(i).Item(0).ToString)
            Next
        End With
    End Sub
    Private Sub RefreshData(_ID As Integer)

        Dim intContainerId As Integer

        intContainerId = _ID
        ' With several ids, the text shown is taken from the first one.
        If alID.Count > 0 Then intContainerId = alID(0)
        Dim strSQL As String = ""

        Select Case strTable

            Case "ANGEBOT_KOPF"
                ' The literal 0 is placed before the id, so 42 becomes "042", which SQL reads as
                ' 42. AUFTRAG_KOPF_WAREN is the only case built without this prefix.
                strSQL = "SELECT ID_T_ZUSTEXTE" & ZusTextIndex & " ,ZUS_TEXT_RTF" & ZusTextIndex & " , ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID = 0" & intContainerId
            Case "RECH_KOPF"
                strSQL = "SELECT ID_T_ZUSTEXTE" & ZusTextIndex & " ,ZUS_TEXT_RTF" & ZusTextIndex & " , ID_T_KAT_ADRESS FROM RECH_KOPF WHERE RECH_KOPF.ID = 0" & intContainerId
            Case "BM_KOPF"
                strSQL = "SELECT ID_T_ZUSTEXTE" & ZusTextIndex & " ,ZUS_TEXT_RTF" & ZusTextIndex & " , NULL ID_T_KAT_ADRESS FROM BM_KOPF WHERE BM_KOPF.ID = 0" & intContainerId
            Case "AUFTRAG_KOPF_WAREN"
                strSQL = "SELECT ID_T_ZUSTEXTE" & ZusTextIndex & ",ZUS_TEXT_RTF" & ZusTextIndex & " , NULL ID_T_KAT_ADRESS FROM AUFTRAG_KOPF_WAREN WHERE ID = " & intContainerId

        End Select

        With DorlaVex.C_Data.Table(strSQL)
            ' Count is converted to Boolean, so any nonzero row count counts as found.
            If .Rows.Count Then
                ' Prefixing "0" makes a NULL (empty string) become "0" → 0, while 17 becomes "017"
                ' → 17 after the implicit conversion to Integer.
                Id_T_KatAdr = "0" & .Rows(0).Item("ID_T_KAT_ADRESS").ToString
                If alID.Count = 0 Then
                    ' Column 1 is the stored RTF. The last argument depends on the current mode
                    ' for a single record but is always False for a list of ids.
                    Call c_verm.FillZustexfRTF(intContainerId, strTable, recRich, .Rows(0).Item(1), Not IsEditing)
                Else
                    Call c_verm.FillZustexfRTF(intContainerId, strTable, recRich, .Rows(0).Item(1), False)
                End If
                ' The template id goes into the Tag, or 0 when it is NULL. InitSchablone later
                ' matches menu entries against this value.
                recRich.Tag = If(.Rows(0).Item(0).ToString = "", 0, .Rows(0).Item(0))
            End If
        End With
    End Sub
    ''' <summary>
    ''' True means view mode: Edit is enabled only when the control is not read-only, and the editor
    ''' is read-only. The list and the editor are enabled together with Save.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bsiModelle.Enabled = Not Value
        bbiSchabloneSave.Enabled = Not Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        lbcTextbausteine.Enabled = bbiSpeichern.Enabled
        recRich.ReadOnly = Value
        recRich.Enabled = bbiSpeichern.Enabled
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' The mode is switched before reloading, because RefreshData passes Not IsEditing, which
        ' must already read as editing.
        EnableButtons(False)
        RefreshData(ID_Kopf)
        recRich.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Passing 0 makes UpdateZustTextRTF store the editor's own RTF and clear the template id.
        SaveData(0)
        _bolChange = True

        EnableButtons(True)
        RefreshData(ID_Kopf)
        If bolModelChanged Then
            Call InitSchablone()
            bolModelChanged = False
        End If

        ' Link 0 is the no-template entry. Calling with Nothing only updates the menu caption, Tag
        ' and Name and does not save again.
        Call Schablone_Changed(bsiModelle.ItemLinks(0), Nothing)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' A single new record with no id has nothing to reload, so cancelling just leaves edit
        ' mode and closes the control.
        If alID.Count = 0 AndAlso ID_Kopf = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
            Exit Sub
        End If
        If bolModelChanged Then
            Call InitSchablone()
            bolModelChanged = False
        End If
        EnableButtons(True)
        ' The edits are never written, so reloading replaces them with the stored text.
        RefreshData(ID_Kopf)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Count is converted to Boolean, so any ids mean the control sits directly on an XtraForm.
        ' Otherwise it is hosted in a widget document, and the system command is posted to the
        ' window that holds that document's control.
        If alID.Count Then
            CType(Me.Parent, XtraForm).Close()
        Else
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, DirectCast(DirectCast(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, &HF060)
        End If

    End Sub
    Private Sub InitSchablone()

        Dim bolFound As Boolean = False
        ' The old menu items are disposed with their Schablone_Changed handler detached before the
        ' links are cleared, so rebuilding does not stack handlers.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Schablone_Changed)

        bsiModelle.ItemLinks.Clear()

        ' The first entry has Tag "" and Name "0". This is why the template rows below sit at link
        ' index i + 1.
        Dim bbi As New DevExpress.XtraBars.BarButtonItem(rcZusTextEdit.Manager, ColString.Item("1144"))
        AddHandler bbi.ItemClick, AddressOf Schablone_Changed
        bbi.Tag = ""
        bbi.Name = 0
        bsiModelle.AddItem(bbi)

        Dim strSQLMod As String
        strSQLMod = c_verm.SQL_ZustexfRTF(ZusTextIndex, False, strTable, ID_Kopf, Id_T_KatAdr)
        Dim dt As System.Data.DataTable = DorlaVex.C_Data.Table(strSQLMod)
        Dim stream As New MemoryStream()
        recRich.Document.SaveDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

        With dt
            For i As Integer = 0 To .Rows.Count - 1

                bbi = New DevExpress.XtraBars.BarButtonItem(rcZusTextEdit.Manager, .Rows(i).Item("KURZ").ToString)

                ' Each entry carries the template RTF in Tag and the template id as a string in
                ' Name.
                bbi.Tag = .Rows(i).Item("ZUSTEXT_RICH")
                bbi.Name = .Rows(i).Item("ID").ToString
                bsiModelle.AddItem(bbi)
                AddHandler bbi.ItemClick, AddressOf Schablone_Changed

                ' Name is a String and recRich.Tag an Object holding a number. With late binding,
                ' "5" = 5 compares as equal, so the stored template is preselected once, display
                ' only.
                If Not bolFound AndAlso bbi.Name = recRich.Tag Then
                    Call Schablone_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
                    bolFound = True
                End If
            Next
            ' When no row matches, the menu falls back to the no-template caption with Name 0 and
            ' no Tag.
            If Not bolFound Then
                bsiModelle.Name = 0
                bsiModelle.Tag = Nothing
                bsiModelle.Caption = ColString.Item("1144")
            End If
        End With
    End Sub
    Private Sub Schablone_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        ' A Nothing argument marks a call from code, whose sender is an item link and which only
        ' updates the display. A real click also saves and reloads.
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
            ' Name converts to Integer: "0" stores the editor's current RTF, while a positive id
            ' copies that template's text into every target row.
            SaveData(e.Item.Name)
            RefreshData(ID_Kopf)
            _bolChange = True
        End If
    End Sub

    Private Sub UpdateZustTextRTF(_IdKopf As Integer, ID_T_ZUSTEXTE As Integer)
        Dim strSQL_Add As String
        ' A positive id is copied entirely in SQL. The LEFT JOIN sets both columns from the
        ' T_ZUSTEXTE row, or to NULL when no row has that id.
        If ID_T_ZUSTEXTE > 0 Then
            strSQL_Add = ""
            Select Case strTable
                Case "ANGEBOT_KOPF"
                    strSQL_Add = " UPDATE ANGEBOT_KOPF SET ANGEBOT_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH, ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID FROM ANGEBOT_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & ID_T_ZUSTEXTE & " WHERE ANGEBOT_KOPF.ID=0" & _IdKopf
                Case "RECH_KOPF"
                    strSQL_Add = " UPDATE RECH_KOPF SET RECH_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH, ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID FROM RECH_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & ID_T_ZUSTEXTE & " WHERE RECH_KOPF.ID=0" & _IdKopf
                Case "BM_KOPF"
                    strSQL_Add = " UPDATE BM_KOPF SET BM_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH, ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID FROM BM_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & ID_T_ZUSTEXTE & " WHERE BM_KOPF.ID=0" & _IdKopf
                Case "AUFTRAG_KOPF_WAREN"
                    strSQL_Add = "UPDATE AUFTRAG_KOPF_WAREN SET ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH,ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID  FROM AUFTRAG_KOPF_WAREN LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & ID_T_ZUSTEXTE & " WHERE AUFTRAG_KOPF_WAREN.ID = " & _IdKopf

            End Select
            Call DorlaVex.C_Data.ExecuteSQL(strSQL_Add)
            Exit Sub
        End If

        Dim stream As New MemoryStream()
        ' The document is serialized as RTF and stored as binary through the @p_ric parameter, and
        ' the template link is cleared.
        recRich.Document.SaveDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

        strSQL_Add = ""
        Select Case strTable
            Case "ANGEBOT_KOPF"
                strSQL_Add = " UPDATE ANGEBOT_KOPF SET ID_T_ZUSTEXTE" & ZusTextIndex & "  = NULL , ZUS_TEXT_RTF" & ZusTextIndex & " = @p_ric WHERE ANGEBOT_KOPF.ID = 0" & _IdKopf
            Case "RECH_KOPF"
                strSQL_Add = " UPDATE RECH_KOPF SET ID_T_ZUSTEXTE" & ZusTextIndex & "  = NULL , ZUS_TEXT_RTF" & ZusTextIndex & " = @p_ric WHERE RECH_KOPF.ID = 0" & _IdKopf
            Case "BM_KOPF"
                strSQL_Add = " UPDATE BM_KOPF SET ID_T_ZUSTEXTE" & ZusTextIndex & "  = NULL , ZUS_TEXT_RTF" & ZusTextIndex & " = @p_ric WHERE BM_KOPF.ID = 0" & _IdKopf
            Case "AUFTRAG_KOPF_WAREN"
                strSQL_Add = "UPDATE AUFTRAG_KOPF_WAREN SET ID_T_ZUSTEXTE" & ZusTextIndex & " = NULL,ZUS_TEXT_RTF" & ZusTextIndex & " = @p_ric WHERE ID = " & _IdKopf
        End Select

        Call DorlaVex.C_Data.ExecuteSQL(strSQL_Add, {DorlaVex.C_Data.ParBindVarBinary("@p_ric", stream.ToArray())})

    End Sub
    Private Sub SaveData(ID_T_ZUSTEXTE As Integer)
        Dim i As Integer

        ' Every id receives the same content, whether that is a template copy or the editor's RTF.
        If alID.Count = 0 Then
            Call UpdateZustTextRTF(ID_Kopf, ID_T_ZUSTEXTE)
        Else

            For i = 0 To alID.Count - 1
                Call UpdateZustTextRTF(alID(i), ID_T_ZUSTEXTE)
            Next
        End If
    End Sub
    Private Sub lbc_MouseDown(sender As Object, e As MouseEventArgs) Handles lbcTextbausteine.MouseDown
        ' Dragging is only allowed in edit mode (Save enabled) and when the list has entries.
        If lbcTextbausteine.Items.Count = 0 Or Not bbiSpeichern.Enabled Then Exit Sub

        ' The flag limits the editor's drop handling to drags that start here. DoDragDrop blocks
        ' until the drop ends, so the flag is cleared afterwards.
        customDragDropTarget = True

        Dim ndx As Integer = CType(sender, ListBoxControl).IndexFromPoint(New Point(e.X, e.Y))
        Dim descItem As String
        ' A press on empty space (index -1) clears the selection and drags an empty string.
        If ndx <> -1 Then
            descItem = CStr(lbcTextbausteine.Items(ndx))
            lbcTextbausteine.SelectedIndex = ndx
        Else
            descItem = ""
            lbcTextbausteine.SelectedIndex = -1

        End If
        DoDragDrop(descItem, DragDropEffects.Move)
        customDragDropTarget = False
    End Sub

    Private Sub lbc_MouseMove(sender As Object, e As MouseEventArgs) Handles lbcTextbausteine.MouseMove
        ' richEditGraphics is set only once DragOver has run, so this path works only after a
        ' first drag has reached the editor.
        If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso richEditGraphics IsNot Nothing AndAlso lbcTextbausteine.Items.Count <> 0 AndAlso bbiSpeichern.Enabled Then
            customDragDropTarget = True
            lbcTextbausteine.DoDragDrop(If(CStr(lbcTextbausteine.SelectedItem), ""), DragDropEffects.Move)
            customDragDropTarget = False
        End If
    End Sub

    Private Sub recRich_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles recRich.DragDrop
        If customDragDropTarget Then
            Dim source As String = CStr(e.Data.GetData(DataFormats.StringFormat))
            ' DragOver has already moved the caret under the mouse, so the short name is inserted
            ' there as plain text.
            recRich.Document.InsertText(recRich.Document.CaretPosition, source)
        End If
    End Sub

    Private Sub recRich_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles recRich.DragEnter
        ' Any string data is accepted, but DragDrop inserts it only when customDragDropTarget is
        ' set.
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub recRich_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles recRich.DragOver
        If customDragDropTarget Then
            ' The screen mouse position is converted to client pixels, then to document units for
            ' the hit test, and the caret bounds are converted back to pixels for drawing.
            Dim mousePositionInDip As System.Drawing.Point = recRich.PointToClient(MousePosition)
            Dim mousePositionInDocuments As System.Drawing.Point = Units.PixelsToDocuments(mousePositionInDip, recRich.DpiX, recRich.DpiY)
            Dim visualCaretPosition As DevExpress.XtraRichEdit.API.Native.DocumentPosition = recRich.GetPositionFromPoint(mousePositionInDocuments)
            If visualCaretPosition IsNot Nothing Then
                Dim r As Rectangle = Units.DocumentsToPixels(recRich.GetBoundsFromPosition(visualCaretPosition), recRich.DpiX, recRich.DpiY)
                recRich.Document.CaretPosition = visualCaretPosition
                ' The Graphics object is created once and kept for later drags.
                If richEditGraphics Is Nothing Then
                    richEditGraphics = recRich.CreateGraphics()
                End If
                ' The caret bounds are narrowed to a 2-pixel bar. Refresh erases the previous bar
                ' before the new one is painted.
                r.Width = 2
                recRich.Refresh()
                richEditGraphics.FillRectangle(Brushes.Blue, r)
                recRich.ScrollToCaret()
            End If
        End If
    End Sub

End Class
