' Saves and restores per-user window layouts: form position and size, splitter positions, grid and
' tree-list column state, tab header orientation and the ribbon quick-access toolbar. Each layout
' is stored as one serialized FormStateInfo in the POSITION table, keyed by user ID and object
' name. Saving walks the control tree recursively into a flat ChildControlInfos list, serializes
' it with BinaryFormatter or JSON depending on the running product name, and inserts or updates
' the row. Loading reads the row back, rescales coordinates by the ratio of the current primary
' screen to the one recorded at save time, and matches each saved entry to a live control by Name.
' Default layouts live in POSITION_DEFAULT and can be exported to, or imported from, one XML file
' per layout.
Imports System
Imports System.Linq
Imports System.Data
Imports System.IO
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports IxreTro
Imports DevExpress.XtraTab
Imports WfpDAL.C_Data
Imports PelviRio
Imports TorreVan
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization

Public Class Layoutmanager


    ''' <summary>
    ''' False only for one specific product name, so every other product writes and reads
    ''' BinaryFormatter data. SerializeStateInfoObject, DeserializeByteArrayToForm and both ribbon
    ''' routines branch on it. The JSON readers fall back to the binary reader when the stored bytes
    ''' do not parse, so rows written in binary can still be read after the format changes.
    ''' </summary>
    Private ReadOnly Property UseBinaryFormater As Boolean
        Get
            If Windows.Forms.Application.ProductName = "WinforstPro NG" Then
                Return False
            Else
                Return True
            End If

        End Get
    End Property


    ''' <summary>
    ''' Lets only the types that stored layouts hold resolve during deserialization. Any other type
    ''' name raises SerializationException.
    ''' </summary>
    Private NotInheritable Class LayoutBinder
        Inherits Runtime.Serialization.SerializationBinder
        Private Shared ReadOnly AllowedTypes As Type() = {
            GetType(FormStateInfo), GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo),
            GetType(UcHelpStateInfo), GetType(TreeListStateInfo), GetType(XtraTabStateInfo), GetType(ColumnStateInfo),
            GetType(List(Of ControlStateInfo)), GetType(List(Of ColumnStateInfo)), GetType(List(Of Int32)),
            GetType(ControlStateInfo()), GetType(ColumnStateInfo()),
            GetType(Drawing.Point), GetType(Drawing.Size), GetType(Drawing.Rectangle),
            GetType(FormWindowState), GetType(Windows.Forms.Orientation), GetType(TabOrientation), GetType(MemoryStream)}
        ''' <summary>
        ''' Builds an assembly-qualified name from the two parts. A name that Type.GetType cannot
        ''' resolve gives Nothing and is rejected just like a resolvable type that is not in the
        ''' list.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            Dim lType As Type = Type.GetType(typeName & ", " & assemblyName)
            If lType IsNot Nothing AndAlso AllowedTypes.Contains(lType) Then Return lType
            Throw New Runtime.Serialization.SerializationException("Unexpected type in stored layout: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Brien becomes O''Brien. Nothing becomes an empty string, so callers never concatenate a
    ''' null.
    ''' </summary>
    Private Shared Function SqlText(ByVal pValue As String) As String
        Return If(pValue, "").Replace("'", "''")
    End Function


    ''' <summary>
    ''' Only the saved top-left corner is tested, using the raw saved coordinates before any
    ''' rescaling. A form whose corner lies in any screen's working area counts as visible, even if
    ''' most of the window extends off that screen.
    ''' </summary>
    Private Function IsOnScreen(ByVal pInfo As FormStateInfo) As Boolean
        For Each s As Screen In Screen.AllScreens
            Dim formRectangle As New Drawing.Point(pInfo.Location.X, pInfo.Location.Y)

            If s.WorkingArea.Contains(formRectangle) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Uses the form's own Name as the database key.
    ''' </summary>
    Public Function LoadFormDX(ByRef pXtraFormByRef As XtraForm, ByRef pGCbyRef As GridControl()) As Object
        LoadFormDX = LoadFormDX(pXtraFormByRef, pXtraFormByRef.Name, pGCbyRef)
    End Function

    ''' <summary>
    ''' Returns True only when a stored layout was found, deserialized and fully applied. Any
    ''' exception is swallowed and leaves False, but whatever was applied before the failure stays
    ''' on the form.
    ''' </summary>
    Public Function LoadFormDX(ByRef pXtraFormByRef As XtraForm, ByVal pFormName As String, ByRef pGCbyRef As GridControl()) As Object
        Dim lLoaded As Boolean = False
        Try
            ' NAME_OBJECT is compared with LIKE, so a % or _ in the form name acts as a wildcard.
            ' The save paths use an exact = match instead.
            Dim lbReadFromDB As Byte() = VarBinaryValue($"Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT like '{SqlText(pFormName)}'")

            ' A missing value skips deserialization. DeserializeByteArrayToForm itself returns
            ' Nothing on unreadable data, so both cases end in the centred-start branch below.
            Dim lFormInfo As FormStateInfo = If(IsNothing(lbReadFromDB), Nothing, DeserializeByteArrayToForm(lbReadFromDB))
            If Not IsNothing(lFormInfo) Then
                With pXtraFormByRef
                    .WindowState = lFormInfo.WindowState
                    If IsOnScreen(lFormInfo) Then
                        ' Scales the position by the ratio of the current screen to the saved one.
                        ' Example: Y=300 saved on a 1080-pixel-high screen, now shown on 1440
                        ' pixels, gives 300*1440/1080 = 400. A zero stored height makes the ratio
                        ' 1, which also avoids dividing by zero.
                        .Top = (lFormInfo.Location.Y * Screen.PrimaryScreen.Bounds.Height) /
                        (If(lFormInfo.PrimaryScreenBounds.Height <> 0, lFormInfo.PrimaryScreenBounds.Height, Screen.PrimaryScreen.Bounds.Height))
                        .Left = (lFormInfo.Location.X * Screen.PrimaryScreen.Bounds.Width) /
                        (If(lFormInfo.PrimaryScreenBounds.Width <> 0, lFormInfo.PrimaryScreenBounds.Width, Screen.PrimaryScreen.Bounds.Width))
                    Else
                        .StartPosition = FormStartPosition.CenterScreen
                    End If

                    ' The quick-access toolbar is restored only for the listed product names and a
                    ' non-zero user ID.
                    Select Case Windows.Forms.Application.ProductName
                        Case "WinforstPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA",
                             "WfpGenResDB", "WfpMaplex", "ObneZoHBF"
                            If C_SharedData.ID_User <> 0 Then
                                ' If this query returns no row, Rows(0) throws and the outer Catch
                                ' ends the load with False.
                                Dim ldata As DataTable = Table($"Select RIBBON_QUICK_ICON FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT like '{SqlText(pFormName)}'")
                                If Not IsDBNull(ldata.Rows(0)("RIBBON_QUICK_ICON")) Then
                                    For lCnt As Integer = 0 To .Controls.Count - 1
                                        ' Matches on the exact type name string, so only a control
                                        ' whose runtime type is literally RibbonControl is used,
                                        ' and only the first one found.
                                        If .Controls(lCnt).GetType.Name = "RibbonControl" Then
                                            RibbonToolbar_Load(.Controls(lCnt), ldata.Rows(0)("RIBBON_QUICK_ICON"))
                                            Exit For
                                        End If
                                    Next
                                End If
                                ldata = Nothing
                            End If
                    End Select

                    ' Size is restored only in the Normal state on a sizable border, so fixed-size
                    ' forms keep their designed size. It uses the same screen-ratio scaling as the
                    ' position.
                    If .WindowState = FormWindowState.Normal AndAlso (.FormBorderStyle = FormBorderStyle.Sizable Or .FormBorderStyle = FormBorderStyle.SizableToolWindow) Then
                        .Width = (lFormInfo.Size.Width * Screen.PrimaryScreen.Bounds.Width) / (If(lFormInfo.PrimaryScreenBounds.Width <> 0, lFormInfo.PrimaryScreenBounds.Width, Screen.PrimaryScreen.Bounds.Width))
                        .Height = (lFormInfo.Size.Height * Screen.PrimaryScreen.Bounds.Height) / (If(lFormInfo.PrimaryScreenBounds.Height <> 0, lFormInfo.PrimaryScreenBounds.Height, Screen.PrimaryScreen.Bounds.Height))
                    End If
                    ' Each saved entry is first matched by name against the grids passed in. A
                    ' matched grid gets column widths and then its full view layout through
                    ' GV_Load. Any other entry is searched for through the whole control tree.
                    For Each child As ControlStateInfo In lFormInfo.ChildControlInfos
                        Dim blNotInGridControls As Boolean = False
                        For lCnt As Integer = 0 To UBound(pGCbyRef)
                            If child.UniqueName = pGCbyRef(lCnt).Name Then
                                LoadControlStateInfo(pGCbyRef(lCnt), child)
                                ' GV_Load casts the entry to GridViewStateInfo. If the entry saved
                                ' under that name is of another type, the cast throws and the
                                ' outer Catch stops the load.
                                GV_Load(child, pGCbyRef(lCnt).Views(0))
                                blNotInGridControls = True
                            End If
                        Next

                        ' The flag is True when the entry did match a passed grid. The tree search
                        ' below therefore runs only for unmatched entries.
                        If Not blNotInGridControls Then
                            For i As Integer = 0 To .Controls.Count - 1
                                Dim ctrl As Control = .Controls(i)
                                LoadControlStateInfo(ctrl, child)
                            Next
                        End If
                    Next
                    lLoaded = True
                End With

            Else
                ' With no stored layout, the form simply opens centred.
                pXtraFormByRef.StartPosition = FormStartPosition.CenterScreen
            End If

        Catch ex As Exception

        End Try

        Return lLoaded
    End Function


    ''' <summary>
    ''' Clears the current quick-access links, then restores them from the stored bytes. In binary
    ''' mode the bytes are a BinaryFormatter-serialized MemoryStream that wraps the DevExpress
    ''' layout; otherwise they are the raw layout, with the binary form tried as a fallback. It
    ''' finishes by applying the ribbon style, command layout and minimized settings.
    ''' </summary>
    Protected Friend Sub RibbonToolbar_Load(ByVal pRC As RibbonControl, ByVal pByteConfig As Byte())
        pRC.Toolbar?.ItemLinks?.Clear()

        ' When the ini Debug key is "1", all ribbon changes below are bracketed by BeginInit and
        ' EndInit.
        Dim debug As Boolean = C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1"

        ' Only the closure reads m. When the raw attempt fails first, m is still at position 0 for
        ' the binary fallback.
        Dim m As New MemoryStream(pByteConfig)

        Dim loadFromStream As New Action(
            Sub()
                Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                b.Binder = New LayoutBinder
                ' RibbonToolbar_Save serializes the stream right after writing to it, so its
                ' recorded position is at the end. It must be rewound before the layout can be
                ' read.
                Dim ms As MemoryStream = CType(b.Deserialize(m), MemoryStream)
                ms.Position = 0
                pRC.Toolbar.RestoreLayoutFromStream(ms)
            End Sub)

        If debug Then
            pRC.BeginInit()
        End If
        ' In binary mode any failure propagates to the caller. In LoadFormDX that ends the whole
        ' load through its Catch.
        If UseBinaryFormater Then
            loadFromStream.Invoke()
        Else
            ' Tries the raw layout first, then the binary wrapper. If both fail, the toolbar stays
            ' cleared and no error is raised.
            Try
                Dim ms As New MemoryStream(pByteConfig)

                ms.Seek(0, System.IO.SeekOrigin.Begin)
                pRC.Toolbar.RestoreLayoutFromStream(ms)

            Catch ex As Exception
                Try
                    loadFromStream.Invoke()
                Catch ex1 As Exception

                End Try

            End Try
        End If

        Select Case Windows.Forms.Application.ProductName
            Case "WinforstPro NG"
                pRC.ShowExpandCollapseButton = DefaultBoolean.True
                ' stili comandi e minimizzazione
                Dim lbData As DataTable = Table("SELECT RIBBON_STYLE , RIBBON_CMD_LAYOUT, RIBBON_MINIMIZED FROM USERS_LAYOUT WHERE ID_USERS=0" & C_SharedData.ID_User)
                If lbData.Rows.Count > 0 Then
                    ' Finds the stored style by enum member name. An unknown name leaves the
                    ' current RibbonStyle unchanged.
                    If lbData.Rows(0)("RIBBON_STYLE").ToString <> "" Then
                        ' Loop attraverso tutti i valori dell'enumerazione
                        For Each value As RibbonControlStyle In [Enum].GetValues(GetType(RibbonControlStyle))
                            ' Verifica se il valore è uguale al valore memorizzato nella stringa
                            If value.ToString() = lbData.Rows(0)("RIBBON_STYLE").ToString Then
                                pRC.RibbonStyle = value
                                Exit For
                            End If
                        Next
                    End If
                    If lbData.Rows(0)("RIBBON_CMD_LAYOUT").ToString <> "" Then
                        ' Loop attraverso tutti i valori dell'enumerazione
                        For Each value As CommandLayout In [Enum].GetValues(GetType(CommandLayout))
                            ' Verifica se il valore è uguale al valore memorizzato nella stringa
                            If value.ToString() = lbData.Rows(0)("RIBBON_CMD_LAYOUT").ToString Then
                                pRC.CommandLayout = value
                                Exit For
                            End If
                        Next
                    End If
                    ' The column value is converted implicitly to Boolean.
                    pRC.Minimized = lbData.Rows(0)("RIBBON_MINIMIZED")
                End If
                lbData = Nothing
            Case Else
                ' Other products take the style from shared settings, compared case-insensitively.
                ' An empty or unrecognized value falls to Office2013.
                Select Case UCase(C_SharedData.RibbStyle)
                    Case "DEFAULT"
                        pRC.RibbonStyle = RibbonControlStyle.Default
                    Case "OFFICE2007"
                        pRC.RibbonStyle = RibbonControlStyle.Office2007
                    Case "OFFICE2010"
                        pRC.RibbonStyle = RibbonControlStyle.Office2010
                    Case "MACOFFICE"
                        pRC.RibbonStyle = RibbonControlStyle.MacOffice
                    Case "TABLETOFFICE"
                        pRC.RibbonStyle = RibbonControlStyle.TabletOffice
                    Case "OFFICEUNIVERSAL"
                        pRC.RibbonStyle = RibbonControlStyle.OfficeUniversal
                    Case "OFFICE2019"
                        pRC.RibbonStyle = RibbonControlStyle.Office2019
                    Case "OFFICE365"
                        pRC.RibbonStyle = RibbonControlStyle.Office365
                    Case Else
                        pRC.RibbonStyle = RibbonControlStyle.Office2013
                End Select
                pRC.ShowExpandCollapseButton = If(C_SharedData.RibbShowExpButton, DefaultBoolean.True, DefaultBoolean.False)
        End Select

        If debug Then
            pRC.EndInit()
        End If
    End Sub

    ''' <summary>
    ''' Makes sure a POSITION row exists for the user and name, inserting one with an empty
    ''' VALUE_OBJECT if needed, then writes the toolbar layout into RIBBON_QUICK_ICON. SaveFormDX
    ''' calls this after SaveFormStateInfoToDatabase, so the row normally exists already.
    ''' </summary>
    Protected Friend Sub RibbonToolbar_Save(ByVal pRC As RibbonControl, ByVal pFormName As String)

        Dim lData As DataTable = Table($"SELECT ID  FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT = '{SqlText(pFormName)}'")

        If lData.Rows.Count = 0 Then
            ExecuteSQL("wfp_POSITION_INS",
                       ParBindInt32("ID_USERS", C_SharedData.ID_User),
                       ParBindNVarCh("NAME_OBJECT", 100, pFormName),
                       ParBindVarBinary("VALUE_OBJECT", Nothing))
        End If

        Dim ms As MemoryStream
        Dim StreamToolbar As System.IO.Stream

        ' Binary mode serializes the whole MemoryStream object, not just its bytes, which matches
        ' the unwrapping in RibbonToolbar_Load. The stream is not rewound, which is why the loader
        ' resets Position.
        If UseBinaryFormater Then
            ms = New MemoryStream()
            StreamToolbar = New MemoryStream()
            pRC.Toolbar.SaveLayoutToStream(StreamToolbar)
            Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            b.Serialize(ms, StreamToolbar)

            ExecuteSQL($"UPDATE POSITION SET RIBBON_QUICK_ICON = @p1  WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT = '{SqlText(pFormName)}'",
                       ParBindVarBinary("@p1", ms.ToArray))
        Else
            StreamToolbar = New MemoryStream()
            pRC.Toolbar.SaveLayoutToStream(StreamToolbar)

            ' Without this rewind, CopyTo would start at the end of the written layout and copy
            ' nothing.
            StreamToolbar.Seek(0, SeekOrigin.Begin)
            ms = New MemoryStream()

            StreamToolbar.CopyTo(ms)


            ExecuteSQL($"UPDATE POSITION SET RIBBON_QUICK_ICON = @p1  WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT = '{SqlText(pFormName)}'",
                       ParBindVarBinary("@p1", ms.ToArray))

        End If
    End Sub

    ''' <summary>
    ''' Recursively searches the tree for the control whose Name equals pInfo.UniqueName and applies
    ''' the saved state to it. Only DataGridView, SplitContainerControl, ucHelp, GridControl,
    ''' TreeList and XtraTabControl receive state; other controls are only descended into. The casts
    ''' of pInfo assume the saved entry type matches the control type, and a mismatch throws.
    ''' </summary>
    Private Sub LoadControlStateInfo(ByRef pControlByRef As Control,
                                     ByRef pInfo As ControlStateInfo)
        If TypeOf pControlByRef Is DataGridView OrElse TypeOf pControlByRef Is SplitContainerControl OrElse
           TypeOf pControlByRef Is ucHelp OrElse TypeOf pControlByRef Is GridControl OrElse
           TypeOf pControlByRef Is TreeList OrElse TypeOf pControlByRef Is XtraTabControl Then
            ' A supported control with another name is not the target, but its children are still
            ' searched.
            If pInfo.UniqueName <> pControlByRef.Name Then
                If pControlByRef.HasChildren Then
                    For Each ctl As Control In pControlByRef.Controls
                        LoadControlStateInfo(ctl, pInfo)
                    Next
                End If
                Exit Sub
            End If

            If TypeOf pControlByRef Is SplitContainerControl Then
                If Not CType(pControlByRef, SplitContainerControl).IsSplitterFixed Then
                    ' Comparing a Size with Nothing compares it with Size.Empty, so a saved 0x0
                    ' parent size is skipped. The parent is resized first because the splitter
                    ' position is computed from the parent's size.
                    If CType(pInfo, SplitterContainerStateInfo).SplitterParentSize <> Nothing Then
                        pControlByRef.Parent.Size = CType(pInfo, SplitterContainerStateInfo).SplitterParentSize
                    End If
                    Dim X As Integer
                    If CType(pControlByRef, SplitContainerControl).Horizontal Then
                        ' Distance is stored in ten-thousandths of the parent's extent. Example:
                        ' Distance 2500 with a parent 800 pixels wide gives SplitterPosition 200.
                        X = CType(pInfo, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Width / 10000
                        CType(pControlByRef, SplitContainerControl).SplitterPosition = X
                    Else
                        X = CType(pInfo, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Height / 10000
                        CType(pControlByRef, SplitContainerControl).SplitterPosition = X
                    End If
                End If

            ElseIf TypeOf pControlByRef Is ucHelp Then
                CType(pControlByRef, ucHelp).ValueModel = CType(pInfo, UcHelpStateInfo).ValueModel
            ElseIf TypeOf pControlByRef Is TreeList Then
                Dim lInfoTL As TreeListStateInfo = CType(pInfo, TreeListStateInfo)
                ' Columns are applied in ascending saved visible index, so each VisibleIndex
                ' assignment lands in order. Saved columns whose name no longer exists are
                ' skipped. Sorting is restored only when the saved sort order is non-zero, meaning
                ' not None.
                If lInfoTL.Columns.Count > 0 Then
                    Dim columnStates As List(Of ColumnStateInfo) = lInfoTL.Columns.OrderBy(Function(o) o.ColIndex).ToList()

                    Dim pTL As TreeList = CType(pControlByRef, TreeList)
                    For i As Integer = 0 To columnStates.Count - 1
                        If pTL.Columns(columnStates(i).ColName) IsNot Nothing Then
                            With pTL.Columns(columnStates(i).ColName)
                                .Width = columnStates(i).ColWidth
                                .VisibleIndex = columnStates(i).ColIndex
                                If columnStates(i).ColSortOrder <> 0 Then
                                    .SortIndex = columnStates(i).ColSortIndex
                                    .SortOrder = columnStates(i).ColSortOrder
                                End If
                            End With
                        End If

                    Next
                End If
            ElseIf TypeOf pControlByRef Is GridControl Then
                ' Widths are applied by column position, not by field name. Extra saved widths are
                ' ignored, and columns beyond the saved list keep their current width.
                If CType(pControlByRef, GridControl).Views(0).GetType.Name = "AdvBandedGridView" Then
                    With CType(CType(pControlByRef, GridControl).Views(0), DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView)
                        For lCnt As Integer = 0 To .Columns.Count - 1
                            If lCnt < CType(pInfo, GridViewStateInfo).ColumnWidths.Count Then
                                .SetColumnWidth(.Columns(lCnt), CType(pInfo, GridViewStateInfo).ColumnWidths(lCnt))
                            End If
                        Next
                    End With
                ElseIf CType(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso
                     CType(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" AndAlso
                   CType(pControlByRef, GridControl).Views(0).GetType.Name <> "CardView" Then
                    ' Layout, tile and card views have no column widths and are skipped. Every
                    ' other view is treated as a GridView.
                    With CType(CType(pControlByRef, GridControl).Views(0), GridView)
                        For lCnt As Integer = 0 To .Columns.Count - 1
                            If lCnt < CType(pInfo, GridViewStateInfo).ColumnWidths.Count Then
                                .Columns(lCnt).Width = CType(pInfo, GridViewStateInfo).ColumnWidths(lCnt)
                            End If
                        Next
                    End With

                End If
            ElseIf TypeOf pControlByRef Is XtraTabControl Then
                CType(pControlByRef, XtraTabControl).HeaderOrientation = CType(pInfo, XtraTabStateInfo).HeaderOrientation
            End If

        Else
            ' A WidgetContainer's content is reached through its Document's Control and
            ' MaximizedControl rather than through its Controls collection.
            If pControlByRef.HasChildren Then
                If TypeOf pControlByRef Is DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer Then

                    Dim lWidgetContainer As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer = pControlByRef
                    If Not lWidgetContainer.Document Is Nothing Then
                        LoadControlStateInfo(lWidgetContainer.Document.Control, pInfo)

                        If lWidgetContainer.Document.MaximizedControl IsNot Nothing Then
                            With lWidgetContainer.Document
                                LoadControlStateInfo(.MaximizedControl, pInfo)
                            End With

                        End If

                    End If
                Else
                    For Each ctl As Control In pControlByRef.Controls
                        LoadControlStateInfo(ctl, pInfo)
                    Next
                End If

            End If
        End If
    End Sub


    ''' <summary>
    ''' Recursively sets the flag when any leaf control's type name is GMapControl. A control that
    ''' has children is never tested itself. The flag is only ever set to True, so the caller must
    ''' initialize it to False.
    ''' </summary>
    Private Sub IsGmap(ByRef pControlCollectionByRef As Control.ControlCollection, ByRef pIstByRef As Boolean)
        For i As Integer = 0 To pControlCollectionByRef.Count - 1
            If pControlCollectionByRef(i).Controls.Count = 0 Then
                If pControlCollectionByRef(i).GetType.Name = "GMapControl" Then
                    pIstByRef = True
                End If
            Else
                IsGmap(pControlCollectionByRef(i).Controls, pIstByRef)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes a snapshot of the designer-defined captions, AllowMove settings and numeric formats,
    ''' restores the saved full view layout, then reapplies the snapshot by FieldName. A stored
    ''' layout therefore cannot override captions or numeric formats set in code.
    ''' </summary>
    Public Sub GV_Load(ByRef pInfoByRef As ControlStateInfo, ByRef pGVbyRef As GridView)

        Dim NewCaptions As New ArrayList
        For lCnt As Integer = 0 To pGVbyRef.Columns.Count - 1
            Dim lFormat As String = ""
            ' Only numeric display formats are remembered. An empty string marks a column without
            ' one.
            If pGVbyRef.Columns(lCnt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric Then
                lFormat = pGVbyRef.Columns(lCnt).DisplayFormat.FormatString
            End If
            NewCaptions.Add(New Object() {pGVbyRef.Columns(lCnt).FieldName, pGVbyRef.Columns(lCnt).Caption, pGVbyRef.Columns(lCnt).Visible, pGVbyRef.Columns(lCnt).OptionsColumn.AllowMove, lFormat})
        Next

        Try
            ' The buffer may be positioned at its end after being written or read back, so it is
            ' rewound before the restore.
            If Not IsNothing(CType(pInfoByRef, GridViewStateInfo).Buffer) Then
                With CType(pInfoByRef, GridViewStateInfo).Buffer
                    .Position = 0
                    pGVbyRef.RestoreLayoutFromStream(CType(pInfoByRef, GridViewStateInfo).Buffer)
                End With
            End If
        Catch ex As Exception
            ' If the restore fails, the view is reset to a plain state: no grouping, filters,
            ' sorting or summaries, with best-fit column widths.
            pGVbyRef.ClearGrouping()
            pGVbyRef.ClearColumnsFilter()
            pGVbyRef.ClearSorting()
            pGVbyRef.ClearSelection()
            pGVbyRef.ClearColumnErrors()
            pGVbyRef.ClearDocument()
            pGVbyRef.GroupSummary.Clear()
            For lCnt As Integer = 0 To pGVbyRef.Columns.Count - 1
                pGVbyRef.Columns(lCnt).Summary.Clear()
                pGVbyRef.Columns(lCnt).BestFit()
            Next
            pGVbyRef.OptionsView.ColumnAutoWidth = False
        End Try


        For lCnt As Integer = 0 To pGVbyRef.Columns.Count - 1
            For lCnt2 As Integer = 0 To NewCaptions.Count - 1
                ' Snapshot entries are matched on FieldName, and the first match wins. Columns
                ' that do not appear in the snapshot keep whatever the restored layout gave them.
                If pGVbyRef.Columns(lCnt).FieldName = NewCaptions(lCnt2)(0) Then
                    pGVbyRef.Columns(lCnt).Caption = NewCaptions(lCnt2)(1)
                    pGVbyRef.Columns(lCnt).OptionsColumn.AllowMove = NewCaptions(lCnt2)(3)
                    If NewCaptions(lCnt2)(4) <> "" Then
                        pGVbyRef.Columns(lCnt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        pGVbyRef.Columns(lCnt).DisplayFormat.FormatString = NewCaptions(lCnt2)(4)
                    End If
                    Exit For
                End If
            Next
        Next
        pGVbyRef.MoveBy(0)

    End Sub

    ''' <summary>
    ''' Reads the layout stored under the user control's Name and applies each saved entry to the
    ''' control of that name found anywhere in its tree. The user control's own location and size
    ''' are not applied. Returns True when a row existed and every entry was applied; any error is
    ''' swallowed and returns False.
    ''' </summary>
    Public Function LoadUctDX(ByRef pUctByRef As XtraUserControl, ByRef pGC As GridControl()) As Boolean
        Dim lApplied As Boolean = False
        Try
            Dim data As DataTable = Table($"Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT like '{SqlText(pUctByRef.Name)}'")

            If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                ' A row whose VALUE_OBJECT is NULL fails this cast, and the load returns False.
                Dim lbData As Byte() = CType(data.Rows(0)(0), Byte())
                ' If deserialization returns Nothing, the loop below throws, which also ends with
                ' False.
                Dim lFormInfo As FormStateInfo = DeserializeByteArrayToForm(lbData)
                For lCnt As Integer = 0 To lFormInfo.ChildControlInfos.Count - 1
                    LoadUserControlStateInfo(pUctByRef, lFormInfo.ChildControlInfos(lCnt), pGC)
                Next
                lApplied = True
            End If
        Catch
        End Try
        Return lApplied
    End Function

    Private Sub LoadUserControlStateInfo(ByRef pXucByRef As XtraUserControl, ByRef pInfo As ControlStateInfo, ByRef pGCByRef As GridControl())
        ' Searches all descendants. When several controls share the name, only the first is used.
        Dim lCtrlFound = pXucByRef.Controls.Find(pInfo.UniqueName, True)
        If lCtrlFound.Count > 0 Then
            LoadControlStateInfoCtr1(lCtrlFound(0), pInfo, pGCByRef)
        End If
    End Sub

    ''' <summary>
    ''' Applies one saved entry to a known control. Unlike LoadControlStateInfo, it also handles the
    ''' WinForms SplitContainer and DataGridView, but not TreeList or XtraTabControl. Full grid
    ''' layouts are restored only for grids listed in pGCbyRef.
    ''' </summary>
    Private Sub LoadControlStateInfoCtr1(ByRef pControlByRef As Control, ByRef pInfoByRef As ControlStateInfo, ByRef pGCbyRef As GridControl())
        ' The info type is checked as well, so an entry saved as a plain ControlStateInfo is not
        ' cast.
        If TypeOf pControlByRef Is DataGridView AndAlso TypeOf pInfoByRef Is GridViewStateInfo Then
            Dim DGV As DataGridView = pControlByRef
            For c As Integer = 0 To DGV.Columns.Count - 1
                If c < CType(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then
                    DGV.Columns(c).Width = CType(pInfoByRef, GridViewStateInfo).ColumnWidths(c)
                End If
            Next
        ElseIf TypeOf pControlByRef Is SplitContainer Then
            With CType(pControlByRef, SplitContainer)
                If .IsSplitterFixed = False Then
                    If .Orientation = Orientation.Horizontal Then
                        ' For this control, Distance is treated as pixels scaled by the screen
                        ' ratio, not ten-thousandths. Example: 300 saved on a 1080-pixel screen,
                        ' now 720 pixels, gives 200.
                        .SplitterDistance = (CType(pInfoByRef, SplitterContainerStateInfo).Distance * Screen.PrimaryScreen.Bounds.Height) / (If(pInfoByRef.PrimaryScreenBounds.Height <> 0, pInfoByRef.PrimaryScreenBounds.Height, Screen.PrimaryScreen.Bounds.Height))
                    Else
                        .SplitterDistance = (CType(pInfoByRef, SplitterContainerStateInfo).Distance * Screen.PrimaryScreen.Bounds.Width) / (If(pInfoByRef.PrimaryScreenBounds.Width <> 0, pInfoByRef.PrimaryScreenBounds.Width, Screen.PrimaryScreen.Bounds.Width))
                    End If
                End If
            End With
        ElseIf TypeOf pControlByRef Is SplitContainerControl Then
            With CType(pControlByRef, SplitContainerControl)
                If .IsSplitterFixed = False Then
                    If CType(pInfoByRef, SplitterContainerStateInfo).SplitterParentSize <> Nothing Then
                        CType(pControlByRef, SplitContainerControl).Parent.Size = CType(pInfoByRef, SplitterContainerStateInfo).SplitterParentSize
                    End If

                    If .Horizontal Then
                        Dim X As Integer = CType(pInfoByRef, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Width / 10000
                        CType(pControlByRef, SplitContainerControl).SplitterPosition = X
                    Else
                        Dim X As Integer = CType(pInfoByRef, SplitterContainerStateInfo).Distance * pControlByRef.Parent.Height / 10000
                        CType(pControlByRef, SplitContainerControl).SplitterPosition = X
                    End If

                End If

            End With
        ElseIf TypeOf pControlByRef Is ucHelp Then
            CType(pControlByRef, ucHelp).ValueModel = CType(pInfoByRef, UcHelpStateInfo).ValueModel
        ElseIf TypeOf pControlByRef Is GridControl Then
            Dim lFound1 As Boolean = False
            ' Widths are set first, then GV_Load restores the full layout, so the layout's own
            ' widths win for grids listed in pGCbyRef.
            If CType(pControlByRef, GridControl).Views(0).GetType.Name = "AdvBandedGridView" Then
                lFound1 = True
                With CType(CType(pControlByRef, GridControl).Views(0), DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView)
                    For lCnt As Integer = 0 To .Columns.Count - 1
                        If lCnt < CType(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then
                            .SetColumnWidth(.Columns(lCnt), CType(pInfoByRef, GridViewStateInfo).ColumnWidths(lCnt))
                        End If
                    Next
                End With
                For lCnt2 As Integer = 0 To pGCbyRef.Length - 1
                    If CType(pControlByRef, GridControl).Name = pGCbyRef(lCnt2).Name Then

                        GV_Load(pInfoByRef, CType(pControlByRef, GridControl).Views(0))
                        Exit For
                    End If
                Next
            ElseIf CType(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso
                 CType(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" AndAlso
               CType(pControlByRef, GridControl).Views(0).GetType.Name <> "CardView" Then
                lFound1 = True
                With CType(CType(pControlByRef, GridControl).Views(0), GridView)
                    For lCnt As Integer = 0 To .Columns.Count - 1
                        If lCnt < CType(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then
                            .Columns(lCnt).Width = CType(pInfoByRef, GridViewStateInfo).ColumnWidths(lCnt)
                        End If
                    Next
                End With
                If lFound1 Then
                    For lCnt2 As Integer = 0 To pGCbyRef.Length - 1
                        If CType(pControlByRef, GridControl).Name = pGCbyRef(lCnt2).Name Then
                            GV_Load(pInfoByRef, CType(pControlByRef, GridControl).Views(0))
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the form's own Name as the database key.
    ''' </summary>
    Public Sub SaveFormDX(ByRef pXformByRef As XtraForm, ByRef pGCbyRef As GridControl())
        SaveFormDX(pXformByRef, pXformByRef.Name, pGCbyRef)
    End Sub
    ''' <summary>
    ''' Saves nothing while the form is minimized, so the last non-minimized layout is kept.
    ''' Location and size are stored raw, together with the current primary screen bounds that the
    ''' loaders use as the scaling reference.
    ''' </summary>
    Public Sub SaveFormDX(ByRef pXformByRef As XtraForm, ByVal pFormName As String, ByRef pGCbyRef As GridControl())

        With pXformByRef
            If .WindowState <> FormWindowState.Minimized Then
                Dim lFormInfo As New FormStateInfo With {
                                               .UniqueName = pFormName,
                                               .Location = .Location,
                                               .Size = .Size,
                                               .WindowState = .WindowState,
                                               .TypeName = pXformByRef.GetType.ToString,
                                               .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds}

                For lCnt As Integer = 0 To .Controls.Count - 1
                    Dim ctl As Control = .Controls(lCnt)
                    SaveControlStateInfo(ctl, lFormInfo, pGCbyRef)
                Next
                ' The form state is written before the ribbon, so the POSITION row exists for the
                ' ribbon's UPDATE.
                SaveFormStateInfoToDatabase(lFormInfo)
                Select Case Windows.Forms.Application.ProductName
                    Case "WinforstPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA",
                             "WfpGenResDB", "WfpMaplex", "ObneZoHBF"
                        If C_SharedData.ID_User <> 0 Then
                            For lCnt As Integer = 0 To .Controls.Count - 1
                                If .Controls(lCnt).GetType.Name = "RibbonControl" Then
                                    RibbonToolbar_Save(.Controls(lCnt), lFormInfo.UniqueName)
                                    Exit For
                                End If
                            Next
                        End If
                End Select

                ' Applies only when the form's direct base type is named RibbonForm. dispProc
                ' disposes widget documents and replaces docM with the manager of the last
                ' document it disposes, and that manager is then disposed.
                If pXformByRef.GetType.BaseType.Name = "RibbonForm" Then
                    Dim docM As New DevExpress.XtraBars.Docking2010.DocumentManager

                    dispProc(.Controls, docM)

                    If docM IsNot Nothing Then
                        docM.Dispose()
                    End If
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Walks the controls backwards because disposing a document can remove entries from the
    ''' collection, and a forward index would then skip controls. Any exception ends the whole walk
    ''' silently.
    ''' </summary>
    Private Sub dispProc(ByVal pCtrls As Control.ControlCollection, ByRef pDocManagerByRef As DevExpress.XtraBars.Docking2010.DocumentManager)
        Try

            For i As Integer = pCtrls.Count - 1 To 0 Step -1
                Dim tN As String = pCtrls(i).GetType.Name
                If tN = "WidgetContainer" Then
                    With CType(pCtrls(i), DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document
                        If .MaximizedControl IsNot Nothing Then
                            .MaximizedControl.Dispose()
                        End If

                        pDocManagerByRef = .Manager
                        .Dispose()
                    End With
                ElseIf pCtrls(i).Controls.Count Then
                    dispProc(pCtrls(i).Controls, pDocManagerByRef)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same as SaveFormDX for a user control: the window state is fixed at Normal, there is no
    ''' minimized check and no ribbon is saved.
    ''' </summary>
    Public Sub SaveUctDX(ByRef pUcByRef As XtraUserControl, ByRef pGCbyRef As GridControl())

        Dim lFormInfo As New FormStateInfo With {
                                               .UniqueName = pUcByRef.Name,
                                               .Location = pUcByRef.Location,
                                               .Size = pUcByRef.Size,
                                               .WindowState = FormWindowState.Normal,
                                               .TypeName = pUcByRef.GetType.ToString,
                                               .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds}

        For lCnt As Integer = 0 To pUcByRef.Controls.Count - 1
            Dim ctl As Control = pUcByRef.Controls(lCnt)
            SaveControlStateInfo(ctl, lFormInfo, pGCbyRef)
        Next
        SaveFormStateInfoToDatabase(lFormInfo)

    End Sub

    ''' <summary>
    ''' Does nothing for user ID 0. Otherwise it inserts through wfp_POSITION_INS or updates the
    ''' found row by ID through wfp_POSITION_UPD. Because SerializeStateInfoObject returns Nothing
    ''' on failure, the stored value can end up NULL.
    ''' </summary>
    Public Sub SaveFormStateInfoToDatabase(ByVal pFormInfo As FormStateInfo)
        If C_SharedData.ID_User <> 0 Then
            Dim data As DataTable = Table($"SELECT ID FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT = '{SqlText(pFormInfo.UniqueName)}'")
            If data.Rows.Count = 0 Then
                ExecuteSQL("wfp_POSITION_INS",
                       ParBindInt32("ID_USERS", C_SharedData.ID_User),
                       ParBindNVarCh("NAME_OBJECT", 100, pFormInfo.UniqueName),
                       ParBindVarBinary("VALUE_OBJECT", SerializeStateInfoObject(pFormInfo)))
            Else
                ExecuteSQL("wfp_POSITION_UPD",
                           ParBindVarBinary("VALUE_OBJECT", SerializeStateInfoObject(pFormInfo)),
                           ParBindInt32("ID", data.Rows(0)(0)))
            End If
            data = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Replaces the shared, non-user default for this name. An existing row is deleted and
    ''' reinserted under the same ID; otherwise a new ID of MAX+1 is used. Example: an empty table
    ''' gives ISNULL(NULL,0)+1 = 1, and a maximum ID of 7 gives 8.
    ''' </summary>
    Private Sub SaveDEFAULTFormStateInfoToDatabase(ByVal pFormInfo As FormStateInfo)

        Dim lbData As Byte() = SerializeStateInfoObject(pFormInfo)

        Dim ID As Integer = -1
        Dim lInsUpd As String
        lInsUpd = $"SELECT ID FROM POSITION_DEFAULT WHERE NAME_OBJECT = '{SqlText(pFormInfo.UniqueName)}'"
        Dim params As SqlClient.SqlParameter()


        Dim lData As DataTable = Table(lInsUpd)
        If lData.Rows.Count > 0 Then
            ID = lData.Rows(0)(0)
            lInsUpd = "DELETE FROM POSITION_DEFAULT WHERE ID = " & ID
            ExecuteSQL(lInsUpd)
        Else
            ID = Table("SELECT ISNULL(MAX(ID),0)+1 FROM POSITION_DEFAULT").Rows(0)(0)
        End If
        lData = Nothing


        lInsUpd = "INSERT INTO POSITION_DEFAULT (ID,NAME_OBJECT,VALUE_OBJECT) VALUES ( @p_id, @p_name, @p_value)"
        params = New SqlClient.SqlParameter() {
            New SqlClient.SqlParameter("@p_id", ID),
            New SqlClient.SqlParameter("@p_name", pFormInfo.UniqueName),
            New SqlClient.SqlParameter("@p_value", SqlDbType.VarBinary) With {.Value = lbData}
}
        ExecuteSQL(lInsUpd, params)


    End Sub

    ''' <summary>
    ''' Appends entries in depth-first pre-order. Unsupported controls add no entry and are only
    ''' descended into; supported ones add an entry and their children are still visited. Each call
    ''' has its own Try, so a failure drops only that control and its subtree.
    ''' </summary>
    Private Sub SaveControlStateInfo(ByRef pControlByRef As Control,
                                     ByRef pFormInfoByRef As FormStateInfo,
                                     ByRef pGCByRef As GridControl())
        Try

            If Not (TypeOf pControlByRef Is DataGridView OrElse TypeOf pControlByRef Is SplitContainerControl OrElse
                    TypeOf pControlByRef Is ucHelp OrElse TypeOf pControlByRef Is GridControl OrElse
                    TypeOf pControlByRef Is TreeList OrElse TypeOf pControlByRef Is XtraTabControl) Then
                If pControlByRef.HasChildren Then
                    If TypeOf pControlByRef Is DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer Then

                        Dim lWidgetContainer As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer = pControlByRef
                        If Not lWidgetContainer.Document Is Nothing Then
                            SaveControlStateInfo(lWidgetContainer.Document.Control, pFormInfoByRef, pGCByRef)

                            If lWidgetContainer.Document.MaximizedControl IsNot Nothing Then
                                With lWidgetContainer.Document
                                    SaveControlStateInfo(.MaximizedControl, pFormInfoByRef, pGCByRef)
                                End With

                            End If

                        End If
                    Else
                        For Each ctl As Control In pControlByRef.Controls
                            SaveControlStateInfo(ctl, pFormInfoByRef, pGCByRef)
                        Next
                    End If

                End If
                Exit Sub
            End If
            Dim lControlInfo As ControlStateInfo
            If TypeOf pControlByRef Is SplitContainerControl Then
                lControlInfo = New SplitterContainerStateInfo
                CType(lControlInfo, SplitterContainerStateInfo).IsSplitterFixed = CType(pControlByRef, SplitContainerControl).IsSplitterFixed
                CType(lControlInfo, SplitterContainerStateInfo).SplitterParentSize = CType(pControlByRef, SplitContainerControl).Parent.Size
                If CType(pControlByRef, SplitContainerControl).Horizontal Then
                    CType(lControlInfo, SplitterContainerStateInfo).Horizontal = True
                    ' This is the inverse of the load formula. Example: SplitterPosition 200 with
                    ' a parent 800 pixels wide stores 10000*200/800 = 2500.
                    CType(lControlInfo, SplitterContainerStateInfo).Distance = (10000 * CType(pControlByRef, SplitContainerControl).SplitterPosition) / pControlByRef.Parent.Width
                Else
                    CType(lControlInfo, SplitterContainerStateInfo).Horizontal = False
                    CType(lControlInfo, SplitterContainerStateInfo).Distance = (10000 * CType(pControlByRef, SplitContainerControl).SplitterPosition) / pControlByRef.Parent.Height
                End If
            ElseIf TypeOf pControlByRef Is ucHelp Then
                lControlInfo = New UcHelpStateInfo()
                CType(lControlInfo, UcHelpStateInfo).ValueModel = CType(pControlByRef, ucHelp).ValueModel
            ElseIf TypeOf pControlByRef Is TreeList Then
                lControlInfo = New TreeListStateInfo()
                Dim pTL As TreeList = CType(pControlByRef, TreeList)
                For i As Integer = 0 To pTL.Columns.Count - 1
                    CType(lControlInfo, TreeListStateInfo).Columns.Add(
                        New ColumnStateInfo(pTL.Columns(i).FieldName,
                                            pTL.Columns(i).VisibleIndex,
                                            pTL.Columns(i).SortIndex,
                                            pTL.Columns(i).SortOrder,
                                            pTL.Columns(i).Width))
                Next
                ' The full tree-list layout is stored in Buffer alongside the per-column states.
                Dim pMS As New MemoryStream()
                CType(pControlByRef, TreeList).SaveLayoutToStream(pMS, OptionsLayoutBase.FullLayout)
                CType(lControlInfo, TreeListStateInfo).Buffer = pMS
            ElseIf TypeOf pControlByRef Is GridControl Then
                lControlInfo = New GridViewStateInfo
                If CType(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso
                 CType(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" AndAlso
               CType(pControlByRef, GridControl).Views(0).GetType.Name <> "CardView" Then
                    With CType(CType(pControlByRef, GridControl).Views(0), GridView)
                        For lCnt As Integer = 0 To .Columns.Count - 1
                            CType(lControlInfo, GridViewStateInfo).ColumnWidths.Add(.Columns(lCnt).Width)
                        Next
                    End With

                    ' Only grids listed in pGCByRef, matched by name, also get their full MainView
                    ' layout saved. Other grids keep only their widths.
                    For lCnt2 As Integer = 0 To pGCByRef.Length - 1
                        If CType(pControlByRef, GridControl).Name = pGCByRef(lCnt2).Name Then

                            Dim pMS As New MemoryStream()
                            CType(pControlByRef, GridControl).MainView.SaveLayoutToStream(pMS, OptionsLayoutBase.FullLayout)
                            CType(lControlInfo, GridViewStateInfo).Buffer = pMS
                            Exit For
                        End If
                    Next
                End If
            ElseIf TypeOf pControlByRef Is XtraTabControl Then
                lControlInfo = New XtraTabStateInfo()
                CType(lControlInfo, XtraTabStateInfo).HeaderOrientation = CType(pControlByRef, XtraTabControl).HeaderOrientation
            Else
                ' A DataGridView also lands here and is saved with only the common fields set
                ' below.
                lControlInfo = New ControlStateInfo()
            End If
            lControlInfo.Location = pControlByRef.Location
            lControlInfo.UniqueName = pControlByRef.Name
            lControlInfo.Size = pControlByRef.Size
            lControlInfo.TypeName = pControlByRef.GetType.ToString
            lControlInfo.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds

            pFormInfoByRef.ChildControlInfos.Add(lControlInfo)
            For Each ctl As Control In pControlByRef.Controls
                SaveControlStateInfo(ctl, pFormInfoByRef, pGCByRef)
            Next

        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Returns Nothing on any failure. The JSON settings write type names where the runtime type
    ''' differs from the declared one, so subclass entries in ChildControlInfos can be recreated on
    ''' load. MemoryStreamJsonConverter handles the Buffer streams.
    ''' </summary>
    Private Function SerializeStateInfoObject(ByRef pFormInfoByRef As FormStateInfo) As Byte()

        Try
            If UseBinaryFormater Then
                Using ms As New MemoryStream()
                    Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    b.Serialize(ms, pFormInfoByRef)
                    Return ms.ToArray
                End Using
            Else
                Dim jsonSettings As New JsonSerializerSettings With
                    {
                    .TypeNameHandling = TypeNameHandling.Auto,
                    .Converters = New List(Of JsonConverter) From {New MemoryStreamJsonConverter()}
                    }
                Dim lStr As String = JsonConvert.SerializeObject(pFormInfoByRef, jsonSettings)
                Return System.Text.Encoding.UTF8.GetBytes(lStr)
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The binary path resolves types only through LayoutBinder. The JSON path uses matching
    ''' settings plus JsonSerializationBinder. Invalid JSON falls back to the binary reader, so
    ''' older binary rows still load; any other failure returns Nothing.
    ''' </summary>
    Public Function DeserializeByteArrayToForm(ByRef pFormInfoByRef As Byte()) As FormStateInfo
        Dim loadFromStream As New Func(Of Byte(), FormStateInfo)(
                Function(bData As Byte())
                    Using ms As New MemoryStream(bData)
                        Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                        b.Binder = New LayoutBinder
                        Return CType(b.Deserialize(ms), FormStateInfo)
                    End Using
                End Function)

        Try
            If UseBinaryFormater Then
                Return loadFromStream.Invoke(pFormInfoByRef)
            Else
                ' The MemoryStream only wraps the bytes; ms.ToArray returns them unchanged for
                ' UTF-8 decoding.
                Using ms As New MemoryStream(pFormInfoByRef)
                    Dim jsonSettings As New JsonSerializerSettings With
                        {
                        .TypeNameHandling = TypeNameHandling.Auto,
                        .Converters = New List(Of JsonConverter) From {New MemoryStreamJsonConverter},
                        .SerializationBinder = New JsonSerializationBinder
                        }

                    Return JsonConvert.DeserializeObject(Of FormStateInfo)(System.Text.Encoding.UTF8.GetString(ms.ToArray), jsonSettings)
                End Using
            End If
        Catch ex As JsonReaderException
            If Not UseBinaryFormater Then
                Try
                    Return loadFromStream.Invoke(pFormInfoByRef)
                Catch ex1 As Exception
                End Try
            End If
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Every file in the directory is parsed as XML, whatever its extension. A file that fails to
    ''' parse throws out of the loop and stops the import. Each layout read replaces the default
    ''' stored under the same name.
    ''' </summary>
    Public Sub ImportStandardFromXML(ByVal pExportDir As String)
        For Each file As String In IO.Directory.GetFiles(pExportDir)
            Dim lFormInfo As FormStateInfo = ImportFormStateInfoFromXML(file)
            If lFormInfo IsNot Nothing Then
                SaveDEFAULTFormStateInfoToDatabase(lFormInfo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one XML file per default layout, named after its UniqueName, overwriting any existing
    ''' file. Rows that are NULL or do not deserialize are skipped.
    ''' </summary>
    Public Sub ExportStandardToXML(ByVal pExportDir As String)
        Dim dataTable As DataTable = Table("Select VALUE_OBJECT from POSITION_DEFAULT")
        For Row As Integer = 0 To dataTable.Rows.Count - 1
            Dim lbData As Byte() = TryCast(dataTable.Rows(Row)(0), Byte())
            Dim lFormInfo As FormStateInfo = If(IsNothing(lbData), Nothing, DeserializeByteArrayToForm(lbData))
            If lFormInfo IsNot Nothing Then
                ExportFormStateInfoToXML($"{pExportDir}/{lFormInfo.UniqueName}.xml",
                                         lFormInfo)
            End If
        Next
        dataTable = Nothing
    End Sub

    Private Function ImportFormStateInfoFromXML(ByVal pFileName As String) As FormStateInfo

        Dim newPersons As FormStateInfo

        ' Lists the ControlStateInfo subclasses so XmlSerializer can read the derived entries in
        ' ChildControlInfos. It must match the list used by ExportFormStateInfoToXML.
        Dim extraTypes As New List(Of Type) From {GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo), GetType(UcHelpStateInfo), GetType(TreeListStateInfo), GetType(XtraTabStateInfo)}

        Dim deserializer As New System.Xml.Serialization.XmlSerializer(GetType(FormStateInfo), extraTypes.ToArray())

        Using reader = New System.IO.StreamReader(pFileName)

            newPersons = CType(deserializer.Deserialize(reader), FormStateInfo)
            reader.Close()

            Return newPersons

        End Using

    End Function


    Private Sub ExportFormStateInfoToXML(ByVal pFileName As String,
                                         ByVal pInfo As FormStateInfo)
        ' Lists the ControlStateInfo subclasses so XmlSerializer can write the derived entries in
        ' ChildControlInfos. It must match the list used by ImportFormStateInfoFromXML.
        Dim extraTypes As New List(Of Type) From {GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo), GetType(UcHelpStateInfo), GetType(TreeListStateInfo), GetType(XtraTabStateInfo)}

        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(FormStateInfo), extraTypes.ToArray())

        Using filePerson As New System.IO.FileStream(pFileName, IO.FileMode.Create)
            serializer.Serialize(filePerson, pInfo)
        End Using

    End Sub

    Public Shared Sub LoadFilterValues(ByRef pGVbyRef As GridView)

    End Sub

End Class
