' Saves and restores per-user window and control layouts for DevExpress forms and user controls,
' keeping them as JSON blobs in the POSITION table keyed by user ID and object name. On save,
' SaveControlStateInfo walks the control tree and collects a flat list of state entries for
' splitters, grids, tree lists, tab controls and ucHelp controls, which SerializeStateInfoObject
' turns into UTF-8 JSON. On load, DeserializeByteArrayToForm rebuilds that list and each entry is
' matched back to a control by its Name. Form positions are rescaled to the current primary
' screen, and SplitContainerControl positions are kept in ten-thousandths of the parent size.
' Grids named in the caller's GridControl array also carry a full layout stream, which GVLoad
' restores; ribbon quick-access toolbars go into a separate column, and default layouts in
' POSITION_DEFAULT can be exchanged with a directory of XML files.
Imports System.IO
Imports System.Xml.Serialization
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.Utils
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports System.Text
Imports Microsoft.Data.SqlClient
Imports ObraBex
Imports ValvaLia
Imports DorlaVex
Imports CyvaTra
Imports DevExpress.XtraGrid.Columns

' Klasse zum Laden und Speichern der Selbst ausgerichteten Layouts
Public Class Layoutmanager
	''' <summary>
	''' Only the saved top-left corner is tested, unscaled, against each screen's working area. A
	''' window whose corner lies on any monitor counts as visible even if most of it is off-screen,
	''' and an empty screen list gives False.
	''' </summary>
	Private Shared Function IsOnScreen(pInfo As FormStateInfo) As Boolean
		Dim screens() As Screen = Screen.AllScreens
		For Each scrn In screens
			' Punkt der gespeicherten Position der Form
			Dim formRectangle = New Point(pInfo.Location.X, pInfo.Location.Y)
			' Prüfen, ob dieser Punkt im Arbeitsbereich des Bildschirms liegt
			If scrn.WorkingArea.Contains(formRectangle) Then
				Return True
			End If
		Next scrn

		Return False
	End Function
#Region "DevExpress"

	''' <summary>
	''' Convenience overload that looks up the layout under the form's own Name.
	''' </summary>
	Public Function LoadFormDX(ByRef pXtraFormByRef As XtraForm, ByRef pGCbyRef() As GridControl) As Object
		Return LoadFormDX(pXtraFormByRef, pXtraFormByRef.Name, pGCbyRef)
	End Function

	''' <summary>
	''' Restores a form from the caller's POSITION row in this order: window state, position, ribbon
	''' toolbar, size, then every saved child entry. Returns a boxed Boolean that is True only when
	''' a stored layout was found and applied without an exception. Any exception ends the restore
	''' with False and keeps whatever was already applied; without a stored layout the form is
	''' centred instead.
	''' </summary>
	Public Function LoadFormDX(ByRef pXtraFormByRef As XtraForm, pFormName As String, ByRef gc() As GridControl) As Object
		Dim success As Object = False
		Dim myBool As Boolean = False
		Dim lWindowIsOnScreen As Boolean = False

		' Layout der Form und ihrer Childs herstellen
		Try
			' The name is matched with LIKE after doubling single quotes, so % and _ inside it act
			' as wildcards. A missing blob gives Nothing and leads straight to centring the form.
			Dim formStateAsByteArray() As Byte = C_Data.VarBinaryValue(String.Format("Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(pFormName, "'", "''")))
			' Unreadable JSON deserializes to Nothing and is handled the same way as a missing
			' row.
			Dim formInfo As FormStateInfo = If(IsNothing(formStateAsByteArray), Nothing, DeserializeByteArrayToForm(formStateAsByteArray))
			If Not IsNothing(formInfo) Then
				If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then
				End If
				 ' Fenster auf urspründliche Größe stellen

				pXtraFormByRef.WindowState = formInfo.WindowState
				' The saved point is scaled by the ratio of current to saved primary screen size:
				' a Y of 540 saved on a 1080-pixel-high screen becomes 720 on a 1440-pixel one. A
				' saved bounds dimension of zero falls back to the current size, which leaves that
				' coordinate unchanged.
				If IsOnScreen(formInfo) Then
					Dim lCalculatedTop As Double = Screen.PrimaryScreen.Bounds.Height * formInfo.Location.Y
					pXtraFormByRef.Top = CInt(lCalculatedTop / If(formInfo.PrimaryScreenBounds.Height <> 0, formInfo.PrimaryScreenBounds.Height, Screen.PrimaryScreen.Bounds.Height))
					Dim lCalculatedLeft As Double = Screen.PrimaryScreen.Bounds.Width * formInfo.Location.X
					pXtraFormByRef.Left = CInt(lCalculatedLeft / If(formInfo.PrimaryScreenBounds.Width <> 0, formInfo.PrimaryScreenBounds.Width, Screen.PrimaryScreen.Bounds.Width))
				Else
					pXtraFormByRef.StartPosition = FormStartPosition.CenterScreen
				End If


				' Layout der Ribbontoolbar herstellen
				Select Case Application.ProductName
					Case "WinforstPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB", "WfpMaplex", "ObneZoHBF"
						If C_SharedData.ID_User <> 0 Then
							' The toolbar blob lives in its own column of the same row, and
							' Rows(0) expects that row to exist. Only the first top-level control
							' whose type name is RibbonControl is restored.
							Dim row As DataTable = C_Data.Table(String.Format("Select RIBBON_QUICK_ICON FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(pFormName, "'", "''")))
							If Not IsDBNull(row.Rows(0)("RIBBON_QUICK_ICON")) Then
								For i As Integer = 0 To pXtraFormByRef.Controls.Count - 1
									If pXtraFormByRef.Controls(i).GetType().Name = "RibbonControl" Then
										RibbonToolbar_Load(DirectCast(pXtraFormByRef.Controls(i), Ribbon.RibbonControl), CType(row.Rows(0)("RIBBON_QUICK_ICON"), Byte()))
										Exit For
									End If
								Next
							End If
							row = Nothing
						End If
				End Select
				' Size is applied only in the normal state and only for Sizable or FixedDialog
				' borders, so maximized and other fixed-border windows keep their own dimensions.
				If pXtraFormByRef.WindowState = FormWindowState.Normal AndAlso (pXtraFormByRef.FormBorderStyle = FormBorderStyle.Sizable Or pXtraFormByRef.FormBorderStyle = FormBorderStyle.FixedDialog) Then
					pXtraFormByRef.Width = formInfo.Size.Width
					pXtraFormByRef.Height = formInfo.Size.Height

				End If

				' Layout der Form und ihrer Childs herstellen, wobei die im Namen "Skript"
				' referenzierte Funktion oder der Name im Skript vergebene Skriptname
				' verwendet wird.

				' Besondere Aufgabenstellung: Reihenfolge in der sich die Childs aufbauen kann geändert sein. 
				' Es wird hier in der Layoutinfo zu einer Form nach dem Namen der Child gesucht
				For Each i In formInfo.ChildControlInfos
					'__________________________________________________
					'Nur wenn die Child oder ihre Childs vorwiegend GridViews sind
					Dim lGefunden As Boolean = False
					' Saved entries are looked up by name because the order in which children are
					' built may differ from save time. An entry naming a grid in the caller's
					' array gets both the width pass and the full GVLoad layout; Views(0) is cast
					' to GridView, so such a grid's first view must be one.
					For ii As Integer = 0 To UBound(gc)
						If i.UniqueName = gc(ii).Name Then
							LoadControlStateInfo(gc(ii), i)
							GVLoad(i, CType(gc(ii).Views(0), GridView))
							lGefunden = True
						End If
					Next

					' Any other entry is offered to every top-level control, and
					' LoadControlStateInfo descends until it meets a control with the entry's
					' name.
					If Not lGefunden Then
						For ii As Integer = 0 To pXtraFormByRef.Controls.Count - 1
							LoadControlStateInfo(pXtraFormByRef.Controls(ii), i)
						Next
					End If
				Next

				myBool = True
			Else
				' No stored layout: the form opens centred with its current size.
				pXtraFormByRef.StartPosition = FormStartPosition.CenterScreen
			End If
		Catch ex As Exception
			' Keine File fonden bzw. das File ist defekt
		End Try

		Return myBool
	End Function

	''' <summary>
	''' Replaces the ribbon's quick-access toolbar with the layout held in pByteConfig and then
	''' applies ribbon style settings, either from USERS_LAYOUT or from shared settings.
	''' </summary>
	Protected Friend Sub RibbonToolbar_Load(pRC As Ribbon.RibbonControl, pByteConfig As Byte())
		' Clearing first means a blob that fails to restore leaves the toolbar empty, because that
		' exception is ignored below.
		pRC.Toolbar?.ItemLinks?.Clear()
		' BeginInit and EndInit are called as a pair, and only when the Debug key of the ini XML
		' file is 1.
		Dim lDebug As Boolean = C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1"
		Dim lMS As New MemoryStream(pByteConfig)
		If lDebug Then
			pRC.BeginInit()
		End If
		Try
			lMS = New MemoryStream(pByteConfig)
			lMS.Seek(0, SeekOrigin.Begin)
			pRC.Toolbar.RestoreLayoutFromStream(lMS)
		Catch ex As Exception
		End Try

		' For this one product name the ribbon settings come from the user's USERS_LAYOUT row; for
		' all others they come from the shared RibbStyle and RibbShowExpButton values.
		If Application.ProductName = "WinforstPro NG" Then
			pRC.ShowExpandCollapseButton = DefaultBoolean.True
			Dim layoutTable As DataTable = C_Data.Table("SELECT RIBBON_STYLE , RIBBON_CMD_LAYOUT, RIBBON_MINIMIZED, RIBBON_QUICK_LOCATION FROM USERS_LAYOUT WHERE ID_USERS=0" & C_SharedData.ID_User)
			If layoutTable.Rows.Count > 0 Then
				If layoutTable.Rows(0)("RIBBON_STYLE").ToString <> "" Then
					' The stored text is compared with the names of the enum values, so an unknown
					' or misspelled text leaves the current value unchanged; command layout and
					' toolbar location below work the same way.
					For Each ribbonStyle As Ribbon.RibbonControlStyle In [Enum].GetValues(GetType(Ribbon.RibbonControlStyle))
						If ribbonStyle.ToString = layoutTable.Rows(0)("RIBBON_STYLE").ToString Then
							pRC.RibbonStyle = ribbonStyle
							Exit For
						End If
					Next
				End If
				If layoutTable.Rows(0)("RIBBON_CMD_LAYOUT").ToString <> "" Then
					For Each cmdLayout As Ribbon.CommandLayout In [Enum].GetValues(GetType(Ribbon.CommandLayout))
						If cmdLayout.ToString = layoutTable.Rows(0)("RIBBON_CMD_LAYOUT").ToString Then
							pRC.CommandLayout = cmdLayout
							Exit For
						End If
					Next
				End If
				If layoutTable.Rows(0)("RIBBON_QUICK_LOCATION").ToString <> "" Then
					For Each quickLocation As Ribbon.RibbonQuickAccessToolbarLocation In [Enum].GetValues(GetType(Ribbon.RibbonQuickAccessToolbarLocation))
						If quickLocation.ToString = layoutTable.Rows(0)("RIBBON_QUICK_LOCATION").ToString Then
							pRC.ToolbarLocation = quickLocation
							Exit For
						End If
					Next
				End If
				' A DBNull in RIBBON_MINIMIZED makes CBool throw, and this method has no handler
				' around it.
				pRC.Minimized = CBool(layoutTable.Rows(0)("RIBBON_MINIMIZED"))
			End If
			layoutTable = Nothing
		Else
			' The setting is compared in upper case, so "office2019" selects Office2019; an empty
			' or unlisted value selects Office2013.
			Select Case UCase(C_SharedData.RibbStyle)
				Case "DEFAULT"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.Default
				Case "OFFICE2007"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.Office2007
				Case "OFFICE2010"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.Office2010
				Case "MACOFFICE"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.MacOffice
				Case "TABLETOFFICE"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.TabletOffice
				Case "OFFICEUNIVERSAL"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.OfficeUniversal
				Case "OFFICE2019"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.Office2019
				Case "OFFICE365"
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.Office365
				Case Else
					pRC.RibbonStyle = Ribbon.RibbonControlStyle.Office2013
			End Select
			pRC.ShowExpandCollapseButton = If(C_SharedData.RibbShowExpButton, DefaultBoolean.True, DefaultBoolean.False)
		End If

		If lDebug Then
			pRC.EndInit()
		End If
	End Sub

	''' <summary>
	''' Writes the quick-access toolbar layout into RIBBON_QUICK_ICON of the caller's POSITION row
	''' for pFormName, compared with = rather than LIKE. When no row exists yet, one is inserted
	''' through wfp_POSITION_INS with VALUE_OBJECT passed as Nothing, so the UPDATE below has a row
	''' to change.
	''' </summary>
	Protected Friend Sub RibbonToolbar_Save(pRC As Ribbon.RibbonControl, pFormName As String)
		If C_Data.Table(String.Format("SELECT ID  FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT = '{1}'", C_SharedData.ID_User, Replace(pFormName, "'", "''"))).Rows.Count = 0 Then
			C_Data.ExecuteSQL("wfp_POSITION_INS",
					C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
					C_Data.ParBindNVarCh("NAME_OBJECT", 100, pFormName),
					C_Data.ParBindVarBinary("VALUE_OBJECT", Nothing))
		End If
		Dim toolbarStream As New MemoryStream()
		' The toolbar is written to one stream, rewound and copied into a second one, whose bytes
		' become the binary parameter.
		pRC.Toolbar.SaveLayoutToStream(toolbarStream)
		toolbarStream.Seek(0, SeekOrigin.Begin)
		Dim copyStream As New MemoryStream()
		toolbarStream.CopyTo(copyStream)
		C_Data.ExecuteSQL(String.Format("UPDATE POSITION SET RIBBON_QUICK_ICON = @p1  WHERE ID_USERS = {0} AND NAME_OBJECT = '{1}'", C_SharedData.ID_User, Replace(pFormName, "'", "''")),
				C_Data.ParBindVarBinary("@p1", copyStream.ToArray()))
	End Sub

	''' <summary>
	''' Der Zustand wird ToLayout der Form und ihrer Childs gebracht, wobei die im Namen "Skript"
	''' referenzierte Funktion verwendet wird. 
	''' </summary>
	''' <param name="pControlByRef"></param>
	''' <param name="pInfo"></param>
	''' <remarks></remarks>
	Private Sub LoadControlStateInfo(ByRef pControlByRef As Control, ByRef pInfo As ControlStateInfo)
		' Controls, die default-mäßig nicht resized oder verschoben werden sollen, werden auch hier nicht berücksichtigt.
		If TypeOf pControlByRef Is DataGridView OrElse TypeOf pControlByRef Is SplitContainerControl OrElse TypeOf pControlByRef Is ObraBex.ucHelp OrElse TypeOf pControlByRef Is GridControl OrElse TypeOf pControlByRef Is TreeList OrElse TypeOf pControlByRef Is XtraTabControl Then
			' Applies one saved entry to the tree rooted at pControlByRef. Only controls of the
			' six handled types are compared by Name; a handled control with another name, or a
			' control of any other type, passes the search on to its children. Each control with
			' that name reached by the walk receives the state, a matching control's own children
			' are not searched further, and a matching DataGridView is left unchanged.
			If pInfo.UniqueName <> pControlByRef.Name Then
				If pControlByRef.HasChildren Then
					' Gehe eine Ebene hinunter, um weitere Kinder zu finden 
					For Each ctrl As Control In pControlByRef.Controls
						LoadControlStateInfo(ctrl, pInfo)
					Next ctrl 'Suchen in den Kindern
				End If
			ElseIf TypeOf pControlByRef Is SplitContainerControl Then
				Dim sContainer As SplitContainerControl = DirectCast(pControlByRef, SplitContainerControl)
				' A fixed splitter is left alone. Otherwise the parent first gets its saved size,
				' skipped when that size is 0 x 0, and Distance, stored in ten-thousandths of the
				' parent's width or height, is converted back: Distance 2500 with a parent 1600
				' wide gives position 400.
				If Not sContainer.IsSplitterFixed Then
					' Position des Splitters ist fest, also auch nicht ændern
					If CType(pInfo, SplitterContainerStateInfo).SplitterParentSize <> Nothing Then
						pControlByRef.Parent.Size = CType(pInfo, SplitterContainerStateInfo).SplitterParentSize
					End If
					If sContainer.Horizontal Then
						' Horizontaler Split, die y-Koordinate wurde als prozentualer Abstand berechnet
						Dim splitterPosition As Integer = CInt(CType(pInfo, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Width / 10000)
						sContainer.SplitterPosition = splitterPosition
					Else
						' Ansonsten vertikaler Split
						Dim splitterPosition As Integer = CInt(CType(pInfo, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Height / 10000)
						sContainer.SplitterPosition = splitterPosition
					End If
				End If
			ElseIf TypeOf pControlByRef Is ucHelp Then
				CType(pControlByRef, ucHelp).ValueModel = CType(pInfo, UcHelpStateInfo).ValueModel

			ElseIf TypeOf pControlByRef Is TreeList Then
				Dim treeInfo As TreeListStateInfo = DirectCast(pInfo, TreeListStateInfo)
				' Columns are visited in saved visible order and looked up by the stored name, and
				' names the tree no longer has are skipped. Sorting is set only for columns saved
				' with a non-zero sort order; all others keep their current sorting.
				If treeInfo.Columns.Count > 0 Then
					Dim myList As List(Of ColumnStateInfo) = treeInfo.Columns.OrderBy(Function(o) o.ColIndex).ToList
					Dim treeList As TreeList = CType(pControlByRef, TreeList)
					For colIndex As Integer = 0 To myList.Count - 1
						If treeList.Columns(myList(colIndex).ColName) IsNot Nothing Then
							With treeList.Columns(myList(colIndex).ColName)
								.Width = myList(colIndex).ColWidth
								.VisibleIndex = myList(colIndex).ColIndex
								If myList(colIndex).ColSortOrder <> 0 Then
									.SortIndex = myList(colIndex).ColSortIndex
									.SortOrder = CType(myList(colIndex).ColSortOrder, SortOrder)
								End If
							End With
						End If
					Next
				End If
			ElseIf TypeOf pControlByRef Is GridControl Then
				' Widths are restored by position, not by name: the j-th saved width goes to the
				' j-th column, and columns beyond the saved count keep their width. Banded views
				' go through SetColumnWidth, while layout, tile, card and items views get no
				' widths.
				If DirectCast(pControlByRef, GridControl).Views(0).GetType.Name = "AdvBandedGridView" Then
					Dim gridView As AdvBandedGridView = DirectCast(DirectCast(pControlByRef, GridControl).Views(0), AdvBandedGridView)
					For j = 0 To DirectCast(gridView, BandedGridView).Columns.Count - 1
						If j < CType(pInfo, GridViewStateInfo).ColumnWidths.Count Then
							gridView.SetColumnWidth(DirectCast(gridView, BandedGridView).Columns(j), CType(pInfo, GridViewStateInfo).ColumnWidths(j))
						End If
					Next

				ElseIf DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" _
					AndAlso DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "CardView" AndAlso Not TypeOf DirectCast(pControlByRef, GridControl).Views(0) Is DevExpress.XtraGrid.Views.Items.ItemsView Then
					Dim gridView As GridView = DirectCast(DirectCast(pControlByRef, GridControl).Views(0), GridView)
					For j = 0 To gridView.Columns.Count - 1
						If j < CType(pInfo, GridViewStateInfo).ColumnWidths.Count Then
							gridView.Columns(j).Width = CType(pInfo, GridViewStateInfo).ColumnWidths(j)
						End If
					Next

				End If
			ElseIf TypeOf pControlByRef Is XtraTabControl Then
				CType(pControlByRef, XtraTabControl).HeaderOrientation = CType(pInfo, XtraTabStateInfo).HeaderOrientation

			End If
		Else
			' A control of an unhandled type is never restored itself; only its children are
			' searched.
			If pControlByRef.HasChildren Then
				' Gehe eine Ebene hinunter, um weitere Kinder zu finden 
				For Each ctrl As Control In pControlByRef.Controls
					LoadControlStateInfo(ctrl, pInfo)
				Next ctrl 'Suchen in den Kindern

			End If
		End If

	End Sub
	''' <summary>
	''' Sets pIstByRef to True when any leaf control in the collection tree has the type name
	''' GMapControl. Only controls without children are tested, and the flag is never reset, so the
	''' caller must pass it in as False.
	''' </summary>
	Private Shared Sub IsGmap(ByRef pControlCollectionByRef As Control.ControlCollection, ByRef pIstByRef As Boolean)
		For ii As Integer = 0 To pControlCollectionByRef.Count - 1
			If pControlCollectionByRef(ii).Controls.Count = 0 Then
				If pControlCollectionByRef(ii).GetType().Name = "GMapControl" Then
					pIstByRef = True
				End If
			Else
				IsGmap(pControlCollectionByRef(ii).Controls, pIstByRef)
			End If
		Next
	End Sub

	''' <summary>
	''' Derzeit werden nur Breite und Reihenfolge gespeichert
	''' </summary>
	''' <param name="pInfoByRef"></param>
	''' <param name="pGVbyRef"></param>
	''' <remarks></remarks>
	Public Shared Sub GVLoad(ByRef pInfoByRef As ControlStateInfo, ByRef pGVbyRef As GridView)
		' Restores a grid view from the full layout stream of a GridViewStateInfo while keeping
		' the captions, AllowMove settings and numeric display formats set in code. Before the
		' restore, each column's FieldName, Caption, Visible, AllowMove and numeric format are
		' stored as one array in alSummary, because RestoreLayoutFromStream overwrites them;
		' caption, AllowMove and format are put back afterwards.
		Dim alSummary As New ArrayList
		' Zunächst in einer Arraylist die Captions der Spalten weiterspeichern, da das Laden des Layouts das ändert
		For jj As Integer = 0 To pGVbyRef.Columns.Count - 1
			Dim myFormat As String = ""
			' Only numeric formats are kept; an empty string in the last slot means no format is
			' reapplied.
			If pGVbyRef.Columns(jj).DisplayFormat.FormatType = FormatType.Numeric Then
				myFormat = pGVbyRef.Columns(jj).DisplayFormat.FormatString
			End If
			alSummary.Add({pGVbyRef.Columns(jj).FieldName, pGVbyRef.Columns(jj).Caption,
					   pGVbyRef.Columns(jj).Visible, pGVbyRef.Columns(jj).OptionsColumn.AllowMove, myFormat})
		Next


		Try
			' The cast throws for an entry that is not a GridViewStateInfo, which lands in the
			' reset branch. Setting Position to 0 makes the stream read from its start regardless
			' of earlier use.
			If Not IsNothing(CType(pInfoByRef, GridViewStateInfo).ms) Then
				Dim lMS As MemoryStream = CType(pInfoByRef, GridViewStateInfo).ms
				lMS.Position = 0
				pGVbyRef.RestoreLayoutFromStream(lMS)
			End If
		Catch ex As Exception
			' A layout that fails to restore leaves the view in a neutral state: grouping,
			' filters, sorting, selection, errors and summaries are cleared, each column is
			' best-fitted, and auto width is switched off so the fitted widths hold.
			pGVbyRef.ClearGrouping()
			pGVbyRef.ClearColumnsFilter()
			pGVbyRef.ClearSorting()
			pGVbyRef.ClearSelection()
			pGVbyRef.ClearColumnErrors()
			pGVbyRef.ClearDocument()
			pGVbyRef.GroupSummary.Clear()
			For clm As Integer = 0 To pGVbyRef.Columns.Count - 1
				pGVbyRef.Columns(clm).Summary.Clear()
				pGVbyRef.Columns(clm).BestFit()
			Next
			pGVbyRef.OptionsView.ColumnAutoWidth = False
		End Try

		' Rücksetzen der Captions
		For clm As Integer = 0 To pGVbyRef.Columns.Count - 1
			For cm As Integer = 0 To alSummary.Count - 1
				If pGVbyRef.Columns(clm).FieldName = alSummary(cm)(0) Then
					pGVbyRef.Columns(clm).Caption = alSummary(cm)(1)
					pGVbyRef.Columns(clm).OptionsColumn.AllowMove = alSummary(cm)(3)
					If alSummary(cm)(4) <> "" Then
						pGVbyRef.Columns(clm).DisplayFormat.FormatType = FormatType.Numeric
						pGVbyRef.Columns(clm).DisplayFormat.FormatString = alSummary(cm)(4)
					End If
					Exit For
				End If
			Next
		Next
		pGVbyRef.MoveBy(0)
	End Sub
	''' <summary>
	''' Layout einer UserControl laden
	''' </summary>
	''' <param name="pUctByRef">UserControl</param>
	''' <param name="pName">Der Name, unter dem der Zustand der Grid-Form gespeichert ist</param>
	''' <param name="pGCByRef">Array of GridControl</param>
	Public Function LoadUctDX(ByRef pUctByRef As XtraUserControl, pName As String, ByRef pGCByRef() As GridControl) As Boolean
		Dim success As Boolean = False

		Try
			Dim formStateInfoTable As DataTable
			Dim formInfo As FormStateInfo

			' An empty pName falls back to the control's Name. The result is True only when a row
			' was found and every entry was applied. A DBNull blob, unreadable JSON (deserialized
			' to Nothing) or any exception while applying ends the attempt with False and keeps
			' the entries already applied.
			formStateInfoTable = C_Data.Table(String.Format("Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(If(pName = "", pUctByRef.Name, pName), "'", "''")))
			If formStateInfoTable IsNot Nothing AndAlso formStateInfoTable.Rows.Count > 0 Then
				Dim formStateByteArray As Byte() = CType(formStateInfoTable.Rows(0).Item(0), Byte())

				formInfo = DeserializeByteArrayToForm(formStateByteArray)

				' Layout der Form und ihrer Childs herstellen, wobei die im Namen "Skript"
				' referenzierte Funktion oder der Name im Skript vergebene Skriptname
				' verwendet wird.

				' Besondere Aufgabenstellung: Reihenfolge in der sich die Childs aufbauen kann geändert sein. 
				' Es wird hier in der Layoutinfo zu einer Form nach dem Namen der Child gesucht
				For i = 0 To formInfo.ChildControlInfos.Count - 1
					' Unlike LoadFormDX, each entry is located over the whole subtree by name, and
					' only grids in pGCByRef receive the full layout stream.
					LoadUserControlStateInfo(pUctByRef, formInfo.ChildControlInfos(i), pGCByRef)
				Next
				success = True
			End If
		Catch ex As Exception
			' erzeugt keine Layout, wenn
			' kein File gefunden wird bzw. defekt ist 
		End Try
		Return success
	End Function

	Private Sub LoadUserControlStateInfo(ByRef pXucByRef As XtraUserControl, ByRef pInfo As ControlStateInfo, ByRef pGCByRef() As GridControl)

		' Suche nach dem Control
		Dim ctrls() As Control
		' Find with searchAllChildren True returns matches at any depth; only the first is
		' restored, and a name that no longer exists is ignored.
		ctrls = pXucByRef.Controls.Find(pInfo.UniqueName, True)
		If ctrls.Length > 0 Then
			LoadControlStateInfoCtr1(ctrls(0), pInfo, pGCByRef)
		End If


	End Sub

	''' <summary>
	''' Der Zustand wird ToLayout der Form und ihrer Childs gebracht, wobei die im Namen "Skript"
	''' referenzierte Funktion verwendet wird. 
	''' </summary>
	''' <param name="pControlByRef"></param>
	''' <param name="pInfoByRef"></param> 
	Private Sub LoadControlStateInfoCtr1(ByRef pControlByRef As Control, ByRef pInfoByRef As ControlStateInfo, ByRef pGCbyRef() As GridControl)
		' Applies an entry to a control already found by name, branching on the control's runtime
		' type, and leaves controls of any other type unchanged. A DataGridView gets widths by
		' column position, and only when the entry is a GridViewStateInfo.
		If TypeOf pControlByRef Is DataGridView AndAlso TypeOf pInfoByRef Is GridViewStateInfo Then
			For jj As Integer = 0 To CType(pControlByRef, DataGridView).Columns.Count - 1
				If jj < CType(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then
					CType(pControlByRef, DataGridView).Columns(jj).Width = CType(pInfoByRef, GridViewStateInfo).ColumnWidths(jj)
				End If
			Next

		ElseIf TypeOf pControlByRef Is SplitContainer Then
			Dim sContainer As SplitContainer = DirectCast(pControlByRef, SplitContainer)
			' For a WinForms SplitContainer, Distance is read as pixels and scaled by the ratio of
			' current to saved primary screen height or width: 300 saved on a 1080-pixel-high
			' screen becomes 400 on a 1440-pixel one. A saved dimension of zero leaves the value
			' unscaled.
			If Not sContainer.IsSplitterFixed Then
				' Position des Splitters ist fest, also auch nicht ændern
				If sContainer.Orientation = Orientation.Horizontal Then
					' Horizontaler Split, die y-Koordinate wurde als prozentualer Abstand berechnet
					sContainer.SplitterDistance = CInt((CType(pInfoByRef, SplitterContainerStateInfo).Distance * Screen.PrimaryScreen.Bounds.Height) / If(pInfoByRef.PrimaryScreenBounds.Height <> 0, pInfoByRef.PrimaryScreenBounds.Height, Screen.PrimaryScreen.Bounds.Height))
				Else
					' Ansonsten vertikaler Split
					sContainer.SplitterDistance = CInt((CType(pInfoByRef, SplitterContainerStateInfo).Distance * Screen.PrimaryScreen.Bounds.Width) / If(pInfoByRef.PrimaryScreenBounds.Width <> 0, pInfoByRef.PrimaryScreenBounds.Width, Screen.PrimaryScreen.Bounds.Width))
				End If
			End If

		ElseIf TypeOf pControlByRef Is SplitContainerControl Then
			Dim sContainer As SplitContainerControl = DirectCast(pControlByRef, SplitContainerControl)
			' Same ten-thousandths scheme as in LoadControlStateInfo, applied after the parent
			' gets its saved size, which is skipped when that size is 0 x 0.
			If Not sContainer.IsSplitterFixed Then
				' Position des Splitters ist fest, also auch nicht ændern

				If CType(pInfoByRef, SplitterContainerStateInfo).SplitterParentSize <> Nothing Then
					pControlByRef.Parent.Size = CType(pInfoByRef, SplitterContainerStateInfo).SplitterParentSize
				End If
				If sContainer.Horizontal Then
					' Horizontaler Split, die y-Koordinate wurde als prozentualer Abstand berechnet
					Dim splitterPosition As Integer = CInt(CType(pInfoByRef, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Width / 10000)
					sContainer.SplitterPosition = splitterPosition
				Else
					' Ansonsten vertikaler Split
					Dim splitterPosition As Integer = CInt(CType(pInfoByRef, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Height / 10000)
					sContainer.SplitterPosition = splitterPosition
				End If
			End If

		ElseIf TypeOf pControlByRef Is UcHelp Then
			CType(pControlByRef, UcHelp).ValueModel = CType(pInfoByRef, UcHelpStateInfo).ValueModel

		ElseIf TypeOf pControlByRef Is GridControl Then
			' Positional widths are set first, and GVLoad runs afterwards only for grids in
			' pGCbyRef, so a restored full layout has the last word on widths. Grids outside the
			' array get only the positional widths.
			Dim correspondingGVExists As Boolean = False
			If DirectCast(pControlByRef, GridControl).Views(0).GetType.Name = "AdvBandedGridView" Then
				correspondingGVExists = True
				Dim gridView As AdvBandedGridView = DirectCast(DirectCast(pControlByRef, GridControl).Views(0), AdvBandedGridView)
				For j = 0 To gridView.Columns.Count - 1
					If j < CType(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then
						gridView.SetColumnWidth(gridView.Columns(j), CType(pInfoByRef, GridViewStateInfo).ColumnWidths(j))
					End If
				Next

				For ii As Integer = 0 To pGCbyRef.Length - 1
					If DirectCast(pControlByRef, GridControl).Name = pGCbyRef(ii).Name Then
						GVLoad(pInfoByRef, DirectCast(DirectCast(pControlByRef, GridControl).Views(0), GridView))
						Exit For
					End If
				Next

			ElseIf DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" _
				AndAlso DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "CardView" AndAlso Not TypeOf DirectCast(pControlByRef, GridControl).Views(0) Is DevExpress.XtraGrid.Views.Items.ItemsView Then
				correspondingGVExists = True
				Dim gridView As GridView = DirectCast(DirectCast(pControlByRef, GridControl).Views(0), GridView)
				For j = 0 To gridView.Columns.Count - 1
					If j < CType(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then
						gridView.Columns(j).Width = CType(pInfoByRef, GridViewStateInfo).ColumnWidths(j)
					End If
				Next

				If correspondingGVExists Then
					For ii As Integer = 0 To pGCbyRef.Length - 1
						If DirectCast(pControlByRef, GridControl).Name = pGCbyRef(ii).Name Then
							GVLoad(pInfoByRef, DirectCast(DirectCast(pControlByRef, GridControl).Views(0), GridView))
							Exit For
						End If
					Next
				End If

			End If

		End If

	End Sub

	''' <summary>
	''' Zustand der Form und ihrer Childs werden in Array erfasst.
	''' </summary>
	Public Sub SaveFormDX(ByRef pXformByRef As XtraForm, ByRef pGCbyRef() As GridControl)
		' Convenience overload that saves under the form's own Name.
		SaveFormDX(pXformByRef, pXformByRef.Name, pGCbyRef)
	End Sub

	Public Sub SaveFormDX(ByRef pXformByRef As XtraForm, pFormName As String, ByRef pGCbyRef() As GridControl)

		' Nothing is saved while the window is minimized, so the stored position and size always
		' come from a normal or maximized window.
		If pXformByRef.WindowState <> FormWindowState.Minimized Then
			' The current primary screen bounds are stored so that loading can rescale positions
			' on a screen of another size.
			Dim formInfo As New FormStateInfo With {.UniqueName = pFormName, .Location = pXformByRef.Location, .Size = pXformByRef.Size, .WindowState = pXformByRef.WindowState, .TypeName = pXformByRef.GetType().ToString(), .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds}
			For i As Integer = 0 To pXformByRef.Controls.Count - 1
				' Kinder werden entweder eBene tiefer verlagert, weil das Control erfasst wird oder nicht
				SaveControlStateInfo(pXformByRef.Controls(i), formInfo, pGCbyRef)
			Next

			' The layout row is written before the ribbon toolbar. Both reach the database only
			' for a non-zero user ID.
			SaveFormStateInfoToDatabase(formInfo)

			Select Case Application.ProductName
				Case "WinforstPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB", "WfpMaplex", "ObneZoHBF"
					If C_SharedData.ID_User <> 0 Then
						For i As Integer = 0 To pXformByRef.Controls.Count - 1
							If pXformByRef.Controls(i).GetType().Name = "RibbonControl" Then
								RibbonToolbar_Save(DirectCast(pXformByRef.Controls(i), Ribbon.RibbonControl), formInfo.UniqueName)
								Exit For
							End If
						Next
					End If
			End Select
			' For a form whose direct base type is named RibbonForm, widget documents are disposed
			' only after the layout has been captured. dispProc replaces docManager with the
			' manager of the last widget document it meets, and that manager is disposed here.
			If pXformByRef.GetType.BaseType.Name = "RibbonForm" Then
				Dim docManager As New DocumentManager
				dispProc(pXformByRef.Controls, docManager)
				If Not IsNothing(docManager) Then
					docManager.Dispose()
				End If

			End If
		End If

	End Sub

	''' <summary>
	''' Walks the control tree and disposes the document of each WidgetContainer, together with its
	''' maximized control if there is one. The loop runs from the last index down so that entries
	''' removed by disposal do not shift the ones still to visit. An exception stops the walk at the
	''' level where it occurs; nested calls catch their own.
	''' </summary>
	Private Sub dispProc(pCtrls As Control.ControlCollection, ByRef pDocManagerByRef As DocumentManager)
		Try
			For i = pCtrls.Count - 1 To 0 Step -1

				Select Case pCtrls.Item(i).GetType.Name
					Case "WidgetContainer"
						Dim widgetContainer As WidgetContainer = DirectCast(pCtrls.Item(i), WidgetContainer)
						Dim widgetDocument As Document = widgetContainer.Document
						If widgetDocument.MaximizedControl IsNot Nothing Then
							widgetDocument.MaximizedControl.Dispose()
						End If
						pDocManagerByRef = widgetDocument.Manager
						widgetDocument.Dispose()
					Case Else
						If pCtrls.Item(i).Controls.Count <> 0 Then
							dispProc(pCtrls.Item(i).Controls, pDocManagerByRef)
						End If
				End Select

			Next
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Saves a user control like SaveFormDX, but always with WindowState Normal and without ribbon
	''' handling; an empty pName falls back to the control's Name.
	''' </summary>
	Public Sub SaveUctDX(ByRef pUcByRef As XtraUserControl, pName As String, ByRef pGCbyRef() As GridControl)
		' Zustand der Form und ihrer Childs werden in Array erfasst

		Dim formInfo As New FormStateInfo With {.UniqueName = If(pName = "", pUcByRef.Name, pName), .Location = pUcByRef.Location, .Size = pUcByRef.Size, .WindowState = FormWindowState.Normal, .TypeName = pUcByRef.GetType().ToString(), .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds}
		For i As Integer = 0 To pUcByRef.Controls.Count - 1
			' Kinder werden entweder eBene tiefer verlagert, weil das Control erfasst wird oder nicht
			SaveControlStateInfo(pUcByRef.Controls(i), formInfo, pGCbyRef)
		Next

		SaveFormStateInfoToDatabase(formInfo)

	End Sub

	''' <summary>
	''' Inserts or updates the user's POSITION row for the entry's UniqueName, compared exactly, and
	''' saves nothing for user ID 0. The update addresses the row by the ID found in this lookup.
	''' </summary>
	Public Sub SaveFormStateInfoToDatabase(pFormInfo As FormStateInfo)

		If C_SharedData.ID_User <> 0 Then
			Dim posTable As DataTable = C_Data.Table(String.Format("SELECT ID FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT = '{1}'", C_SharedData.ID_User, Replace(pFormInfo.UniqueName, "'", "''")))
			If posTable.Rows.Count = 0 Then
				C_Data.ExecuteSQL("wfp_POSITION_INS",
						C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
						C_Data.ParBindNVarCh("NAME_OBJECT", 100, pFormInfo.UniqueName),
						C_Data.ParBindVarBinary("VALUE_OBJECT", SerializeStateInfoObject(pFormInfo)))
			Else
				C_Data.ExecuteSQL("wfp_POSITION_UPD",
						C_Data.ParBindVarBinary("VALUE_OBJECT", SerializeStateInfoObject(pFormInfo)),
						C_Data.ParBindInt32("ID", posTable.Rows(0)(0)))

			End If
			posTable = Nothing
		End If
	End Sub
	''' <summary>
	''' Stores a default layout in POSITION_DEFAULT under the entry's name. An existing name keeps
	''' its row ID because the row is deleted and reinserted with that ID.
	''' </summary>
	Private Sub SaveDEFAULTFormStateInfoToDatabase(pFormInfo As FormStateInfo)
		Dim info As Byte() = SerializeStateInfoObject(pFormInfo)

		Dim sql As String
		Dim IdOfForm As Integer = -1

		sql = String.Format("SELECT ID FROM POSITION_DEFAULT WHERE NAME_OBJECT = '{0}'", Replace(pFormInfo.UniqueName, "'", "''"))
		Dim myTable As DataTable = C_Data.Table(sql)
		If myTable.Rows.Count > 0 Then
			IdOfForm = myTable.Rows(0).Item(0)
			sql = "DELETE FROM POSITION_DEFAULT WHERE ID = " & IdOfForm
			C_Data.ExecuteSQL(sql)
		Else
			' A new name gets one more than the largest ID: with IDs 1 to 7 present the row gets
			' 8, and an empty table gives 1 because ISNULL turns the missing maximum into 0.
			IdOfForm = C_Data.Table("SELECT ISNULL(MAX(ID),0)+1 FROM POSITION_DEFAULT").Rows(0)(0)
		End If
		myTable = Nothing
		sql = "INSERT INTO POSITION_DEFAULT (ID,NAME_OBJECT,VALUE_OBJECT) VALUES ( @p_id, @p_name, @p_value)"

		Dim myPar(2) As SqlParameter
		myPar(0) = New SqlParameter("@p_id", IdOfForm)
		myPar(1) = New SqlParameter("@p_name", pFormInfo.UniqueName)
		myPar(2) = New SqlParameter("@p_value", SqlDbType.VarBinary) With {.Value = info}

		C_Data.ExecuteSQL(sql, myPar)

	End Sub
	''' <summary>
	''' Der Zustand des Controls wird erfasst bzw. jedes Objekt unterhalb
	''' des Controls wird nach dem jeweiligen Zustand (auf Existenz) abgefragt
	''' Die Information wird sobald gefunden gleich abgespeichert
	''' </summary>
	''' <param name="pControlByRef"></param>
	''' <param name="pFormInfoByRef"></param>
	''' <remarks></remarks>
	Private Sub SaveControlStateInfo(ByRef pControlByRef As Control, ByRef pFormInfoByRef As FormStateInfo, ByRef pGCByRef() As GridControl)
		' Adds one entry for each handled control to pFormInfoByRef.ChildControlInfos and recurses
		' through the whole tree, so nested handled controls become separate entries in one flat
		' list, each keyed by its Name. Other controls add nothing and only pass the walk on to
		' their children. An exception while building an entry drops that control and its subtree.
		Try
			Dim info As ControlStateInfo
			' Controls, die default-mäßig nicht resized oder verschoben werden sollen, werden auch hier nicht berücksichtigt.
			If TypeOf pControlByRef Is DataGridView OrElse TypeOf pControlByRef Is SplitContainerControl OrElse TypeOf pControlByRef Is ObraBex.ucHelp OrElse TypeOf pControlByRef Is GridControl OrElse TypeOf pControlByRef Is TreeList OrElse TypeOf pControlByRef Is XtraTabControl Then
				If TypeOf pControlByRef Is SplitContainerControl Then
					info = New SplitterContainerStateInfo()

					Dim sContainer As SplitContainerControl = DirectCast(pControlByRef, SplitContainerControl)
					CType(info, SplitterContainerStateInfo).IsSplitterFixed = sContainer.IsSplitterFixed
					CType(info, SplitterContainerStateInfo).SplitterParentSize = DirectCast(pControlByRef, SplitContainerControl).Parent.Size
					If sContainer.Horizontal Then
						CType(info, SplitterContainerStateInfo).Horizontal = True
						' Distance is stored in ten-thousandths of the parent's width for a
						' horizontal split and of its height otherwise: position 300 in a parent
						' 1200 wide gives 2500. A zero parent dimension makes the quotient
						' non-finite, CInt throws, and the control is dropped.
						CType(info, SplitterContainerStateInfo).Distance = CInt(10000 * sContainer.SplitterPosition / pControlByRef.Parent.Width)
					Else
						CType(info, SplitterContainerStateInfo).Horizontal = False
						CType(info, SplitterContainerStateInfo).Distance = CInt(10000 * sContainer.SplitterPosition / pControlByRef.Parent.Height)
					End If

				ElseIf TypeOf pControlByRef Is ucHelp Then
					info = New UcHelpStateInfo()

					CType(info, UcHelpStateInfo).ValueModel = CType(pControlByRef, ucHelp).ValueModel

				ElseIf TypeOf pControlByRef Is TreeList Then
					info = New TreeListStateInfo()

					Dim treeList As TreeList = CType(pControlByRef, TreeList)
					For i As Integer = 0 To treeList.Columns.Count - 1
						' Each column is saved by FieldName with visible index, sort index, sort
						' order and width, which LoadControlStateInfo applies, and the full layout
						' stream is kept as well.
						CType(info, TreeListStateInfo).Columns.Add(New ColumnStateInfo(treeList.Columns(i).FieldName, treeList.Columns(i).VisibleIndex, treeList.Columns(i).SortIndex, treeList.Columns(i).SortOrder, treeList.Columns(i).Width))
					Next
					Dim ms As New MemoryStream()
					DirectCast(pControlByRef, TreeList).SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)
					CType(info, TreeListStateInfo).ms = ms

				ElseIf TypeOf pControlByRef Is GridControl Then

					info = New GridViewStateInfo()
					' Widths are recorded by position for every grid whose first view is a grid
					' view, and the full layout stream only for grids named in pGCByRef. Layout,
					' tile, card and items views produce an entry without widths.
					If DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" _
						AndAlso DirectCast(pControlByRef, GridControl).Views(0).GetType.Name <> "CardView" AndAlso Not TypeOf DirectCast(pControlByRef, GridControl).Views(0) Is DevExpress.XtraGrid.Views.Items.ItemsView Then
						Dim gridView As GridView = DirectCast(DirectCast(pControlByRef, GridControl).Views(0), GridView)
						For j = 0 To gridView.Columns.Count - 1

							CType(info, GridViewStateInfo).ColumnWidths.Add(gridView.Columns(j).Width)
						Next
						For ii As Integer = 0 To pGCByRef.Length - 1
							If DirectCast(pControlByRef, GridControl).Name = pGCByRef(ii).Name Then
								Dim ms As New MemoryStream()
								DirectCast(pControlByRef, GridControl).MainView.SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)
								CType(info, GridViewStateInfo).ms = ms
								Exit For
							End If
						Next

					End If

				ElseIf TypeOf pControlByRef Is XtraTabControl Then

					info = New XtraTabStateInfo()
					CType(info, XtraTabStateInfo).HeaderOrientation = CType(pControlByRef, XtraTabControl).HeaderOrientation


				Else
					' A DataGridView reaches this branch and is stored with name, type and
					' geometry only.
					info = New ControlStateInfo()
				End If
			Else
				' Nicht erfasste Controls: nur die Kinder durchsuchen
				If pControlByRef.HasChildren Then
					For Each ctrl As Control In pControlByRef.Controls
						SaveControlStateInfo(ctrl, pFormInfoByRef, pGCByRef)
					Next ctrl
				End If
				Exit Sub
			End If
			info.Location = pControlByRef.Location
			info.UniqueName = pControlByRef.Name
			info.Size = pControlByRef.Size
			info.TypeName = pControlByRef.GetType().ToString()
			info.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds

			' The entry is added before the children are visited, so a parent always comes before
			' its descendants in the list.
			pFormInfoByRef.ChildControlInfos.Add(info)

			' Für alle oder zumindest die existierenden Kinder die Funktion auslösen
			' (Jedes Control hat Controls, wenn auch nur eines, nämlich sich selbst)
			For Each ctrl As Control In pControlByRef.Controls
				SaveControlStateInfo(ctrl, pFormInfoByRef, pGCByRef)
			Next ctrl

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Serialisieren des FormState-Objekts als JSON in ein Byte-Array
	''' </summary>
	''' <param name="pFormInfoByRef"></param><returns></returns>
	Private Shared Function SerializeStateInfoObject(ByRef pFormInfoByRef As FormStateInfo) As Byte()
		' TypeNameHandling.Auto writes a type name wherever the runtime type differs from the
		' declared one, so the derived entries in ChildControlInfos keep their type, and
		' MemoryStreamJsonConverter handles the layout streams. Any failure returns Nothing.
		Try

			Dim formStateInfoSettings As New JsonSerializerSettings With {
                .TypeNameHandling = TypeNameHandling.Auto,
                .Converters = New List(Of JsonConverter) From {New MemoryStreamJsonConverter()}
            }
			Dim formStateInfoAsJsonString As String =
					JsonConvert.SerializeObject(pFormInfoByRef, formStateInfoSettings)

			' Konvertieren des JSON-Strings in ein Byte Array
			Dim formStateInfoAsByteArray As Byte() = Encoding.UTF8.GetBytes(formStateInfoAsJsonString)

			' Rückgabe des Arrays in dem serialisierten Format
			Return formStateInfoAsByteArray

		Catch ex As Exception
			Return Nothing
		End Try

	End Function

	''' <summary>
	''' Deserialisierung eines Byte-Arrays (JSON) in FormStateInfo-Format.
	''' </summary>
	''' <param name="pByteDtaByRef"></param><returns></returns>
	Public Shared Function DeserializeByteArrayToForm(ByRef pByteDtaByRef() As Byte) As FormStateInfo
		' Uses the same settings as SerializeStateInfoObject plus JsonSerializationBinder, which
		' resolves the embedded type names, so both sides must keep the same converter. Any
		' failure, including bytes that are not valid JSON, returns Nothing.
		Try

			Using memoryStream As New MemoryStream(pByteDtaByRef)
				Dim formStateInfoSettings As New JsonSerializerSettings With {
                .TypeNameHandling = TypeNameHandling.Auto,
                .Converters = New List(Of JsonConverter) From {New MemoryStreamJsonConverter()}
            }
				formStateInfoSettings.SerializationBinder = New JsonSerializationBinder

				Return JsonConvert.DeserializeObject(Of FormStateInfo)(Encoding.UTF8.GetString(memoryStream.ToArray), formStateInfoSettings)
			End Using

		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	Public Sub ImportStandardFromXML(pExportDir As String)

		' Every file in the directory is read, whatever its extension. The XML reader catches no
		' errors, so one unreadable file stops the import and leaves the files before it stored;
		' each imported layout replaces the default of the same name.
		For Each mystr As String In Directory.GetFiles(pExportDir)
			Dim info As FormStateInfo = ImportFormStateInfoFromXML(mystr)
			If info IsNot Nothing Then
				SaveDEFAULTFormStateInfoToDatabase(info)
			End If
		Next mystr
	End Sub
	Public Sub ExportStandardToXML(pExportDir As String)
		' Exports every default layout in POSITION_DEFAULT into pExportDir as one XML file per
		' readable row.
		Dim myTable As DataTable = C_Data.Table("Select VALUE_OBJECT from POSITION_DEFAULT")
		Dim info As FormStateInfo
		For i = 0 To myTable.Rows.Count - 1
			Dim formStateAsByteArray As Byte() = TryCast(myTable.Rows(i)(0), Byte())
			info = If(IsNothing(formStateAsByteArray), Nothing, DeserializeByteArrayToForm(formStateAsByteArray))
			' The file name comes from UniqueName, so defaults with the same name overwrite each
			' other's file. A row that is empty or fails to deserialize is skipped.
			If info IsNot Nothing Then ExportFormStateInfoToXML(String.Format("{0}/{1}.xml", pExportDir, info.UniqueName), info)

		Next i
		myTable = Nothing
	End Sub
	Private Shared Function ImportFormStateInfoFromXML(pFileName As String) As FormStateInfo
		' Erstellen einer Liste von Typen, die möglicherweise verarbeitet werden
		' müssen,z.B. beim Ausführen der Laufzeittyp-Deserialisierung
		Dim types As New List(Of Type) From {
		 GetType(ControlStateInfo),
		 GetType(GridViewStateInfo),
		 GetType(SplitterContainerStateInfo),
		 GetType(UcHelpStateInfo),
		 GetType(TreeListStateInfo),
		 GetType(XtraTabStateInfo)
		  }
		' The derived entry types must be passed to XmlSerializer for it to accept them inside
		' ChildControlInfos, and this list must match the one used for export.
		Dim serializer As New XmlSerializer(GetType(FormStateInfo), types.ToArray)

		Using reader As New StreamReader(pFileName)
			Dim info As FormStateInfo = CType(serializer.Deserialize(reader), FormStateInfo)
			reader.Close()
			Return info
		End Using
	End Function

	Private Shared Sub ExportFormStateInfoToXML(pFileName As String, info As FormStateInfo)
		' Erstellen einer Liste von Typen, die möglicherweise verarbeitet werden
		' müssen,z.B. beim Ausführen der Laufzeittyp-Deserialisierung
		Dim types As New List(Of Type) From {
		 GetType(ControlStateInfo),
		 GetType(GridViewStateInfo),
		 GetType(SplitterContainerStateInfo),
		 GetType(UcHelpStateInfo),
		 GetType(TreeListStateInfo),
		 GetType(XtraTabStateInfo)
		  }
		Dim serializer As New XmlSerializer(GetType(FormStateInfo), types.ToArray)
		' FileMode.Create overwrites an existing file of the same name.
		Using writer As New FileStream(pFileName, FileMode.Create)
			serializer.Serialize(writer, info)
			writer.Close()
		End Using

	End Sub

	Public Shared Sub LoadFilterValues(ByRef pGVbyRef As GridView)
		If pGVbyRef Is Nothing Then Throw New ArgumentNullException(NameOf(pGVbyRef))
	End Sub
#End Region
End Class
