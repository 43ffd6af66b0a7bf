' Opens the goods catalogue search as a modal dialog and hands the chosen IDs back to the caller.
' The constructor creates the parameter object and registers a repository service, so Run must
' come after construction. Run fills the parameters, binds the view model, sets up the grid
' columns, shows the dialog, then reads the view model's selection.
Imports DevExpress.Mvvm
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports MidetorLocCore

Partial Public Class F_WarenKatalog_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWarenSuchenDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        frmParameters = New FormParameterWarenSuchen
        Dim repository As New CommDataRepository
        ServiceContainer.Default.RegisterService(repository, False)
        ' Unregistering on Disposed keeps the shared service container from holding the repository
        ' after the form is gone.
        AddHandler Me.Disposed, Sub(sender, e) ServiceContainer.Default.UnregisterService(repository)
    End Sub

    Public Function Run(ByVal pReadOnly As Boolean, ByVal pIdAcl As String,
    ByRef pIdWarenKatalogByRef As String, ByVal pIdRechKopf As Integer) As Boolean
        With frmParameters
            .AclID = pIdAcl
            .UserID = C_SharedData.ID_User
            .IsReadOnly = pReadOnly
            ' A "0" is prefixed, so "15" becomes "015" and an empty ID becomes "0".
            .IdWarenkatalog = "0" & pIdWarenKatalogByRef
            .IdRechKopf = pIdRechKopf
            ' Zero or a negative header ID leaves the action name empty.
            .ActionName = If(pIdRechKopf > 0, "RECH_KOPF", "")
        End With

        C_Loc.LoadFormStrings(Me, True)

        '-----  InitCustomActionMenu -----------------------
        Dim myFormAction = New C_FormAction(Me)
        myFormAction.InitCustomActionMenu()
        '---------------------------------------------------
        If Not mvvmContext.IsDesignMode Then
            InitializeBindings()
            CType(viewModel, DevExpress.Mvvm.ISupportParameter).Parameter = frmParameters
        End If

        'Positionsobjekt zugriff
        If Not C_Position.LoadFormDX(Me, {gcWaren}) Then
            ' When LoadFormDX returns False, every column is hidden and only these are shown.
            Dim myCollumns = New List(Of String)({"NUMMER", "KURZ", "LANG", "WAREN_GR_NR", "WAREN_GR_LANG", "BEZEICHNUNG"})
            For xy = 0 To gvWaren.Columns.Count - 1
                gvWaren.Columns(xy).Visible = False
            Next
            For xy = 0 To myCollumns.Count - 1
                If Not gvWaren.Columns.Item(myCollumns(xy)) Is Nothing Then
                    ' Each column's visible index is its list position, so if "KURZ" is missing,
                    ' "LANG" still gets index 2.
                    gvWaren.Columns.Item(myCollumns(xy)).VisibleIndex = xy
                    gvWaren.Columns.Item(myCollumns(xy)).Visible = True
                End If
            Next

            gvWaren.BestFitColumns()
        End If
        Call SetGridColumns()

        ShowDialog()

        ' The caller's ID is overwritten even when nothing was selected.
        pIdWarenKatalogByRef = viewModel.SelectedIds

        Return viewModel.SelectedIds <> ""
    End Function

End Class
