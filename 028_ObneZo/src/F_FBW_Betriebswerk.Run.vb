' Runs the forestry operations plan form (Betriebswerk) for one FBW_KOPF record. Run stores the
' header id and mode, sets up the map, report templates and title, fills the Quasator tree before
' loading the grids, takes a record lock when opened modal for editing, restores layouts and then
' shows the form modally or as an MDI child. The report template list drives both the template
' submenu and the preview button. The Quasator document routines keep one exported PDF per
' Quasator entry in T_QUASATOR_DOKUMENTE and write it back to a timestamped temp file when asked.
Option Explicit On
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Microsoft.Data.SqlClient
Imports ObneZo.My.Resources
Imports Newtonsoft.Json
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorContextCore
Imports DorlaVex
Imports ZenroRa
Imports MidetorLocCore
Imports CalneRio
Imports MidetorNGrep
Imports CylaRa

Partial Public Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Scroll Control
    ' Splitcontainers Spalten

    ' Geo Map Control
    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            ' Every map call in this form goes through the GMapControl hosted inside ucMap, so
            ' overlays and position act on that inner control.
            Return ucMap.Map
        End Get
    End Property

    Private bolLoad As Boolean = True        'Load Modus, Data werden noch nicht angezeigt

    ''' <summary>
    ''' The localized captions are loaded once per form instance for the listed keys; later code
    ''' reads them by key, for example "3356" for the navigation caption and "1419" for the fallback
    ''' template entry.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(1, "2003,311,205,300,327,331,950,1419,3353,3354,3355,3356,3539,3540,3541,3542,3543,3544,3545", "")

#Region "Register"

#End Region

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' The minimum scroll area is tied to the tab control's design size, 30 pixels narrower and
        ' 30 pixels taller.
        xsc.AutoScrollMinSize = New Size(xtcGrid.Size.Width - 30, xtcGrid.Size.Height + 30)
    End Sub

    ''' <summary>
    ''' This handles both Resize and Shown, so the four split containers are halved once when the
    ''' form first appears and again after every size change.
    ''' </summary>
    Private Sub F_FBW_Betriebswerk_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Shown
        ResizeGrids(sccBaumart)
        ResizeGrids(sccStandort)
        ResizeGrids(sccPlanung)
        ResizeGrids(sccVollzug)
    End Sub

    Private Sub ResizeGrids(ByVal spl As SplitContainerControl)
        ' Height / 2 is a Double and CType rounds it to even, e.g. a height of 601 gives 300.5 and
        ' a splitter position of 300.
        spl.SplitterPosition = CType(spl.Height / 2, Integer)
    End Sub

    Public Function RunModal(ByRef pIdFBW_KopfByRef As Integer, ByVal pReadOnly As Boolean) As Boolean
        ' The caller gets False in every case, whatever happens in the dialog.
        Run(pIdFBW_KopfByRef, True, pReadOnly)
        Return False
    End Function

    Public Sub RunMDI(ByRef pIdFBW_KopfByRef As Integer, ByVal pReadOnly As Boolean)
        Run(pIdFBW_KopfByRef, False, pReadOnly)
    End Sub

    ''' <summary>
    ''' The header id, read-only flag and modal flag must be set before the map, report and data
    ''' loading below, because those steps and the lock check read them.
    ''' </summary>
    Private Sub Run(ByRef pIdFBW_KopfByRef As Integer, ByVal pModal As Boolean, ByVal pReadOnly As Boolean)
        C_Loc.LoadFormStrings(Me, True)
        nvg.Caption = CStr(ColString("3356"))

        'Callback CommandLine
        Dim attachMenu = New C_FormAction(Me)
        attachMenu.InitCustomActionMenu()
        ' The command-line action "FBW" is wired to GetSelectedIDs, so the custom ribbon action
        ' receives the header id of this form.
        attachMenu.CustomRibbonAction("FBW", AddressOf GetSelectedIDs)

        IdFBW_Kopf = pIdFBW_KopfByRef
        bolReadOnly = pReadOnly
        bolModal = pModal

        ValueData()
        InitGMap()
        InitReportsList()

        'Form Titel abhängig FWJ und User-Adressauswahl
        Dim dtKopf As DataTable = C_Data.Table("SELECT  T_FWJ.KURZ T_FWJ_KURZ " _
                                               & " , FBW_KOPF.ID_ADR_WALDBESITZER " _
                                               & ",ADR_WALDBESITZER.KURZBEZEICHNUNG WB_KURZBEZEICHNUNG " _
                                               & " , FBW_KOPF.ID_ADR_WBFBG " _
                                               & ",ADR_WBFBG.KURZBEZEICHNUNG WBFBG_KURZBEZEICHNUNG " _
                                               & " FROM FBW_KOPF" _
                                               & " LEFT JOIN ADR ADR_WALDBESITZER ON ADR_WALDBESITZER.ID=FBW_KOPF.ID_ADR_WALDBESITZER" _
                                               & " LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID=FBW_KOPF.ID_ADR_WBFBG" _
                                               & " LEFT JOIN T_FWJ  ON T_FWJ.ID=FBW_KOPF.ID_T_FWJ" _
                                               & " WHERE FBW_KOPF.ID=0" & CStr(IdFBW_Kopf))
        ' Prefixing "0" makes an empty or DBNull id convert to 0, e.g. "" gives "0" and 0, while
        ' "42" gives "042" and 42; the same prefix in the WHERE clause turns id 17 into ID=017,
        ' which compares as 17.
        If dtKopf.Rows.Count > 0 Then
            ' User falls kein Waldbesitzer ausgewählt wurde, Waldbesitzer Abfragen FBG, Revierbesitzer, ..
            IdAdrWaldbesitzer = CInt("0" & dtKopf.Rows(0)("ID_ADR_WALDBESITZER").ToString)
            IdAdrWBFBG = CInt("0" & dtKopf.Rows(0)("ID_ADR_WBFBG").ToString)
            ' The title shows the year's short name and the forest owner's short name, falling
            ' back to the WBFBG address when no owner id is set (IdAdrWaldbesitzer = 0).
            Text &= String.Format("     {0}: {1} - {2}", ColString("331"), dtKopf.Rows(0)("T_FWJ_KURZ").ToString, If(IdAdrWaldbesitzer <> 0, dtKopf.Rows(0)("WB_KURZBEZEICHNUNG").ToString, dtKopf.Rows(0)("WBFBG_KURZBEZEICHNUNG").ToString))
        End If
        dtKopf = Nothing

        ' The tree must be filled before RefreshQuasatorData(0) loads the grids.
        LoadQuasatorTreeview()
        RefreshQuasatorData(0)

        'Check ReadOnly, on Exists / alreday Open/Locked
        If bolModal AndAlso Not bolReadOnly Then
            ' A lock is only requested for modal editing; when LockOn fails the form carries on in
            ' read-only mode, and MDI or read-only openings never take a lock.
            If Not C_Lock.LockOn("ID_FBW_KOPF", IdFBW_Kopf) Then
                ' record exists or locked by anpther, change to readonly
                bolReadOnly = True
            End If
        End If
        EnableButtons(True)

        ' The map toggle is restored from the per-user flag GMAP_FBW_SHOW.
        If C_LetzteWerte.getBitUser("GMAP_FBW_SHOW", C_SharedData.ID_User) Then
            tgsShowMap.Checked = True
        End If

        ' When no saved layout could be loaded for these grids, their columns are fitted to the
        ' loaded data instead.
        If Not C_Position.LoadFormDX(Me, {gcWaldFunktion, gcBaumart, gcBaumartSum, gcStandort, gcStandortSum, gcPlanung, gcPlanungSum, gcVollzug, gcVollzugSum}) Then
            gvWaldFunktion.BestFitColumns()

            gvBaumart.BestFitColumns()
            gvBaumartSum.BestFitColumns()
            gvPlanung.BestFitColumns()
            gvPlanungSum.BestFitColumns()
            gvStandort.BestFitColumns()
            gvStandortSum.BestFitColumns()
            gvVollzug.BestFitColumns()
            gvVollzugSum.BestFitColumns()
        End If
        ' A tree with a single column gets that column stretched to the tree's width less 30
        ' pixels.
        If tlQuasator.Columns.Count = 1 Then
            tlQuasator.Columns(0).Width = tlQuasator.Width - 30
        End If
        bolLoad = False

        ' ShowDialog blocks until the dialog closes, and Exit Sub then keeps Show from being
        ' called on the closed form.
        If bolModal Then
            ShowDialog()
            Exit Sub
        End If
        Show()
    End Sub

    Public Function GetSelectedIDs() As String
        Return CStr(IdFBW_Kopf)
    End Function
    Private Sub EnableButtons(pValue As Boolean)
        ' The group box call receives the inverse of pValue while the ribbon buttons below receive
        ' pValue itself.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControls)

        bbiClose.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        ' Hide Spilter Panel
        sccSpliter.PanelVisibility = If(tgsShowMap.Checked = False, SplitPanelVisibility.Panel1, SplitPanelVisibility.Both)
        '' Map Ribbon group
        rpgKartenfunktionen.Visible = tgsShowMap.Checked

        If pValue Then rcOBRINO.Focus()
    End Sub

    Private Sub ValueData()
    End Sub

    Private Sub InitReportsList()
        Dim pCatMethode = "FBW"
        Dim strRepTemp As String = ""

        ' Old template items are disposed with their click handlers detached before the link lists
        ' are cleared, so a repeated call does not leave extra items or handlers behind.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()
        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then

            Dim di As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            ' Only files named FBW_*.repx in the template folder count as templates for this form.
            Dim File() = di.GetFiles(pCatMethode + "_*.repx")

            Dim tempItems As New List(Of BarItem)

            ' With an empty folder a single entry with the fallback caption and an empty Tag is
            ' added, so the report is built without a template file.
            If File.Length = 0 Then
                Dim bbi As BarItem = New BarButtonItem(rcOBRINO.Manager, CStr(ColString("1419")), 85)
                bbi.Name = "bbiR_" & bbi.Caption
                bbi.Tag = ""
                AddHandler bbi.ItemClick, AddressOf DruckTemplate_Changed
                tempItems.Add(bbi)
            Else
                For Each fi As FileInfo In File
                    Dim bbi As BarItem = New BarButtonItem(rcOBRINO.Manager, Path.GetFileNameWithoutExtension(fi.FullName), 85)
                    bbi.Name = "bbiR_" & bbi.Caption
                    ' Each item's Tag holds the template's full path, which the click handlers use
                    ' as the template to load.
                    bbi.Tag = CStr(fi.FullName)
                    AddHandler bbi.ItemClick, AddressOf DruckTemplate_Changed
                    tempItems.Add(bbi)
                Next
            End If
            ' Entries are sorted by caption, so the first link, which is selected next, is the
            ' alphabetically first template.
            tempItems = tempItems.OrderBy(Function(a) a.Caption).ToList
            bsiRepTemplate.AddItems(tempItems.ToArray)

        End If
        ' When the template folder does not exist no links are added and no template gets
        ' selected.
        If bsiRepTemplate.ItemLinks.Count > 0 Then DruckTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)

        ' The template submenu is only visible when there is a choice, meaning more than one
        ' entry.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)
        ' The handler is removed first so that adding it again below cannot subscribe it twice on
        ' repeated calls.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""

        ' The preview popup menu mirrors the template links one to one, copying each caption and
        ' template path.
        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim bi As New BarButtonItem(rcOBRINO.Manager, bsiRepTemplate.ItemLinks(i).Caption, 85)
            bi.Tag = bsiRepTemplate.ItemLinks(i).Item.Tag
            Dim tmpItem As BarItem = bi

            AddHandler tmpItem.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(tmpItem)
        Next
        ' With several templates the preview button opens the popup as a drop-down; with exactly
        ' one it carries that template's path itself; with none its Tag stays empty and it
        ' previews without a template.
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If bsiRepTemplate.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = bsiRepTemplate.ItemLinks(0).Item.Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If
    End Sub

    Private Function GenerateReport(ByVal pIdKopf As Integer, ByVal pIdT_Quasator As String, ByRef strTemplate As String) As XtraReport
        ' A path to a file that no longer exists is cleared, and because strTemplate is ByRef the
        ' caller sees the empty value too.
        If strTemplate <> "" Then If Not File.Exists(strTemplate) Then strTemplate = ""
        ' The Quasator id arrives as text; "0" & "" gives 0 and "0" & "17" gives 17.
        Return C_Reports.Get_R_FBW_Betriebswerk(strTemplate, pIdKopf, CInt("0" & pIdT_Quasator))
    End Function

#Region "Quasator Document"

    ''' <summary>
    ''' This exports the report to a temp PDF and stores it in T_QUASATOR_DOKUMENTE. It returns the
    ''' temp path, or "" when the temp folder is missing or no file was written.
    ''' </summary>
    Private Function QuasatorDocument_Save(ByVal pIdT_Quasator As Integer, ByVal pReport As XtraReport) As String

        Dim strTmpDoc As String = C_SharedData.WindowsTempPath

        ' Pfad existiert nicht
        If strTmpDoc = "" Or Not Directory.Exists(strTmpDoc) Then
            ' The error text gets the temp path passed in braces, which is empty when no temp path
            ' is configured.
            C_MssgBox.Meldung("FE-GL-47{" & strTmpDoc & "}", ucMssgBoxTyp.Critical, "", "")
            Return ""
        End If

        ' The timestamp down to ten-thousandths of a second keeps repeated exports for the same
        ' stand apart, e.g. Quasator_17_<yyyyMMdd_HHmmss_ffff>.pdf.
        strTmpDoc = Path.Combine(strTmpDoc, "Quasator_" & pIdT_Quasator & "_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff") & ".pdf")
        pReport.ExportToPdf(strTmpDoc, C_PrintXtra.AddPdfDocumentDescription(strTmpDoc, "Quasator", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))

        ' Vorlage Import
        If File.Exists(strTmpDoc) Then
            ' Record must Exist
            If C_Data.Table("SELECT COUNT(ID) as CNT FROM T_QUASATOR_DOKUMENTE WHERE  ID_T_QUASATOR =0" & pIdT_Quasator).Rows(0).Item(0) = 0 Then
                C_Data.ExecuteSQL("INSERT INTO T_QUASATOR_DOKUMENTE( ID_T_QUASATOR,ID_USERS,ID_USERS_ANDERUNG ) " _
                                  & " VALUES (" & pIdT_Quasator & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ") ")
            End If

            Dim myStream = New FileStream(strTmpDoc, FileMode.Open, FileAccess.Read)
            Dim fi As New FileInfo(strTmpDoc)

            ' A VB array bound is the last index, so the buffer has Length - 1 as its bound to
            ' hold exactly Length bytes.
            Dim binaryData(CInt(myStream.Length) - 1) As Byte

            myStream.ReadExactly(binaryData, 0, CInt(myStream.Length))
            myStream.Close()

            ' Daten übertragen in die Tabelle T_QUASATOR_DOKUMENTE
            C_Data.ExecuteSQL("UPDATE T_QUASATOR_DOKUMENTE SET  " _
                                & " DATUM_ANDERUNG = GETDATE()" _
                                & " , ID_USERS_ANDERUNG =" & C_SharedData.ID_User _
                                & " ,DOKUMENT ='" & Path.GetFileName(strTmpDoc).Replace("'", "''") & "'" _
                                & " ,DOKUMENT_FILE = @DOKUMENT_FILE " _
                                & " WHERE ID_T_QUASATOR =0" & pIdT_Quasator,
                                    C_Data.ParBindVarBinary("@DOKUMENT_FILE", binaryData))

            Return strTmpDoc
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Es wird der Dokumentenpfad verwendet, nicht nur der Name
    ''' </summary>
    Private Function QuasatorDocument_GetFilePath(ByVal pIdT_Quasator As Integer) As String
        ' The temp path check only runs when a stored document exists; without one the function
        ' returns "" without any message.
        Dim dt As DataTable = QuasatorDocument_Get(pIdT_Quasator)
        If dt.Rows.Count > 0 Then
            Dim strPath As String = C_SharedData.WindowsTempPath
            If strPath = "" Or Not Directory.Exists(strPath) Then
                C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.Critical, "", "")
                Return ""
            End If
            ' A new timestamped name is built for each call, so repeated calls write separate
            ' files instead of overwriting an open PDF.
            strPath = Path.Combine(strPath, "Quasator_" & pIdT_Quasator & "_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff") & ".pdf")
            Try
                Dim bytes As Byte() = CType(dt.Rows(0)("DOKUMENT_FILE"), Byte())
                Dim fs = New FileStream(strPath, FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                Return strPath
            Catch ex As Exception
                C_MssgBox.Meldung("FE-G1-14{" & vbNewLine _
                                  & "Quasator [" & pIdT_Quasator & "] PDF, Vorlage Pfad " _
                                  & "[" & strPath & "]" & vbNewLine & vbNewLine _
                                  & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                Return ""
            End Try
        End If
        dt = Nothing
        Return ""
    End Function

    Private Function QuasatorDocument_GetByte(ByVal pIdT_Quasator As Integer) As Byte()
        Dim dt As DataTable = QuasatorDocument_Get(pIdT_Quasator)
        If dt.Rows.Count > 0 Then
            ' Nothing is returned when the Quasator entry has no stored document.
            Return CType(dt.Rows(0)("DOKUMENT_FILE"), Byte())
        End If
        dt = Nothing
        Return Nothing
    End Function

    Private Function QuasatorDocument_Get(ByVal pIdT_Quasator As Integer) As DataTable
        ' Rows with a NULL DOKUMENT_FILE are skipped, so an inserted but never filled record
        ' counts as no document; TOP 1 picks a single row.
        Return C_Data.Table("SELECT TOP 1 D.ID ,D.DOKUMENT, D.DOKUMENT_FILE FROM T_QUASATOR_DOKUMENTE D" _
                            & " WHERE D.DOKUMENT_FILE IS NOT NULL AND  D.ID_T_QUASATOR =0" & pIdT_Quasator)
    End Function
#End Region

    Private Sub InitGMap()
        ' The overlays are cleared before the two named overlays are added, so repeated setup
        ' leaves only GEM and WO on the map.
        MapControl.Overlays.Clear()

        goGEM = New GMapOverlay("GEM")
        goWO = New GMapOverlay("WO")

        MapControl.Overlays.Add(goGEM)
        MapControl.Overlays.Add(goWO)

        ' lade GMapProvider aus Datenbank
        Dim strMapProvider As String = ""
        Dim dtBenutzer As DataTable = C_Data.Table("midetor_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        ' With no user row the provider name stays empty and is passed to SetMapProvider as it is.
        If dtBenutzer.Rows.Count <> 0 Then strMapProvider = dtBenutzer.Rows(0)("GMAP_PROVIDER").ToString
        dtBenutzer = Nothing

        ' The provider and layer lists are loaded before access mode and provider are set, so the
        ' user's stored provider can be picked from them.
        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())

        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strMapProvider)

        MapControl.Position = C_Map.GetDefaultPosition()

        MapControl.CanDragMap = True ' Karte veschieben erlaubt
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()

        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf Map_TooltipVisibilityChanged
        ' A provider change in the map control is saved as the user's provider through
        ' C_Map.SetUserMapProvider.
        AddHandler ucMap.Map_ProviderChanged, Function(map) C_Map.SetUserMapProvider(map)

    End Sub

    ''' <summary>The user's choice to show the markers' tooltips always is stored for the next map.</summary>
    Private Sub Map_TooltipVisibilityChanged(ByVal isAlwaysVisible As Boolean)
        ' The choice is passed straight to C_Map.SetTooltipVisibility, the same place InitGMap
        ' reads the setting from through GetTooltipVisibility.
        C_Map.SetTooltipVisibility(isAlwaysVisible)
    End Sub
End Class
