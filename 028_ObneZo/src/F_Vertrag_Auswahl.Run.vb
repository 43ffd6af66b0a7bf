' Shows a modal grid for picking a contract header and hands the chosen ID back to the caller. Run
' checks the category list, loads the column model (the saved one or the defaults), fills the grid
' from the caller's FROM/WHERE text, sets the ribbon buttons and blocks in ShowDialog. The button
' handlers set IdVertragKopf and bolRun before closing, and Run reads both after the dialog
' returns. On every close, the closing handler stores the visible column IDs and the form layout.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports CalbeTra
Partial Public Class F_Vertrag_Auswahl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Replaced in Run by the module's column configuration, then passed to LoadListView and to the
    ''' column selection dialog.
    ''' </summary>
    Private cbMain As New CalbeTra.ModuleConfig

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Run blocks in ShowDialog, so extra buttons must be added before Run is called.
    ''' </summary>
    Public Sub AddCustomCustomAction(bbiAction As BarButtonItem)
        rpgSpecialAktionen.ItemLinks.Add(bbiAction)
    End Sub
    ''' <summary>
    ''' Shows no "none" button and adds no caption suffix, so the plain select/close buttons appear.
    ''' </summary>
    Public Function Run(ByRef pIdVertragKopfByRef As String, pFrom As String, pWhere As String, pTypKat As String) As Boolean
        Return Run(pIdVertragKopfByRef, pFrom, pWhere, pTypKat, False, "")
    End Function
    Public Function Run(ByRef pIdVertragKopfByRef As String, pFrom As String, pWhere As String, pTypKat As String, pVisibleButtonKeineVertrag As Boolean, pAddCaption As String) As Boolean

        ' The "0" prefix makes an empty value parse as zero, so "" becomes "0" and gives 0, and
        ' "15" becomes "015" and gives 15.
        IdVertragKopf = CInt("0" & pIdVertragKopfByRef)
        strMainFrom = pFrom
        strMainWhere = pWhere
        strTypKat = pTypKat

        ' strTypKat is placed as-is inside the IN list, so it must be a comma-separated list of
        ' TYP values. OrElse skips the query when it is empty.
        If strTypKat = "" OrElse DorlaVex.C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 AND TYP IN (" & strTypKat & ")").Rows.Count = 0 Then
            LanviVo.C_MssgBox.ucMssgBox("Kategorie missing!", LanviVo.ucMssgBoxTyp.OK)
            Return False
        End If

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ' Only the Keine and Auswahl handlers set this to True, so any other way of closing counts
        ' as a cancel.
        bolRun = False

        cbMain = MidetorNGgen.C_Gen.FillModuleColumns("VERTRAG_AUSWAHL")

        Dim alID As New ArrayList
        Dim dt As DataTable = DorlaVex.C_Data.Table(CalneRio.C_Uni.StandardModel("VIEW_VERTRAG_AUSWAHL"))
        ' With no stored model, ID_Model stays 0 and the default columns are used. Otherwise the
        ' ";" model, for example "3;7;12", becomes the column IDs "3", "7" and "12".
        If dt.Rows.Count = 0 Then
            ID_Model = 0
            alID = MidetorNGgen.C_Gen.SetDefaultColumn("VERTRAG_AUSWAHL")
        Else
            ID_Model = CInt(dt.Rows(0)("ID"))
            Dim strModel() As String = Split(dt.Rows(0)("MODEL").ToString, ";")
            For i As Integer = 0 To UBound(strModel)
                alID.Add(strModel(i).ToString)
            Next
        End If
        dt = Nothing

        Me.gvMain.Columns.Clear()
        RefreshGrid(pIdVertragKopfByRef, alID)
        ' A non-empty pAddCaption turns on wizard mode: Abbrechen and Weiter are shown, Auswahl
        ' and Close are hidden, and the caption is added after ten spaces.
        Me.bbiKeine.Visibility = IIf(pVisibleButtonKeineVertrag = True, BarItemVisibility.Always, BarItemVisibility.Never)
        Me.bbiAbbrechenWizz.Visibility = IIf(pAddCaption = "", BarItemVisibility.Never, BarItemVisibility.Always)
        Me.bbiWeiter.Visibility = IIf(pAddCaption = "", BarItemVisibility.Never, BarItemVisibility.Always)
        Me.bbiAuswahl.Visibility = IIf(pAddCaption <> "", BarItemVisibility.Never, BarItemVisibility.Always)
        Me.bbiClose.Visibility = IIf(pAddCaption <> "", BarItemVisibility.Never, BarItemVisibility.Always)
        Me.Text &= IIf(pAddCaption = "", "", StrDup(10, " ") & pAddCaption)

        LanviVo.C_Position.LoadFormDX(Me, {Me.gcMain})

        ' Columns are best-fitted only when no stored column model exists.
        If ID_Model = 0 Then
            gvMain.BestFitColumns()
        End If
        ' If the dialog is cancelled, the caller's by-reference ID is left unchanged.
        MyBase.ShowDialog()
        If bolRun = True Then
            pIdVertragKopfByRef = IdVertragKopf
        End If
        Return bolRun
    End Function
    Private Sub RefreshGrid(SelID As String, alID As ArrayList)
        MidetorNGgen.C_Gen.LoadListView(True, alID, "VERTRAG_AUSWAHL", strMainFrom, strMainWhere, gcMain, cbMain, 0, True, False)
        Dim PositionID As Integer
        ' An empty or "0" ID means no preselection. A search result of Integer.MinValue means the
        ' ID was not found, and focus is left as it is.
        If SelID <> "" AndAlso SelID <> "0" Then
            PositionID = gvMain.LocateByDisplayText(PositionID, gvMain.Columns("ID"), SelID)
            If PositionID <> Integer.MinValue Then
                gvMain.FocusedRowHandle = PositionID
            End If
        End If
    End Sub
    Private Sub bbiAbbrechenWizz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechenWizz.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Weiter confirms the selection in the same way Auswahl does.
    ''' </summary>
    Private Sub bbiWeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWeiter.ItemClick
        bbiAuswahl_ItemClick(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Counts as a confirmed result, and the caller receives zero as the ID.
    ''' </summary>
    Private Sub bbiKeine_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKeine.ItemClick
        IdVertragKopf = 0
        bolRun = True
        Me.Close()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' A negative handle means no data row is focused, so a message appears and the form stays
        ' open.
        If gvMain.FocusedRowHandle < 0 Then LanviVo.C_MssgBox.Meldung("FE-G1-07") : Exit Sub
        IdVertragKopf = "0" & gvMain.GetFocusedRowCellValue("ID")
        bolRun = True
        Me.Close()
    End Sub

    Private Sub bbiVertrag_ItemClick(sender As Object, e As ItemClickEventArgs)
    End Sub
    ''' <summary>
    ''' Hides the filter editor and column customization entries in the column header menu. In the
    ''' customization entry's place it inserts an item that opens the column configuration through
    ''' bbiListViewSpalten. If that entry is not found, the item goes in at position 0.
    ''' </summary>
    Private Sub gvVertrag_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then
            Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
            Dim iInsertPos As Integer
            For i As Integer = 0 To menu.Items.Count - 1
                Select Case menu.Items(i).Tag
                    Case GridStringId.MenuColumnFilterEditor
                        menu.Items(i).Visible = False
                    Case GridStringId.MenuColumnColumnCustomization
                        menu.Items(i).Visible = False
                        iInsertPos = i
                End Select
            Next
            e.Menu.Items.Insert(iInsertPos, New DXMenuItem(menu.Items(iInsertPos).Caption, New EventHandler(AddressOf (New customview_GridViewColumnConfig With {.ctrl = bbiListViewSpalten}).onclick), menu.Items(iInsertPos).Image))
        End If
    End Sub
    Private Sub bbiListViewSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiListViewSpalten.ItemClick
        Dim strOLD As String = ""
        If gvMain.FocusedRowHandle >= 0 Then strOLD = gvMain.GetFocusedRowCellValue("ID")
        Dim alID As New ArrayList
        For i As Integer = 0 To gvMain.Columns.Count - 1
            If gvMain.Columns(i).Visible = True Then
                ' The column ID is the text after the first "_" in the Tag, so a Tag of "C_12"
                ' gives 12.
                alID.Add(Convert.ToInt32(Mid(gvMain.Columns(i).Tag, InStr(gvMain.Columns(i).Tag, "_") + 1)))
            End If
        Next
        Dim newCFPV As New CalneRio.F_ColumnSelect
        ' Only a confirmed selection rebuilds the grid, and focus is restored to the row that was
        ' focused before.
        If newCFPV.Run("VERTRAG_AUSWAHL", alID, cbMain, bbiListViewSpalten.Caption, "") = True Then
            Me.gvMain.Columns.Clear()
            RefreshGrid(strOLD, alID)
        End If
        newCFPV.Dispose()
    End Sub
    Private Sub F_Vertrag_Auswahl_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim s As String = ""
        For i As Integer = 0 To gvMain.Columns.Count - 1
            If gvMain.Columns(i).Visible = True Then
                s &= IIf(s = "", "", ";") & Convert.ToInt32(Mid(gvMain.Columns(i).Tag, InStr(gvMain.Columns(i).Tag, "_") + 1))
            End If
        Next
        ' Saves the visible column IDs as a ";"-joined model for this user under ID_Model.
        LanviVo.C_Layout.ExecuteFormatSQL("MODELS", "ID", ID_Model, {{"RELATION", "VIEW_VERTRAG_AUSWAHL"}, {"NAME", "Standard"}, {"MODEL", s}, {"ID_USERS", LanviVo.C_SharedData.ID_User}, {"STANDART", 1}})
        LanviVo.C_Position.SaveFormDX(Me, {Me.gcMain})
    End Sub
End Class
