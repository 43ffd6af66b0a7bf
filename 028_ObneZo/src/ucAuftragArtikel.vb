' Hosts an order line's article grid, PDF viewer and two rich-text panels as widget documents, and
' keeps their captions and column-layout model in step with the database. Run must be called
' first: it loads the localized strings into ColString, starts each child control for
' ID_AUFTRAG_KOPF_WAREN with the shared read-only flag, and sets the captions that the model
' methods later reuse. A column-layout model flows from the database into bbiModel_Spalten, whose
' caption holds its name and whose Tag holds its ID. From there it goes through SetCaptionArt to
' the grid header button and through ModelSet to the article editor. The Maximized and Restored
' handlers hide and show the caller-supplied ribbon rc and tab control xtc, so those fields must
' be set before any document is maximized.
Imports DevExpress.Utils.Menu
Imports DevExpress.Office.Utils
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports CalneRio


Public Class ucAuftragArtikel

    ''' <summary>
    ''' Each child control is created once per instance and handed to the widget view by
    ''' wv_QueryControl, so the view and this class share the same objects.
    ''' </summary>
    Private ReadOnly objArtikelEdit As New ucArtikel_edit
    Private ReadOnly objPDF As New ucPDF
    Private ReadOnly objZusTextRTF1Info As New ucZusTextRTF_info
    Private ReadOnly objZusTextRTF2Info As New ucZusTextRTF_info
    ''' <summary>
    ''' Stays Nothing until Run fills it, so every method that reads a caption from it needs Run to
    ''' have been called first.
    ''' </summary>
    Private ColString As Collection = Nothing
    Private bolReadonly As Boolean
    ''' <summary>
    ''' Must be set by the caller before Run, because every child control and every query here is
    ''' keyed on it.
    ''' </summary>
    Public ID_AUFTRAG_KOPF_WAREN As Integer
    ''' <summary>
    ''' Caption shows the active model name, and Tag holds its ID as text, or an empty string when
    ''' no model is chosen.
    ''' </summary>
    Public bbiModel_Spalten As DevExpress.XtraBars.BarButtonItem
    Public rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Public xtc As DevExpress.XtraTab.XtraTabControl

    Public Sub Run(ByVal pReadonly As Boolean)

        bolReadonly = pReadonly

        ' Loaded before any caption is set, because all the captions below and in the model
        ' methods are looked up by these keys.
        ColString = WfpLocCore.C_Loc.LoadColString(0, "214, 390, 839, 840, 836, 837", "")

        objArtikelEdit.Run("AUFTRAG_KOPF_WAREN", ID_AUFTRAG_KOPF_WAREN, bolReadonly)
        objZusTextRTF1Info.Run(ID_AUFTRAG_KOPF_WAREN, "AUFTRAG_KOPF_WAREN", 1, bolReadonly)
        objZusTextRTF2Info.Run(ID_AUFTRAG_KOPF_WAREN, "AUFTRAG_KOPF_WAREN", 2, bolReadonly)
        Me.docZusTextRTF.Caption = ColString.Item("836")
        Me.docZusTextRTF2.Caption = ColString.Item("837")
        Me.docPDF.Caption = ColString.Item("390")

        ' The edit controls shown on maximize are created only once, so later calls to Run keep
        ' the existing editors and their state.
        If docZusTextRTF.MaximizedControl Is Nothing Then
            docZusTextRTF.MaximizedControl = New ucZusTextRTF_edit
        End If
        If docZusTextRTF2.MaximizedControl Is Nothing Then
            docZusTextRTF2.MaximizedControl = New ucZusTextRTF_edit
        End If

        objPDF.Zoom("AUFTRAG")
        objPDF.AuftragWarenPDFLoad(ID_AUFTRAG_KOPF_WAREN)
        Me.objPDF.ShowRibbonBar(False)

        Me.objArtikelEdit.gvMain.BestFitColumns()

        'Nettopreis anzeigen
        Dim dt_data = C_Data.Table("SELECT NETTOPREIS FROM AUFTRAG_KOPF_WAREN  WHERE ID = " & ID_AUFTRAG_KOPF_WAREN)
        If dt_data.Rows.Count = 0 Then
            Me.docArtikel.Caption = ColString.Item("839")
        Else
            ' The net price is appended only when the column is not DBNull, after seven spaces and
            ' label 840, and is formatted with the pattern #,##0.00; otherwise the caption is
            ' label 839 alone.
            Me.docArtikel.Caption = ColString.Item("839") & If(IsDBNull(dt_data.Rows(0)("NETTOPREIS")), "", Space(7) & ColString.Item("840") & c_format.to_string(dt_data.Rows(0)("NETTOPREIS"), "#,##0.00"))
        End If

        dt_data = Nothing

        Me.objArtikelEdit.gvMain.RefreshData()

    End Sub

    ''' <summary>
    ''' Derives the button caption and Tag from the model string the editor currently uses. If no
    ''' model row matches, nothing is reset, so the previous caption and Tag stay.
    ''' </summary>
    Public Sub SetModel()

        Dim pModel As String = Me.objArtikelEdit.ModelGet
        Dim dt_model As DataTable

        Dim sqlcommand As String = "wfp_MODELS_REL_SEL"
        Dim sqlparameter() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_AUFTRAG_ARTIKEL")}
        dt_model = C_Data.Table(sqlcommand, sqlparameter)

        For i = 0 To dt_model.Rows.Count - 1

            ' The loop does not stop at a match, so with duplicate MODEL strings the last matching
            ' row wins.
            If dt_model.Rows(i)("MODEL").ToString = pModel Then
                Me.bbiModel_Spalten.Caption = dt_model.Rows(i)("NAME").ToString
                Me.bbiModel_Spalten.Tag = dt_model.Rows(i)("ID").ToString
            End If

        Next

        dt_model = Nothing

        Me.SetCaptionArt()

    End Sub

    ''' <summary>
    ''' Reloads the model from the stored configuration only when the editor's OnSpaltenShow returns
    ''' True.
    ''' </summary>
    Public Sub ArtSpalten()

        If Not Me.objArtikelEdit.OnSpaltenShow() Then
            Exit Sub
        End If

        Me.InitModelle_Spalten(0)

    End Sub

    ''' <summary>
    ''' With ID_Model 0 the model comes from the stored CONFIG_WAREN string; otherwise it comes from
    ''' the given model ID. Either way the button is reset first and then filled from the user's
    ''' model list, and the editor finally receives the matching model string.
    ''' </summary>
    Public Sub InitModelle_Spalten(ByVal ID_Model As Integer)

        Dim pModel As String = ""
        Dim dt_data As DataTable

        ' The standard model's ID is taken over only when its MODEL text equals the stored
        ' configuration, so a custom configuration keeps ID_Model at 0 and is matched by string
        ' below.
        If ID_Model = 0 Then
            dt_data = C_Data.Table("SELECT CONFIG_WAREN FROM AUFTRAG_KOPF_WAREN WHERE ID = " & ID_AUFTRAG_KOPF_WAREN)
            If dt_data.Rows.Count > 0 Then
                pModel = dt_data.Rows(0).Item(0).ToString
            End If
            dt_data = Nothing

            dt_data = C_Data.Table(C_Uni.StandardModel("VIEW_AUFTRAG_ARTIKEL"))
            If dt_data.Rows.Count > 0 Then
                If pModel = dt_data.Rows(0).Item("MODEL").ToString Then
                    ID_Model = dt_data.Rows(0).Item("ID")
                End If
            End If
            dt_data = Nothing
        End If

        Me.bbiModel_Spalten.Caption = ColString.Item("214")
        Me.bbiModel_Spalten.Tag = ""

        Dim sqlcommand As String = "wfp_MODELS_REL_SEL"
        Dim sqlparameter() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_AUFTRAG_ARTIKEL")}
        dt_data = C_Data.Table(sqlcommand, sqlparameter)

        For i = 0 To dt_data.Rows.Count - 1

            ' Matches by MODEL string when no ID is known, and by numeric ID otherwise; without a
            ' match the caption label 214 and the empty Tag set just above remain.
            If IIf(ID_Model = 0, dt_data.Rows(i)("MODEL").ToString = pModel, CDbl(dt_data.Rows(i)("ID").ToString) = ID_Model) Then
                Me.bbiModel_Spalten.Caption = dt_data.Rows(i)("NAME").ToString
                Me.bbiModel_Spalten.Tag = dt_data.Rows(i)("ID").ToString
            End If

        Next

        dt_data = Nothing

        Me.SetCaptionArt()

        ' For a known ID the model string is read again from MODELS, so the editor gets the text
        ' belonging to that ID rather than the stored configuration.
        If ID_Model <> 0 Then
            dt_data = C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & ID_Model)
            If dt_data.Rows.Count > 0 Then pModel = dt_data.Rows(0).Item(0).ToString
            dt_data = Nothing
        End If

        Me.objArtikelEdit.ModelSet(pModel)

    End Sub

    ''' <summary>
    ''' Copies the current button caption onto the grid header button tagged ART_MODEL_SPALTEN, so
    ''' both show the same model name.
    ''' </summary>
    Private Sub SetCaptionArt()

        For i = 0 To Me.docArtikel.CustomHeaderButtons.Count - 1
            If Me.docArtikel.CustomHeaderButtons.Item(i).Properties.Tag = "ART_MODEL_SPALTEN" Then
                Me.docArtikel.CustomHeaderButtons.Item(i).Properties.Caption = Me.bbiModel_Spalten.Caption
            End If
        Next

    End Sub

    Public Sub MazimazedPdfDoument()

        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, Me.docPDF.Control.Parent.Handle, 61488)

    End Sub

    ''' <summary>
    ''' Passes the current model ID to the model dialog, using 0 when the Tag is not numeric, for
    ''' example an empty Tag. After the dialog is disposed, it rebuilds the caption and editor model
    ''' from that ID.
    ''' </summary>
    Public Sub Modelle()

        Dim ID_Model As Integer = IIf(IsNumeric(Me.bbiModel_Spalten.Tag), Me.bbiModel_Spalten.Tag, 0)
        Dim fModel As New F_ModelsDX
        fModel.Run("VIEW_AUFTRAG_ARTIKEL", Me.objArtikelEdit.ModelGet(), ID_Model, Nothing)
        fModel.Dispose()
        Me.InitModelle_Spalten(ID_Model)

    End Sub

    ''' <summary>
    ''' Returns the ID_AUFTRAG_KOPF of this article row, or 0 when no row is found. A DBNull value
    ''' also gives 0, because its empty text prefixed with "0" converts to 0.
    ''' </summary>
    Private Function getAuftragKopfID() As Integer

        Dim dt_data = C_Data.Table("select ID_AUFTRAG_KOPF from AUFTRAG_KOPF_WAREN where ID = 0" & ID_AUFTRAG_KOPF_WAREN)

        If dt_data.Rows.Count > 0 Then
            getAuftragKopfID = CInt("0" & dt_data.Rows(0).Item("ID_AUFTRAG_KOPF").ToString)
        Else
            dt_data = Nothing
            getAuftragKopfID = 0
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Offers a pick list whose first entry, ID 0 with label 214, means no model, followed by every
    ''' model of the user's list. The chosen ID then sets the button, header caption and editor
    ''' model.
    ''' </summary>
    Public Sub Model_Spalten(ByRef meform As Object)

        Dim strSql As String = "SELECT 0 AS ID,'" & ColString.Item("214").ToString.Replace("'", "''") & "' AS SHORT"
        Dim sqlcommand As String = "wfp_MODELS_REL_SEL"
        Dim sqlparameter() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "VIEW_AUFTRAG_ARTIKEL")}
        Dim dt_model = C_Data.Table(sqlcommand, sqlparameter)
        Dim i As Integer
        Dim wert As Integer

        For i = 0 To dt_model.Rows.Count - 1
            ' Single quotes in names are doubled, so a name A'B becomes the literal 'A''B' inside
            ' the generated UNION ALL query.
            strSql = strSql & " UNION ALL SELECT " & dt_model.Rows(i)("ID") & ",'" & dt_model.Rows(i)("NAME").ToString.Replace("'", "''") & "'"
        Next

        dt_model = Nothing

        strSql = "SELECT ID,SHORT FROM (" & strSql & ") A"
        ' An empty Tag gives "0", that is 0; Tag "15" gives "015", that is 15. This is the
        ' preselected entry.
        wert = CInt("0" & Me.bbiModel_Spalten.Tag)

        If C_Position.GridHelp(meform, "", wert, strSql) Then
            ' After GridHelp returns True, wert is treated as the chosen ID: 0 clears the model,
            ' and any other value is looked up in MODELS.
            If wert = 0 Then
                Me.bbiModel_Spalten.Caption = ColString.Item("214")
                Me.bbiModel_Spalten.Tag = ""
                Me.objArtikelEdit.ModelSet("")
                Me.SetCaptionArt()
            Else
                Dim dt_data = C_Data.Table("SELECT ID,NAME,MODEL FROM MODELS WHERE ID = " & wert)
                Me.bbiModel_Spalten.Caption = dt_data.Rows(0).Item("NAME").ToString
                Me.bbiModel_Spalten.Tag = dt_data.Rows(0).Item("ID").ToString
                Me.SetCaptionArt()
                Me.objArtikelEdit.ModelSet(dt_data.Rows(0).Item("MODEL").ToString)
                dt_data = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handle Query CustomControlEvent.
    ''' </summary>
    Private Sub wv_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wv.QueryControl
        ' Supplies the prebuilt control for a document by its Tag; for a Tag not listed, e.Control
        ' is left unset.
        Select Case e.Document.Tag
            Case "ARTIKEL"
                e.Control = Me.objArtikelEdit
            Case "PDF"
                e.Control = Me.objPDF
            Case "ZUSTEXT_RTF1"
                e.Control = Me.objZusTextRTF1Info
            Case "ZUSTEXT_RTF2"
                e.Control = Me.objZusTextRTF2Info
        End Select
    End Sub

    Private Sub docPdf_Maximized(ByVal sender As Object, ByVal e As System.EventArgs) Handles docPDF.Maximized

        ' The ribbon changes and the viewer's own ribbon bar are made between BeginUpdate and
        ' EndUpdate, so the document is redrawn once.
        docPDF.BeginUpdate()
        rc.Minimized = True
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucPDF).ShowRibbonBar(True)
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucPDF).Update()
        docPDF.EndUpdate()
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub

    Private Sub docPdf_Restored(ByVal sender As Object, ByVal e As System.EventArgs) Handles docPDF.Restored

        rc.Minimized = False
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucPDF).ShowRibbonBar(False)
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

    Private Sub docArtikel_Maximized(ByVal sender As Object, ByVal e As System.EventArgs) Handles docArtikel.Maximized

        rc.Minimized = True
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub

    Private Sub docArtikel_Restored(ByVal sender As Object, ByVal e As System.EventArgs) Handles docArtikel.Restored

        rc.Minimized = False
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

    ''' <summary>
    ''' Hands the editor whether it is already editing, so reopening does not discard an edit in
    ''' progress, then hides the ribbon headers and tab headers for full-screen use.
    ''' </summary>
    Private Sub docZusTextRTF_Maximized(ByVal sender As Object, ByVal e As System.EventArgs) Handles docZusTextRTF.Maximized

        Dim bolIsEditing As Boolean

        If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).IsEditing Then
            bolIsEditing = True
        End If
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).Run(ID_AUFTRAG_KOPF_WAREN, "AUFTRAG_KOPF_WAREN", 1, bolReadonly, bolIsEditing)
        rc.Minimized = True
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub

    Private Sub docZusTextRTF_Restored(ByVal sender As Object, ByVal e As System.EventArgs) Handles docZusTextRTF.Restored

        ' While the editor is still editing, it shows message FE-GL-30 and posts system command
        ' 61488 to the document's container, the same call MazimazedPdfDoument makes. If editing
        ' has finished with changes, it records the header change and reloads the info view. The
        ' ribbon and tabs are shown again in every case.
        Dim ucress As ucZusTextRTF_edit = CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)
        If ucress.IsEditing Then
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Information, "", "")
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, Me.docZusTextRTF.Control.Parent.Handle, 61488)
        ElseIf ucress.bolChange Then
            C_Auftrag.AUFTRAG_KOPF_ANDERUNG(getAuftragKopfID)
            CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucZusTextRTF_info).Run(ID_AUFTRAG_KOPF_WAREN, "AUFTRAG_KOPF_WAREN", 1, bolReadonly)
        End If
        ucress = Nothing
        rc.Minimized = False
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

    Private Sub docZusTextRTF2_Maximized(ByVal sender As Object, ByVal e As System.EventArgs) Handles docZusTextRTF2.Maximized

        Dim bolIsEditing As Boolean

        If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).IsEditing Then
            bolIsEditing = True
        End If
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).Run(ID_AUFTRAG_KOPF_WAREN, "AUFTRAG_KOPF_WAREN", 2, bolReadonly, bolIsEditing)
        rc.Minimized = True
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub

    Private Sub docZusTextRTF2_Restored(ByVal sender As Object, ByVal e As System.EventArgs) Handles docZusTextRTF2.Restored

        ' Same sequence as the first text panel, but for text number 2, so its info view reloads
        ' the second text.
        Dim ucress As ucZusTextRTF_edit = CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)
        If ucress.IsEditing Then
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Information, "", "")
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, Me.docZusTextRTF2.Control.Parent.Handle, 61488)
        ElseIf ucress.bolChange Then
            C_Auftrag.AUFTRAG_KOPF_ANDERUNG(getAuftragKopfID)
            CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucZusTextRTF_info).Run(ID_AUFTRAG_KOPF_WAREN, "AUFTRAG_KOPF_WAREN", 2, bolReadonly)
        End If
        ucress = Nothing
        rc.Minimized = False
        rc.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.xtc.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

   End Class
