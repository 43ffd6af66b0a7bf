' A user control hosts a widget view of dashboard modules and can save and restore arrangements of
' them as numbered models. RefreshData rebuilds the view and its module list through C_Cockpit.
' LoadModel then applies a stored layout, removes documents not listed in the model, and lets grid
' modules load their per-model settings. Documents get their controls on demand through
' QueryControl, and ControlShown catches controls created later. The model id in _id_Model is
' shared by these paths: 0 means no model, and only values above 0 load grid settings.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports ValvaLia
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports System.IO

Public Class ucCockpit
    ''' <summary>
    ''' Id of the model currently applied; ControlShown loads grid settings only when it is above 0.
    ''' </summary>
    Private _id_Model As Integer = 0
    ''' <summary>
    ''' Localized strings keyed by the ids passed to LoadColString in the constructor, used for
    ''' wait-dialog texts and the chooser column caption.
    ''' </summary>
    Private ColString As Collection = Nothing
    ''' <summary>
    ''' Every module the cockpit offers, replaced on each RefreshData by the result of InitCockpit;
    ''' ShowModuleChooser offers those not currently shown.
    ''' </summary>
    Private lModules As List(Of CockpitModule)
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        lModules = New List(Of CockpitModule)

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ColString = C_Loc.LoadColString(0, "205,311,2176,327", "")
    End Sub
    Public Sub RefreshData()
        RefreshData(0)
    End Sub
    ''' <summary>
    ''' With IdModel 0 every module refreshes itself. Otherwise LoadModel runs, which calls back
    ''' into RefreshData(0) first, so the recursion ends after one level.
    ''' </summary>
    Public Sub RefreshData(IdModel As Integer)
        WaitFormDialog.ShowForm(Me.ParentForm, ColString.Item("311"), ColString.Item("205"))
        wwCockpit.BeginUpdateAnimation()
        wwCockpit.BeginUpdate()
        Try
            wwCockpit.FloatDocuments.Clear()
            wwCockpit.Documents.Clear()

            'Flating Form löschen
            Dim i As Integer
            ' Runs backwards because closing a form removes it from OpenForms, which would shift
            ' the indices still to be visited.
            For i = Application.OpenForms.Count - 1 To 0 Step -1
                If TypeOf Application.OpenForms(i) Is FloatDocumentForm Then
                    Application.OpenForms(i).Close()
                End If
            Next
        Catch ex As Exception

        End Try
        ' Runs even when clearing threw, because the exception is swallowed above, so BeginUpdate
        ' is always balanced.
        wwCockpit.EndUpdate()

        Me.lModules = C_Cockpit.InitCockpit(wwCockpit)

        wwCockpit.EndUpdateAnimation()
        If IdModel = 0 Then
            For i = 0 To Me.lModules.Count - 1
                lModules(i).RefreshData()
            Next
        Else
            _id_Model = IdModel
            LoadModel(IdModel, False)

        End If

        ' Pumps messages until the widget view has finished initializing and loading, so the wait
        ' dialog closes only after deferred controls have appeared.
        Do
            Application.DoEvents()
        Loop While wwCockpit.IsInitializing
        Do
            Application.DoEvents()
        Loop While wwCockpit.IsLoading
        Application.DoEvents()
        WaitFormDialog.CloseForm()
    End Sub
    ''' <summary>
    ''' Builds a semicolon-separated list of document tags and serializes the current layout; for
    ''' example, tags A, B and C give "A;B;C", the format LoadModel splits.
    ''' </summary>
    Public Sub GetModel(ByRef strModel As String, ByRef layoutStream As MemoryStream)
        strModel = ""
        layoutStream = New MemoryStream
        For i = 0 To wwCockpit.Documents.Count - 1
            strModel &= IIf(strModel = "", "", ";") & wwCockpit.Documents(i).Tag
        Next
        wwCockpit.SaveLayoutToStream(layoutStream, True)

    End Sub
    Public Sub SaveModel_Modules(ID_MODEL As Integer)

        ' Clears the stored document settings for this model before each grid module writes its
        ' own again.
        C_Data.ExecuteSQL("DELETE FROM MODELS_COCKPIT WHERE ID_MODELS = 0" & ID_MODEL)

        For i = 0 To wwCockpit.Documents.Count - 1
            If wwCockpit.Documents(i).Control IsNot Nothing Then
                If TypeOf wwCockpit.Documents(i).Control Is CockpitModule Then
                    Dim ccm As CockpitModule = DirectCast(wwCockpit.Documents(i).Control, CockpitModule)
                    If ccm.IsGrid Then
                        ccm.SaveDxModel_Documents(ID_MODEL)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds all modules, applies the stored widget layout, and then trims and configures
    ''' documents. If the layout load throws, the update brackets are closed and nothing else
    ''' changes.
    ''' </summary>
    Public Sub LoadModel(Id_Model As Integer, isChanged As Boolean)
        _id_Model = Id_Model
        RefreshData(0)
        wwCockpit.BeginUpdate()
        wwCockpit.BeginUpdateAnimation()

        Try


            C_DxModel.WidgetViewModelLoad(wwCockpit, CStr(Id_Model))

        Catch ex As Exception
            wwCockpit.EndUpdateAnimation()
            wwCockpit.EndUpdate()
            Exit Sub

        End Try

        Dim dtc As DataTable = C_Data.Table("SELECT  MODEL FROM MODELS WHERE ID= 0" & Id_Model)
        If dtc.Rows.Count > 0 Then
            Dim astrModelItems As String() = Split(dtc.Rows(0).Item("MODEL"), ";")


            ' Walks backwards so removing a document does not skip the next one. Any document
            ' whose tag is missing from the stored MODEL list is removed; for example, with "A;C"
            ' a document tagged B goes.
            For i = wwCockpit.Documents.Count - 1 To 0 Step -1
                Dim bFound As Boolean = False
                For j = 0 To astrModelItems.Length - 1
                    If wwCockpit.Documents(i).Tag = astrModelItems(j) Then
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    wwCockpit.Documents.Remove(wwCockpit.Documents(i))
                End If
            Next
        End If
        dtc = Nothing

        ' Gives grid modules whose controls already exist their saved settings for this model;
        ' documents whose control is still Nothing are handled in ControlShown.
        For i = 0 To wwCockpit.Documents.Count - 1
            If wwCockpit.Documents(i).Control IsNot Nothing Then
                If TypeOf wwCockpit.Documents(i).Control Is CockpitModule Then
                    Dim ccm As CockpitModule = DirectCast(wwCockpit.Documents(i).Control, CockpitModule)
                    If ccm.IsGrid Then
                        ccm.LoadDxModel_Documents(Id_Model)
                    End If
                End If
            End If
        Next
        wwCockpit.LayoutChanged()
        wwCockpit.EndUpdateAnimation()
        wwCockpit.EndUpdate()
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Public Sub LoadModel(Id_Model As Integer)
        LoadModel(Id_Model, True)

    End Sub
    ''' <summary>
    ''' Covers controls created after LoadModel's loop passed over them, so deferred grid modules
    ''' also receive the current model's settings.
    ''' </summary>
    Private Sub wwCockpit_ControlShown(sender As Object, e As DeferredControlLoadEventArgs) Handles wwCockpit.ControlShown
        If _id_Model > 0 Then
            If e.Control IsNot Nothing Then
                If TypeOf e.Control Is CockpitModule Then
                    Dim ccm As CockpitModule = DirectCast(e.Control, CockpitModule)
                    If ccm.IsGrid Then
                        ccm.LoadDxModel_Documents(_id_Model)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Supplies a control when a document is first shown, chosen by its tag. If creation or naming
    ''' fails, a plain label with the same DOCUMENT_ name is shown instead, so the document still
    ''' has content.
    ''' </summary>
    Private Sub wvCockPit_QueryControl(sender As Object, e As QueryControlEventArgs) Handles wwCockpit.QueryControl
        Try
            e.Control = GetControlByTagName(e.Document.Tag)
            e.Control.Name = "DOCUMENT_" & e.Document.Tag
        Catch ex As Exception
            e.Control = New DevExpress.XtraEditors.LabelControl With {
                .Text = "Cockpit",
                .Name = "DOCUMENT_" & e.Document.Tag
            }
        End Try

    End Sub
    ''' <summary>
    ''' Creates the module for the tag and refreshes it before handing it to the view.
    ''' </summary>
    Private Function GetControlByTagName(strTag As String) As DevExpress.XtraEditors.XtraUserControl
        Dim ctr As CockpitModule = C_Cockpit.InitCockpitModulTag(strTag)
        ctr.RefreshData()
        Return ctr
    End Function
    ''' <summary>
    ''' Opens the column chooser only for a grid in the active document; returns True when it was
    ''' shown.
    ''' </summary>
    Public Function ShowColumnChooser() As Boolean
        ShowColumnChooser = False
        If wwCockpit.ActiveDocument IsNot Nothing Then
            If wwCockpit.ActiveDocument.Control IsNot Nothing Then
                If TypeOf wwCockpit.ActiveDocument.Control Is ucCockpitGrid Then
                    Dim gc As ucCockpitGrid = DirectCast(wwCockpit.ActiveDocument.Control, ucCockpitGrid)
                    gc.gvData.ShowCustomization()
                    ShowColumnChooser = True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Offers the modules that are neither docked nor floating and adds the chosen one as a new
    ''' document. Returns True only when a document was actually added.
    ''' </summary>
    Public Function ShowModuleChooser() As Boolean
        ShowModuleChooser = False

        Dim lNew As New List(Of CockpitModule)
        For i = 0 To Me.lModules.Count - 1
            Dim bFound As Boolean = False
            For k = 0 To wwCockpit.Documents.Count - 1
                If lModules(i).ModuleTag = wwCockpit.Documents(k).Tag Then
                    bFound = True
                    Exit For
                End If
            Next
            For k = 0 To wwCockpit.FloatDocuments.Count - 1
                If lModules(i).ModuleTag = wwCockpit.FloatDocuments(k).Tag Then
                    bFound = True
                    Exit For
                End If
            Next

            If bFound = False Then
                lNew.Add(lModules(i))
            End If
        Next

        Dim CSQ As String = ""
        For i = 0 To lNew.Count - 1
            ' Each unused module becomes one row of an inline query with doubled single quotes in
            ' its caption. For example, two modules give "SELECT 3 ID , 'Sales' as [caption] UNION
            ' ALL SELECT 5 ID , ...", with the caption taken from the localized string 2176.
            CSQ &= IIf(CSQ = "", "", " UNION ALL ") & "SELECT " & lNew(i).ID & " ID , '" & Replace(lNew(i).Caption, "'", "''") & "' as [" & ColString("2176") & "] "
        Next

        ' An empty query means every module is already shown, so a message appears instead of the
        ' chooser.
        If CSQ = "" Then
            C_MssgBox.ucMssgBox("Es gibt kein Dokument zur Auswahl$", ucMssgBoxTyp.Information, "", "")
            Exit Function
        End If
        Dim SelectedValues As String = ""
        If C_Position.GridHelp(Me.ParentForm, ColString.Item("2176"), SelectedValues, "SELECT MAIN.* " & " FROM ( " & CSQ & " ) MAIN ") = True Then
            If SelectedValues = "" Then
                Exit Function
            End If
            ' The selected value is the ID from the chooser row, used to create the module.
            Dim ctr As CockpitModule = C_Cockpit.InitCockpitModulByID(SelectedValues)
            If ctr IsNot Nothing Then
                wwCockpit.BeginUpdate()
                Dim Doc As Document = C_Cockpit.CreateDocument(ctr)
                wwCockpit.Documents.Add(Doc)
                wwCockpit.EndUpdate()
                ShowModuleChooser = True
            End If
        Else
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' These drag and dock handlers only pump pending messages so the view can repaint while
    ''' documents move.
    ''' </summary>
    Private Sub wwCockpit_Floating(sender As Object, e As DocumentEventArgs) Handles wwCockpit.Floating
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub wwCockpit_BeginFloating(sender As Object, e As DocumentCancelEventArgs) Handles wwCockpit.BeginFloating
        Dim form As Form = e.Document.Form
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub wwCockpit_BeginDocking(sender As Object, e As DocumentCancelEventArgs) Handles wwCockpit.BeginDocking
        Dim form As Form = e.Document.Form
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub wwCockpit_BeginDragging(sender As Object, e As EventArgs) Handles wwCockpit.BeginDragging
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ucCockpit_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    End Sub
End Class
