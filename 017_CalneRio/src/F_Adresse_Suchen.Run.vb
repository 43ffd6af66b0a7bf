' Runs an address search dialog on a DevExpress ribbon form. The write-only properties collect
' options and filters before Run is called. Run then sets up grid selection, toolbar buttons and
' the shared frmParameters object, binds the view model and shows the form modally. When the
' dialog closes, the view model's IsAuswahlMode and SelectedIds decide the Boolean result and the
' ids written back through the ByRef argument. The constructor registers two repositories on the
' default service container for the lifetime of the form.
Imports System.ComponentModel
Imports DevExpress.Mvvm
Imports DevExpress.Utils
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Native
Imports WfpCmConst
Imports WfpCoProg
Imports LanviVo
Imports PelviRio
Imports CalbeTra
Imports WfpLocCore
Imports CalneRio.LanreTo
Imports CalneRio.ObneZoServices
Imports WfpNGgen
Imports JaldeRio
Partial Public Class F_Adresse_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '''<summary>
    '''badcAdrSuchenDx Control.
    '''</summary>
    Private WithEvents badcAdrSuchenDx As DevExpress.XtraBars.BarAndDockingController

    '''<summary>
    '''pmExport Control.
    '''</summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Read only inside Run, so AllowMultiSelect must be set before Run. Otherwise the grid keeps
    ''' single-row selection.
    ''' </summary>
    Private IsMultiSelect As Boolean = False

    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "44, 60, 61, 62, 63, 86, 87, 88, 89, 90, 91, 97, 98, 99,100, 101, 102, 103, 104, 106, 107, 108, 109, 110, 111, 113, 114, 115, 116, 118, 119, 120, 121, 122, 165, 166, 262, 869,1000, 1001, 1002, 1003, 1004, 1005, 1006, 1007, 1008, 1009, 1010, 1011, 1012, 1013, 1764", "")

#Region "public propertys"
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowAuswahlOhneButton As Boolean
        Set(value As Boolean)
            AuswahlOhneButton = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property AllowMultiSelect As Boolean
        Set(value As Boolean)
            IsMultiSelect = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowColorLine As String
        Set(value As String)
            frmParameters.ColorSQL = value
        End Set
    End Property

#End Region


#Region "public methods"

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SearchParameter As String
        Set(value As String)
            SearchFilterParameter = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property WhereIDsAdr As String
        Set(value As String)
            frmParameters.IdsWhere = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        frmParameters = New FormParameterAdresseSuchen()
        AuswahlOhneButton = False
        ' Both repositories are registered on the default container before Run calls
        ' InitializeBindings, and unregistered again when this form is disposed.
        Dim adrRepository As New AdrRepository, commRepository As New CommDataRepository
        ServiceContainer.Default.RegisterService(adrRepository, False)
        ServiceContainer.Default.RegisterService(commRepository, False)
        ' The lambda captures the same two instances that were registered, so exactly those
        ' objects are unregistered on dispose.
        AddHandler Me.Disposed, Sub(sender, e)
                                    ServiceContainer.Default.UnregisterService(adrRepository)
                                    ServiceContainer.Default.UnregisterService(commRepository)
                                End Sub
    End Sub

    Public Overloads Function Run(ByRef pIdAdrByRef As String, pTypSQL As String, pIdACL As Integer) As Boolean
        ' Delegates with pReadOnly False and an empty caption. This leaves wizard mode off, so
        ' bbiClose is shown instead of bbiAbbrechenWizz.
        Run = Run(False, pIdAdrByRef, pTypSQL, "", pIdACL)
    End Function


    Public Overloads Function Run(pReadOnly As Boolean, ByRef pIdAdrByRef As String, pTypSQL As String, pAddCaption As String, pIdACL As Integer) As Boolean
        ' A non-empty extra caption switches to wizard mode. That swaps the visible close button
        ' below and appends the caption to the title.
        IsWizzard = pAddCaption <> ""

        If IsMultiSelect Then
            gvAdresse.OptionsSelection.MultiSelect = True
            gvAdresse.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            gvAdresse.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End If

        bbiAuswahlOhne.Visibility = If(AuswahlOhneButton, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAbbrechenWizz.Visibility = If(IsWizzard, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiClose.Visibility = If(Not IsWizzard, BarItemVisibility.Always, BarItemVisibility.Never)


        With frmParameters
            .AclID = pIdACL
            .IsReadOnly = pReadOnly
            ' The "0" prefix lets an empty id convert to 0. For example, "" becomes "0" and then
            ' 0, while "15" becomes "015" and then 15. Text that is not a plain integer makes CInt
            ' throw.
            .IdAdr = CInt("0" & pIdAdrByRef)
            .TypSQL = pTypSQL
        End With

        C_Loc.LoadFormStrings(Me, True)
        Dim cb As New C_FormAction(Me)
        cb.InitCustomActionMenu()

        ' The suffix is appended after LoadFormStrings, preceded by ten spaces, so it follows
        ' whatever title that call leaves on the form.
        Me.Text += If(pAddCaption = "", "", StrDup(10, " ") & pAddCaption)


        ' The parameter object reaches the view model only after bindings exist. In design mode
        ' neither step runs.
        If Not mvvmContext.IsDesignMode Then
            InitializeBindings()
            CType(viewModel, ISupportParameter).Parameter = frmParameters
        End If


        ' When LoadFormDX returns False, a default layout is built: every column is hidden, then
        ' the eight listed columns are shown in list order and best-fitted.
        If Not C_Position.LoadFormDX(Me, {gcAdresse}) Then

            Dim lsvm As New List(Of String) From {
        "NUMMER",
        "KURZBEZEICHNUNG",
        "FIRMA",
        "NAME",
        "VORNAME",
        "STRASSE",
        "PLZ",
        "ORT"
    }

            For i = 0 To gvAdresse.Columns.Count - 1
                gvAdresse.Columns(i).Visible = False
            Next

            For i = 0 To lsvm.Count - 1
                ' Names that have no grid column are skipped, so the later entries still receive
                ' their list position as VisibleIndex.
                If Not gvAdresse.Columns(lsvm(i)) Is Nothing Then
                    gvAdresse.Columns(lsvm(i)).VisibleIndex = i
                    gvAdresse.Columns(lsvm(i)).Visible = True
                End If
            Next


            gvAdresse.BestFitColumns()
        End If

        SetGridColumns()


        ' This call blocks until the form closes. The view model's state read afterwards reflects
        ' the user's action.
        ShowDialog()

        ' When IsAuswahlMode is -1, pIdAdrByRef stays unchanged and Run returns False. Any other
        ' value writes SelectedIds back and makes Run return True.
        If viewModel.IsAuswahlMode <> -1 Then
            pIdAdrByRef = viewModel.SelectedIds

            ' A reminder is shown only when at least one id was returned. An empty selection skips
            ' it.
            If pIdAdrByRef <> "" Then
                C_Adr.ShowErinnerung(pIdAdrByRef)
            End If
        End If
        Return viewModel.IsAuswahlMode <> -1
    End Function

#End Region

End Class
