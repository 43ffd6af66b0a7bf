' Edits one numbered additional RTF text of a contract header (VERTRAG_KOPF) in a rich edit
' control, switching between a read-only view and an edit mode. Run loads the stored text, fills
' the snippet list and builds the template submenu. EnableButtons switches the mode, and the save,
' cancel and template actions write to the database and then reload the editor through
' RefreshData. ZusTextIndex picks the column pair used by every query, and recRich.Tag carries the
' stored template ID so that InitSchablone can preselect the matching template. While editing,
' snippet names can be dragged from the list into the editor.
Imports System.IO
Imports DevExpress.Office.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports CalneRio

Partial Public Class ucVertragZusTextRTF_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents rcZusTextEdit As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' bsiModelle holds the current template selection in its own Caption, Tag (template RTF) and
    ''' Name (T_ZUSTEXTE ID as text, "0" for the placeholder). Schablone_Changed copies these values
    ''' in, and the template buttons read them back.
    ''' </summary>
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiSchabloneSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lbcTextbausteine As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents recRich As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents bbiSchabloneAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' The cancel button treats 0 as a header with nothing to reload and closes the control
    ''' instead.
    ''' </summary>
    Dim ID_VertragKopf As Integer

    ''' <summary>
    ''' When True, Bearbeiten stays disabled, so edit mode can't be entered from the view.
    ''' </summary>
    Dim bolReadOnly As Boolean

    ''' <summary>
    ''' Set after writes to VERTRAG_KOPF and reset only in Run, so the host can read bolChange
    ''' afterwards to know whether anything was stored.
    ''' </summary>
    Dim _bolChange As Boolean
    ''' <summary>
    ''' Becomes True once the template dialog reports a change; save or cancel then rebuilds the
    ''' template menu once and clears it.
    ''' </summary>
    Dim bolModelChanged As Boolean
    ''' <summary>
    ''' Suffix appended to column names, e.g. 2 selects ID_T_ZUSTEXTE2 and ZUS_TEXT_RTF2.
    ''' </summary>
    Dim ZusTextIndex As Integer



    Public ReadOnly Property bolChange() As Boolean
        Get
            Return _bolChange
        End Get
    End Property

    ''' <summary>
    ''' Edit mode is read from the buttons: EnableButtons(False) disables Close, so a disabled Close
    ''' means editing.
    ''' </summary>
    Public ReadOnly Property IsEditing As Boolean
        Get
            Return Not bbiClose.Enabled
        End Get
    End Property

    Public Sub Run(ByRef _ID_Kopf As Integer, ByVal _bolReadOnly As Boolean, bolEdit As Boolean, _ZusTextIndex As Integer)

        ID_VertragKopf = _ID_Kopf
        bolReadOnly = _bolReadOnly
        ZusTextIndex = _ZusTextIndex
        _bolChange = False

        'Schauen wir uns die ID_T_ADRESS für den Vertragskopf an
        Dim dt = Table($"SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID=0{ID_VertragKopf}")
        ' The leading 0 turns a NULL column (DBNull gives "") into "0", and a value of 12 into
        ' "012", which SQL still reads as 12.
        If dt.Rows.Count > 0 Then
            'D.h. Es hat eine Kategorienzuordnung
            'Aufgrund von Übergangssituationen sollte keine ID_T_Adress als NULL DB-Wert auch immer 0 sein
            'Leider hat das die Historie nicht immer richtig abgebildet
            Id_T_KatAdr = $"0{dt.Rows(0)("ID_T_KAT_ADRESS")}"
        End If
        dt = Nothing

        ' bolEdit True starts in edit mode without the initial load. Otherwise RefreshData runs
        ' before InitSchablone, because the template preselection compares against the recRich.Tag
        ' it sets.
        If Not bolEdit Then
            'RefreshData - Anzeigen im Read-Only Modus
            RefreshData(ID_VertragKopf)
        End If
        'Bausteine
        FillTextBausteine()

        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        'Schabloneninitialisieren
        InitSchablone()

        'Buttons einstellen
        EnableButtons(Not bolEdit)

    End Sub

    Private Sub FillTextBausteine()
        lbcTextbausteine.Items.Clear()
        ' Only snippets not marked UNZULASSIG and flagged for contracts, in RANG order; the list
        ' holds just the KURZ text, which is what a drag inserts.
        Dim dt = Table("SELECT T_TEXTBAUSTEIN.KURZ FROM T_TEXTBAUSTEIN WHERE ISNULL(T_TEXTBAUSTEIN.UNZULASSIG,0)=0 AND ISNULL(T_TEXTBAUSTEIN.IST_VERTRAG,0)=1 ORDER BY T_TEXTBAUSTEIN.RANG")
        For i As Integer = 0 To dt.Rows.Count - 1
            lbcTextbausteine.Items.Add(dt.Rows(i)(0).ToString)
        Next
        dt = Nothing
    End Sub


    Private Sub RefreshData(ID As Integer)
        ' The 0 placed before ID keeps the SQL valid when ID is 0.
        Dim dt = Table("SELECT ID_T_ZUSTEXTE" & ZusTextIndex & " ,ZUS_TEXT_RTF" & ZusTextIndex & " FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & ID)
        If dt.Rows.Count Then
            c_vertrag.FillZustexfRTF(ID, recRich, dt.Rows(0)("ZUS_TEXT_RTF" & ZusTextIndex), Not IsEditing)
            ' A NULL template ID becomes 0 in the Tag, so no template row matches it in
            ' InitSchablone and the placeholder is shown.
            recRich.Tag = If(dt.Rows(0)("ID_T_ZUSTEXTE" & ZusTextIndex).ToString = "", 0, dt.Rows(0)("ID_T_ZUSTEXTE" & ZusTextIndex))

        End If
    End Sub

    ''' <summary>
    ''' Value True is view mode: Bearbeiten, the template menu and template selection are enabled
    ''' unless bolReadOnly, Close is enabled and the editor is read-only. Value False enables
    ''' Speichern and Abbrechen, disables Close and makes the editor writable.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bsiModelle.Enabled = bbiBearbeiten.Enabled
        bbiSchabloneAuswahl.Enabled = bbiBearbeiten.Enabled
        ' Template saving is enabled whenever Bearbeiten is not, so it depends on bolReadOnly as
        ' well as on the mode.
        bbiSchabloneSave.Enabled = Not bbiBearbeiten.Enabled
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value

        recRich.ReadOnly = Value
    End Sub

    ''' <summary>
    ''' Reloads on entering edit mode so that edits start from the stored text.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        RefreshData(ID_VertragKopf)
        recRich.Focus()

    End Sub

    ''' <summary>
    ''' Passing 0 to UpdateZustTextRTF stores the editor content as free text and clears the
    ''' template link.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        'Speichern des Textes
        UpdateZustTextRTF(0)
        _bolChange = True 'Protokollieren von Änderungen
        'ReadOnly machen
        EnableButtons(True)
        RefreshData(ID_VertragKopf)
        'Schabloenen neu machen wenn vorher das Geschäftsmodell angepasst wurde
        If bolModelChanged Then
            InitSchablone()
            bolModelChanged = False
        End If
        ' Points the menu at the placeholder, matching the NULL template ID just written; the
        ' Nothing argument avoids a second database write.
        Schablone_Changed(bsiModelle.ItemLinks(0), Nothing)

    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' With no header ID there is nothing to reload, so the control switches to view mode and
        ' closes itself through the Close button.
        If ID_VertragKopf = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else

            'Schabloenen neu machen wenn vorher das Geschäftsmodell angepasst wurde
            If bolModelChanged Then
                InitSchablone()
                bolModelChanged = False
            End If
            EnableButtons(True)
            ' Reloading the stored text discards unsaved edits; cancel writes nothing to the
            ' database.
            RefreshData(ID_VertragKopf)
        End If

    End Sub

    ''' <summary>
    ''' Parent must be a WidgetContainer, otherwise the CType cast throws. The command goes to the
    ''' parent window of the document's control, not to ParentForm.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        'Das Fenster schließen
        'Schließen Sie das Formular über den übergeordneten Container
        '--------------------------------------------------------------
        'Das Problem ist, dass der RibbonControl innerhalb eines DockPanel verwendet wird
        'Wenn das der Fall ist, wird das ParentForm nicht das Dokument offen, in dem der Container ist
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(ParentForm, CType(CType(Parent, WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, &HF120)

    End Sub

    Private Sub InitSchablone()
        'Hier wollen wir die Stammdatenschablonen implementieren
        '========================================================
        'Wir schauen mal ob ein vorher gewähltes Geschäftsmodell eine Schablone aufrufen soll
        Dim bolShow = False
        ' Handlers are detached and the items disposed before clearing, so repeated rebuilds leave
        ' no old items wired to Schablone_Changed.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Schablone_Changed)

        bsiModelle.ItemLinks.Clear()
        ' Link 0 is always this placeholder, with Name "0" and an empty Tag; choosing it saves the
        ' editor content as free text.
        Dim bbi = New BarButtonItem(rcZusTextEdit.Manager, ColString("1144")) '1144 = Schablonen
        AddHandler bbi.ItemClick, AddressOf Schablone_Changed
        bbi.Tag = ""
        bbi.Name = 0
        bsiModelle.AddItem(bbi)
        'Schauen wir mal auf die Geschäftsmodell-Schablonen
        Dim dt = Table(c_verm.SQL_ZustexfRTF(ZusTextIndex, False, "VERTRAG_KOPF", ID_VertragKopf, Id_T_KatAdr))
        'Speichern des aktuellen Textes, da das einfügen in die Schablonen, ein anderes Zeichenformat child verursacht
        Dim ms = New MemoryStream
        recRich.Document.SaveDocument(ms, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
        With dt
            ' Each template row for this column pair and address category becomes an item with
            ' KURZ as caption, ZUSTEXT_RICH as Tag and ID as Name.
            For i As Integer = 0 To .Rows.Count - 1
                bbi = New BarButtonItem(rcZusTextEdit.Manager, .Rows(i)("KURZ").ToString)
                bbi.Tag = .Rows(i)("ZUSTEXT_RICH")
                bbi.Name = .Rows(i)("ID").ToString
                bsiModelle.AddItem(bbi)
                AddHandler bbi.ItemClick, AddressOf Schablone_Changed
                'Auf jeden Fall den Zustand herstellen
                If Not bolShow AndAlso bbi.Name = recRich.Tag Then
                    Schablone_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
                    bolShow = True
                End If
            Next
        End With
        ' No row matched, e.g. because the Tag is 0, so the menu is reset to the placeholder
        ' state.
        If Not bolShow Then
            bsiModelle.Name = 0
            bsiModelle.Tag = Nothing
            bsiModelle.Caption = ColString("1144")
        End If
    End Sub


    ''' <summary>
    ''' Programmatic callers pass a link as sender and Nothing as e; in that case only caption, Tag
    ''' and Name are copied and nothing is written.
    ''' </summary>
    Private Sub Schablone_Changed(sender As Object, e As ItemClickEventArgs)
        'Umkopieren der Zwischenspeicherwerte in die Schablone
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            ' A user click writes the choice to the header at once. The placeholder's Name "0"
            ' gives CInt 0, which saves the current editor text as free text.
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
            'Den Kopfdaten die Infos mitgeben
            UpdateZustTextRTF(CInt(e.Item.Name))
            'Stellt nicht wirklich die Änderungen dar. 
            'Es wird ja direkt in der DB gesichert
            RefreshData(ID_VertragKopf)
            _bolChange = True 'Protokollieren von Änderungen
        End If


    End Sub

    Private Sub UpdateZustTextRTF(ID_T_ZUSTEXTE As Integer)
        ' A positive ID copies the template's RTF and ID into the header inside SQL. Because of
        ' the LEFT JOIN, an ID with no T_ZUSTEXTE row sets both columns to NULL.
        If ID_T_ZUSTEXTE > 0 Then
            'Wir wollen einen Textbaustein
            ExecuteSQL(" UPDATE VERTRAG_KOPF SET " &
                  "  VERTRAG_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH , " &
                  " ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " &
                  " FROM VERTRAG_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & ID_T_ZUSTEXTE &
                  " WHERE VERTRAG_KOPF.ID=0" & ID_VertragKopf)
        Else
            ' Otherwise the editor content is serialized as RTF, passed as a binary parameter, and
            ' the template link is cleared.
            Dim ms = New MemoryStream
            recRich.Document.SaveDocument(ms, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            ExecuteSQL(" UPDATE VERTRAG_KOPF SET " &
                 " ID_T_ZUSTEXTE" & ZusTextIndex & "  = NULL , ZUS_TEXT_RTF" & ZusTextIndex & " = @p_ric " &
                 " WHERE VERTRAG_KOPF.ID = 0" & ID_VertragKopf, ParBindVarBinary("@p_ric", ms.ToArray))
        End If
        'Konkurrenz handling
        c_vertrag.VERTRAG_KOPF_ANDERUNG(ID_VertragKopf)
    End Sub

#Region "DragDrop ZuturfRTF"
    Private Sub lbc_MouseDown(sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbcTextbausteine.MouseDown
        ' Drags start only in edit mode, detected through Speichern being enabled.
        If lbcTextbausteine.Items.Count = 0 Or Not bbiSpeichern.Enabled Then
            Exit Sub
        End If
        ' DoDragDrop blocks until the drop ends, so the flag is True exactly while recRich handles
        ' DragOver and DragDrop for this drag.
        customDragDropTarget = True
        Dim lb As DevExpress.XtraEditors.ListBoxControl = sender
        Dim index As Integer = lb.IndexFromPoint(New System.Drawing.Point(e.X, e.Y))

        Dim dragElement As String
        If Not index = ListBox.NoMatches Then
            dragElement = lbcTextbausteine.Items(index)
            lbcTextbausteine.SelectedIndex = index
        Else
            ' A press outside any item still starts a drag, carrying an empty string.
            dragElement = ""
            lbcTextbausteine.SelectedIndex = -1
        End If
        DoDragDrop(dragElement, Windows.Forms.DragDropEffects.Copy)
        customDragDropTarget = False
    End Sub

    Private Sub lbc_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbcTextbausteine.MouseMove
        ' Needs the Graphics created by an earlier DragOver, so this path only starts a drag after
        ' a drop marker has been drawn once. It drags the current selection, or "" if there is
        ' none.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso richEditGraphics IsNot Nothing AndAlso lbcTextbausteine.Items.Count <> 0 AndAlso bbiSpeichern.Enabled Then
            customDragDropTarget = True
            lbcTextbausteine.DoDragDrop(If(CStr(lbcTextbausteine.SelectedItem), ""), Windows.Forms.DragDropEffects.Copy)
            customDragDropTarget = False
        End If
    End Sub

    Private Sub recRich_DragDrop(sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles recRich.DragDrop
        ' Only drags started from the snippet list are inserted; DragOver has already moved the
        ' caret to the drop point.
        If customDragDropTarget Then
            Dim textToInsert As String = e.Data.GetData(System.Windows.Forms.DataFormats.StringFormat)
            recRich.Document.InsertText(recRich.Document.CaretPosition, textToInsert)
        End If
    End Sub

    Private Sub recRich_DragEnter(sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles recRich.DragEnter
        ' Any string data is shown as copyable, but DragDrop inserts it only when the flag is set.
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.StringFormat) Then
            e.Effect = Windows.Forms.DragDropEffects.Copy
        End If
    End Sub

    Private Sub recRich_DragOver(sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles recRich.DragOver
        If customDragDropTarget Then
            ' The mouse position is converted from screen to client pixels and then to document
            ' units, which GetPositionFromPoint expects.
            Dim pos As System.Drawing.Point = Units.PixelsToDocuments(recRich.PointToClient(System.Windows.Forms.Control.MousePosition), recRich.DpiX, recRich.DpiY)
            Dim modelPosition As DevExpress.XtraRichEdit.API.Native.DocumentPosition = recRich.GetPositionFromPoint(pos)

            If modelPosition IsNot Nothing Then
                Dim drawBounds As Rectangle = Units.DocumentsToPixels(recRich.GetBoundsFromPosition(modelPosition), recRich.DpiX, recRich.DpiY)
                recRich.Document.CaretPosition = modelPosition
                If richEditGraphics Is Nothing Then
                    richEditGraphics = recRich.CreateGraphics()
                End If

                drawBounds.Width = 2
                ' Refresh erases the marker from the previous DragOver before a 2-pixel-wide blue
                ' bar is painted at the new caret position.
                recRich.Refresh()
                richEditGraphics.FillRectangle(Brushes.Blue, drawBounds)
                recRich.ScrollToCaret()
            End If
        End If
    End Sub
#End Region

    Private Sub bbiSchabloneSave_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSchabloneSave.ItemClick
        'Hier kommen im Edit modus die geänderten Geschäftsmodelle hin
        Dim _ID_T_Zus As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim ms = New MemoryStream
        recRich.Document.SaveDocument(ms, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

        Using f = New F_ZusTexte
            ' The dialog receives the selected template ID and the current editor content as RTF
            ' bytes.
            Dim bolChanged = f.Run(_ID_T_Zus, ms.ToArray, ZusTextIndex, Id_T_KatAdr, "IST_VERTRAG")
            'Keine Rücksicht, wenn in einer Schleife seperat alle Vormlaren zu Speichern sind
            If Not bolModelChanged Then
                ' Once True it stays True, so a later call without changes cannot cancel a pending
                ' rebuild.
                bolModelChanged = bolChanged
            End If
        End Using

    End Sub

    Private Sub bbiSchabloneAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSchabloneAuswahl.ItemClick
        Dim i As Integer
        Dim _ID_T_Zus As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim orgValue = _ID_T_Zus

        Using f = New F_ZusTexte
            If f.RunHelp(_ID_T_Zus, ZusTextIndex, Id_T_KatAdr, "IST_VERTRAG") Then
                'Neue Zusaätze in der Schablone wegen Änderungen initialisieren
                InitSchablone()
                ' After the confirmed dialog the menu is rebuilt and searched for _ID_T_Zus. If
                ' nothing matches, i ends equal to Count, e.g. 3 links give i = 3.
                For i = 0 To bsiModelle.ItemLinks.Count - 1
                    If bsiModelle.ItemLinks(i).Item.Name.ToString = _ID_T_Zus.ToString Then Exit For
                Next
                ' Not found syncs to the placeholder without a write. An unchanged ID only copies
                ' the menu fields. A different ID syncs the menu and writes that template into the
                ' header.
                If i = bsiModelle.ItemLinks.Count Then
                    'Zustext nicht gefunden
                    Schablone_Changed(bsiModelle.ItemLinks(0), Nothing)
                ElseIf orgValue = _ID_T_Zus Then
                    'Das leere setzen
                    bsiModelle.Caption = bsiModelle.ItemLinks(i).Item.Caption
                    bsiModelle.Tag = bsiModelle.ItemLinks(i).Item.Tag
                    bsiModelle.Name = bsiModelle.ItemLinks(i).Item.Name
                Else
                    Schablone_Changed(bsiModelle.ItemLinks(i), Nothing)
                    'Den Kopfdaten die Infos mitgeben
                    UpdateZustTextRTF(_ID_T_Zus)
                End If
                ' Every confirmed case leaves edit mode and reloads, so unsaved editor content is
                ' replaced by the database state.
                EnableButtons(True)
                RefreshData(ID_VertragKopf)
                _bolChange = True 'Protokollieren von Änderungen
            End If
        End Using
    End Sub

End Class
