' Saves and restores form and user control layouts in an XML position file, kept in a chosen
' folder or in local application data. Saving walks the control tree and records splitters, grids
' and tab controls into a FormStateInfo. That object is turned into UTF-8 JSON with type names and
' stored Base64-encoded in a POSITION entry keyed by the control's Name. Loading finds the entry,
' checks the JSON's type names against the state info classes, deserializes it, and rescales
' position and size by the ratio of current to stored primary screen bounds. Each child's state is
' then reapplied by finding the child by Name, and grids named by the caller also get their full
' layout and auto filter values back.
Imports System.Drawing
Imports System.IO
Imports System.Xml.Serialization
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Xml.Linq
Imports System.Xml
Imports System.Windows.Forms

''' <summary>
''' Holds only the folder and file name. Each save or load reloads and rewrites the whole position
''' file, so separate instances share state only through that file.
''' </summary>
Public Class C_LayoutmanagerXML

    ''' <summary>
    ''' LoadFormDX sets this to True once a stored entry has been applied. Nothing in this class
    ''' sets it back to False, so it stays True across later calls on the same instance.
    ''' </summary>
    Public bolValid As Boolean

    ''' <summary>
    ''' Folder for the position file, fixed at construction. PositionFilePath falls back to local
    ''' application data when this folder does not exist at the time of reading.
    ''' </summary>
    Private ReadOnly strPath As String

    ''' <summary>
    ''' The file name is built from the product name with spaces turned into underscores, so each
    ''' application gets its own file in a shared folder.
    ''' </summary>
    Private ReadOnly _PositionFilePath As String =
        Replace(Application.ProductName, " ", "_") & "_Position.xml"

    Public Sub New()
        strPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    End Sub

    ''' <summary>
    ''' The given folder is not checked here; PositionFilePath decides on each use whether it
    ''' exists.
    ''' </summary>
    Public Sub New(pDirectoryPath As String)
        strPath = pDirectoryPath
    End Sub

    Public ReadOnly Property PositionFilePath As String
        Get
            ' Evaluated on every read, so a folder created or removed after construction changes
            ' where the file is read and written.
            Dim SpecialFolder = strPath
            If Not IO.Directory.Exists(SpecialFolder) Then _
                SpecialFolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            Return Path.Combine(SpecialFolder, _PositionFilePath)
        End Get
    End Property


    ''' <summary>
    ''' Form on screen
    ''' </summary>
    ''' <param name="pInfo">stored form state</param>
    ''' <returns>True if the stored location lies in the working area of a screen</returns>
    Private Function IsOnScreen(pInfo As FormStateInfo) As Boolean
        ' Only the stored top-left corner is tested, unscaled, against each screen's working area.
        ' A form whose corner lies just off every screen counts as off-screen even if most of it
        ' would be visible.
        For Each scr As Screen In Screen.AllScreens
            Dim _Location As Point = New Point(pInfo.Location.X,
                                               pInfo.Location.Y)
            If scr.WorkingArea.Contains(_Location) Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Restore the stored layout of a form
    ''' </summary>
    ''' <param name="pDxFormByRef">form to restore</param>
    ''' <param name="pGCbyRef">grids whose full layout is restored</param>
    Public Sub LoadFormDX(ByRef pDxFormByRef As XtraForm, ByRef pGCbyRef As GridControl())

        Dim lInfo As FormStateInfo

        Try

            ' Without a position file nothing is changed, not even StartPosition, and bolValid is
            ' left as it was.
            If Not IO.File.Exists(PositionFilePath) Then Exit Sub

            ' Get state info from any persisted place
            Dim AktBinary As Byte() = Nothing
            Dim FormName As String = pDxFormByRef.Name.ToString

            Try
                ' Reloads the file on every call and selects the POSITION rows whose NAME_OBJECT
                ' text equals the form's Name; only the first match is used.
                Dim formInfoRows = From POSITION In XDocument.Load(PositionFilePath).
                Elements(XName.Get("POSITION_TABLE", "")).
                Elements(XName.Get("DATA", "")).Elements(XName.Get("POSITION", "")) Where POSITION.Elements(XName.Get("NAME_OBJECT", "")).Value.ToString = FormName

                ' The VB XML Value extension returns the first element's text, or Nothing for an
                ' empty sequence, so this tests whether any row matched.
                If formInfoRows.Value IsNot Nothing Then
                    If formInfoRows.ElementAt(0).Elements(XName.Get("VALUE_OBJECT", "")).Value.ToString <> "" Then
                        AktBinary =
                            Convert.FromBase64String(formInfoRows.ElementAt(0).Elements(XName.Get("VALUE_OBJECT", "")).Value.ToString)
                    End If
                End If
            Catch ex As Exception
                ' A missing, unreadable or malformed file, or bad Base64, ends the method without
                ' touching the form.
                Return
            End Try

            If IsNothing(AktBinary) Then
                lInfo = Nothing
            Else
                ' Returns Nothing when the JSON names unexpected types or cannot be read, which
                ' leads to the centered-start branch below.
                lInfo = DeserializeByteArrayToForm(AktBinary)
            End If

            If Not IsNothing(lInfo) Then
                ' Window state is applied before the size check below, so a stored Maximized or
                ' Minimized state skips restoring the size.
                pDxFormByRef.WindowState = lInfo.WindowState

                If IsOnScreen(lInfo) Then
                    ' Position is scaled by the ratio of current to stored primary screen size. A
                    ' top of 300 stored on a screen 1080 pixels high becomes 300 * 2160 / 1080 =
                    ' 600 on a screen 2160 pixels high.
                    pDxFormByRef.Top = lInfo.Location.Y * Screen.PrimaryScreen.Bounds.Height / lInfo.PrimaryScreenBounds.Height
                    pDxFormByRef.Left = lInfo.Location.X * Screen.PrimaryScreen.Bounds.Width / lInfo.PrimaryScreenBounds.Width
                Else
                    ' StartPosition only takes effect before the form is first shown, so centering
                    ' works only if this runs before Show.
                    pDxFormByRef.StartPosition = FormStartPosition.CenterScreen
                End If

                If pDxFormByRef.WindowState = FormWindowState.Normal Then
                    ' Forms with a fixed border keep their designed size; only sizable borders get
                    ' the stored size, scaled to the current screen.
                    If (pDxFormByRef.FormBorderStyle = FormBorderStyle.Sizable) Or
                       (pDxFormByRef.FormBorderStyle = FormBorderStyle.SizableToolWindow) Then
                        pDxFormByRef.Width = lInfo.Size.Width * Screen.PrimaryScreen.Bounds.Width /
                                             lInfo.PrimaryScreenBounds.Width
                        pDxFormByRef.Height = lInfo.Size.Height * Screen.PrimaryScreen.Bounds.Height /
                                              lInfo.PrimaryScreenBounds.Height
                    End If
                End If

                ' Child states are applied in saved order. That order is a pre-order walk of the
                ' control tree, so a splitter's parent is resized before the controls inside it
                ' are handled.
                For Each AktControl In lInfo.ChildControlInfos
                    LoadControlStateInfo(pDxFormByRef, AktControl, pGCbyRef)
                Next

                bolValid = True
            Else
                ' A matching row with an empty VALUE_OBJECT, or data that fails deserialization,
                ' also ends up here and centers the form.
                pDxFormByRef.StartPosition = FormStartPosition.CenterScreen
            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Restore the stored state of one control of a form
    ''' </summary>
    ''' <param name="pFormByRef">form holding the control</param>
    ''' <param name="pInfoBYRef">stored control state</param>
    ''' <param name="pGCbyRef">grids whose full layout is restored</param>
    Private Sub LoadControlStateInfo(ByRef pFormByRef As Form, ByRef pInfoBYRef As ControlStateInfo,
                                     ByRef pGCbyRef As GridControl())

        Dim pControl As Control()
        ' Searches all descendants by Name. With duplicate names only the first match gets the
        ' state, and a stored entry with no matching control is skipped.
        pControl = pFormByRef.Controls.Find(pInfoBYRef.UniqueName, True)

        If pControl.Count > 0 Then
            Dim pFirstControl As Control
            pFirstControl = pControl(0)
            ' process Controls
            If TypeOf (pFirstControl) Is SplitContainerControl Then
                ' Fixed splitters keep their designed position.
                If Not DirectCast(pFirstControl, SplitContainerControl).IsSplitterFixed Then
                    ' An empty stored size means no parent size was recorded. Otherwise the parent
                    ' is resized first, so the ratio below is applied against the restored parent
                    ' size.
                    If DirectCast(pInfoBYRef, SplitterContainerStateInfo).SplitterParentSize <> New Size() Then _
                        pFirstControl.Parent.Size = DirectCast(pInfoBYRef, SplitterContainerStateInfo).SplitterParentSize

                    If DirectCast(pFirstControl, SplitContainerControl).Horizontal Then
                        ' Distance is stored in ten-thousandths of the parent's width. A stored
                        ' 2500 on a parent 800 pixels wide gives 2500 * 800 / 10000 = 200.
                        Dim lPositionH As Integer =
                            CInt(DirectCast(pInfoBYRef, SplitterContainerStateInfo).Distance * pFirstControl.Parent.Width / 10000)
                        DirectCast(pFirstControl, SplitContainerControl).SplitterPosition = lPositionH
                    Else
                        ' Vertical splitters use the parent's height in the same way.
                        Dim lPositionV As Integer =
                            CInt(DirectCast(pInfoBYRef, SplitterContainerStateInfo).Distance * pFirstControl.Parent.Height / 10000)
                        DirectCast(pFirstControl, SplitContainerControl).SplitterPosition = lPositionV
                    End If
                End If
            ElseIf TypeOf (pFirstControl) Is GridControl Then
                Dim isGridView As Boolean
                ' tile view scroll problem
                If CType(pFirstControl, GridControl).Views(0).GetType.Name = "AdvBandedGridView" Then
                    isGridView = True
                    Dim aView = CType(CType(pFirstControl, GridControl).Views(0), AdvBandedGridView)

                    For i As Integer = 0 To aView.Columns.Count - 1
                        ' Widths are matched by column index. Columns beyond the stored count keep
                        ' their current width, and stored widths beyond the column count are
                        ' ignored.
                        If i < DirectCast(pInfoBYRef, GridViewStateInfo).ColumnWidths.Count Then _
                            aView.SetColumnWidth(aView.Columns(i), DirectCast(pInfoBYRef, GridViewStateInfo).ColumnWidths(i))
                    Next
                    aView = Nothing
                ElseIf CType(pFirstControl, GridControl).Views(0).GetType.Name = "LayoutView" Then
                    ' Layout and tile views get neither widths nor a full layout restore.
                    isGridView = False
                ElseIf CType(pFirstControl, GridControl).Views(0).GetType.Name = "TileView" Then
                    isGridView = False
                Else
                    isGridView = True
                    ' ColumnView
                    Dim aView = CType(CType(pFirstControl, GridControl).Views(0), GridView)

                    For i As Integer = 0 To aView.Columns.Count - 1
                        If i < DirectCast(pInfoBYRef, GridViewStateInfo).ColumnWidths.Count Then _
                            aView.Columns(i).Width = DirectCast(pInfoBYRef, GridViewStateInfo).ColumnWidths(i)
                    Next
                    aView = Nothing
                End If

                ' The full layout is restored only for grids whose Name matches an entry in the
                ' caller's array. It runs after the widths above, so any widths the layout carries
                ' replace them.
                If isGridView Then
                    For Ix As Integer = 0 To pGCbyRef.Length - 1
                        If pFirstControl.Name = pGCbyRef(Ix).Name Then
                            ' The banded view can be passed here because AdvBandedGridView derives
                            ' from GridView.
                            GV_Load(pInfoBYRef, CType(CType(pFirstControl, GridControl).Views(0), GridView))
                            Exit For
                        End If
                    Next
                End If

            ElseIf TypeOf (pFirstControl) Is XtraTabControl Then
                ' Tab controls only get their header orientation back.
                CType(pFirstControl, XtraTabControl).HeaderOrientation =
                    CType(pInfoBYRef, XtraTabStateInfo).HeaderOrientation
            End If


        End If

    End Sub

    ''' <summary>
    ''' Sets the flag to True when a control with no children of its own and the type name
    ''' GMapControl lies anywhere below the collection. It never sets the flag to False, so the
    ''' caller has to initialize it. A GMapControl that has children is searched into rather than
    ''' matched.
    ''' </summary>
    Private Sub IsGmap(ByRef pCtrlCollByRef As Control.ControlCollection, ByRef pIstByRef As Boolean)
        For Ix As Integer = 0 To pCtrlCollByRef.Count - 1
            If pCtrlCollByRef(Ix).Controls.Count = 0 Then
                If pCtrlCollByRef(Ix).GetType.Name = "GMapControl" Then
                    pIstByRef = True
                End If
            Else
                '  recursion
                IsGmap(pCtrlCollByRef(Ix).Controls, pIstByRef)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Restore the stored layout of a grid view
    ''' </summary>
    ''' <param name="pInfoByRef">stored grid state</param>
    ''' <param name="pGVbyRef">grid view to restore</param>
    Public Sub GV_Load(ByRef pInfoByRef As ControlStateInfo, ByRef pGVbyRef As GridView)
        ' Store the column's initial layout, its visible state and print caption
        ' The visible state is important when LAYOUT stream does not contain actual visible setting

        Dim layoutValue = New ArrayList
        For i As Integer = 0 To pGVbyRef.Columns.Count - 1
            Dim formatstring As String = ""
            ' Only numeric display formats are remembered. Any other format type records an empty
            ' string, which the reapply step below skips.
            If pGVbyRef.Columns(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric Then formatstring =
                pGVbyRef.Columns(i).DisplayFormat.FormatString

            ' Each entry is an array of field name, caption, visible flag and format string, read
            ' back by index 0 to 3 in the lookups below.
            layoutValue.Add({pGVbyRef.Columns(i).FieldName, pGVbyRef.Columns(i).Caption,
                             pGVbyRef.Columns(i).Visible, formatstring})

        Next


        Try
            If IsNothing(DirectCast(pInfoByRef, GridViewStateInfo).ms) = False Then
                Dim x As MemoryStream = DirectCast(pInfoByRef, GridViewStateInfo).ms
                ' The stream is rewound before each restore, so the same stream can be read again
                ' and one left at its end after saving still restores in full.
                x.Position = 0
                '   load layout
                pGVbyRef.RestoreLayoutFromStream(x)

                ' load filter and update filteroperator
                LoadFilterValues(pGVbyRef)
            End If

        Catch ex As Exception
            ' A failure in the layout restore or in filter parsing lands here. The grid is reset
            ' to a plain view: no grouping, filter, sorting or summaries, with every column
            ' visible and best-fitted.
            pGVbyRef.ClearGrouping()
            pGVbyRef.ClearColumnsFilter()
            pGVbyRef.ClearSorting()
            pGVbyRef.ClearSelection()
            pGVbyRef.ClearColumnErrors()
            pGVbyRef.ClearDocument()
            pGVbyRef.GroupSummary.Clear()

            For i As Integer = 0 To pGVbyRef.Columns.Count - 1
                pGVbyRef.Columns(i).Summary.Clear()
                pGVbyRef.Columns(i).Visible = True
                pGVbyRef.Columns(i).BestFit()
            Next

            ' Column auto width is turned off so the best-fit widths stay as computed.
            pGVbyRef.OptionsView.ColumnAutoWidth = False
        End Try

        '   hide associated columns after RestorelayoutFromStream
        For i As Integer = 0 To pGVbyRef.Columns.Count - 1
            ' Visibility is reconciled with the snapshot taken before the restore. A column hidden
            ' now stays hidden, and is also locked from moving if the design had it hidden. A
            ' column visible now is hidden and locked unless a snapshot entry with its field name
            ' was visible; in that case it is shown again, unlocked, and gets back its design
            ' caption and numeric format. So a column visible in the layout but hidden in the
            ' design ends up hidden.
            If pGVbyRef.Columns(i).Visible = False Then
                '   hide associated columns
                For ix As Integer = 0 To layoutValue.Count - 1
                    ' first false
                    If pGVbyRef.Columns(i).FieldName = layoutValue(ix)(0) AndAlso layoutValue(ix)(2) = False Then
                        pGVbyRef.Columns(i).OptionsColumn.AllowMove = False
                    End If
                Next
            Else
                '   hide associated columns
                pGVbyRef.Columns(i).Visible = False
                ' Hiding first means a column whose field name is absent from the snapshot ends up
                ' hidden and fixed in place.
                pGVbyRef.Columns(i).OptionsColumn.AllowMove = False
                For ix As Integer = 0 To layoutValue.Count - 1
                    ' first true
                    If pGVbyRef.Columns(i).FieldName = layoutValue(ix)(0) AndAlso layoutValue(ix)(2) = True Then
                        pGVbyRef.Columns(i).Visible = True
                        pGVbyRef.Columns(i).OptionsColumn.AllowMove = True
                        pGVbyRef.Columns(i).Caption = layoutValue(ix)(1)
                        ' Captions come from the snapshot, so captions held in the layout stream
                        ' do not survive. The display format is overwritten only when the snapshot
                        ' had a numeric one.
                        If layoutValue(ix)(3) <> "" Then _
                            pGVbyRef.Columns(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : _
                            pGVbyRef.Columns(i).DisplayFormat.FormatString =
                            layoutValue(ix)(3)
                    End If
                Next
            End If
        Next

        pGVbyRef.MoveBy(0)
    End Sub

    ''' <summary>
    ''' Overload for user controls. It only finds the control by Name and hands it on, with no
    ''' container scaling and no full grid layouts.
    ''' </summary>
    Private Sub LoadControlStateInfo(ByRef pXucByRef As XtraUserControl, ByRef pInfoByRef As ControlStateInfo)

        Dim pControl As Control()
        pControl = pXucByRef.Controls.Find(pInfoByRef.UniqueName, True)

        If pControl.Count > 0 Then LoadControlStateInfoCtr1(pControl(0), pInfoByRef)
    End Sub

    Private Sub LoadControlStateInfoCtr1(ByRef pControlByRef As Control, ByRef pInfoByRef As ControlStateInfo)
        ' DataGridView widths are matched by column index, as in grid views.
        If TypeOf (pControlByRef) Is DataGridView Then
            For i As Integer = 0 To DirectCast(pControlByRef, DataGridView).Columns.Count - 1
                If i < DirectCast(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then _
                    DirectCast(pControlByRef, DataGridView).Columns(i).Width = DirectCast(pInfoByRef, GridViewStateInfo).ColumnWidths(i)
            Next
        ElseIf TypeOf (pControlByRef) Is SplitContainer Then
            ' Unlike the SplitContainerControl case, Distance here is scaled by the ratio of
            ' current to stored primary screen height or width, not by the parent's size. A stored
            ' 400 from a screen 1080 pixels high becomes 800 on one 2160 pixels high.
            If Not DirectCast(pControlByRef, SplitContainer).IsSplitterFixed Then
                If DirectCast(pControlByRef, SplitContainer).Orientation = System.Windows.Forms.Orientation.Horizontal Then
                    DirectCast(pControlByRef, SplitContainer).SplitterDistance =
                    DirectCast(pInfoByRef, SplitterContainerStateInfo).Distance * Screen.PrimaryScreen.Bounds.Height /
                    pInfoByRef.PrimaryScreenBounds.Height
                Else
                    DirectCast(pControlByRef, SplitContainer).SplitterDistance =
                    DirectCast(pInfoByRef, SplitterContainerStateInfo).Distance * Screen.PrimaryScreen.Bounds.Width /
                    pInfoByRef.PrimaryScreenBounds.Width
                End If
            End If
        ElseIf TypeOf (pControlByRef) Is GridControl Then
            ' tile view scroll problem
            If CType(pControlByRef, GridControl).Views(0).GetType.Name = "AdvBandedGridView" Then
                ' Only banded views and plain column views get widths; layout and tile views are
                ' left as they are.
                Dim aView = CType(CType(pControlByRef, GridControl).Views(0), AdvBandedGridView)

                For i As Integer = 0 To aView.Columns.Count - 1
                    If i < DirectCast(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then _
                        aView.SetColumnWidth(aView.Columns(i), DirectCast(pInfoByRef, GridViewStateInfo).ColumnWidths(i))
                Next
                aView = Nothing
            ElseIf CType(pControlByRef, GridControl).Views(0).GetType.Name = "LayoutView" Then

            ElseIf CType(pControlByRef, GridControl).Views(0).GetType.Name = "TileView" Then

            Else
                ' ColumnView
                Dim aView = CType(CType(pControlByRef, GridControl).Views(0), GridView)

                For i As Integer = 0 To aView.Columns.Count - 1
                    If i < DirectCast(pInfoByRef, GridViewStateInfo).ColumnWidths.Count Then _
                        aView.Columns(i).Width = DirectCast(pInfoByRef, GridViewStateInfo).ColumnWidths(i)
                Next
                aView = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Store the layout of a form
    ''' </summary>
    ''' <param name="pDxFormByRef">form to store</param>
    ''' <param name="pGCbyRef">grids whose full layout is stored</param>
    Public Sub SaveFormDX(ByRef pDxFormByRef As XtraForm, ByRef pGCbyRef As GridControl())
        ' The form's raw location and size are stored together with the current primary screen
        ' bounds, which loading uses as the divisor when rescaling.
        Dim aInfo = New FormStateInfo With {.UniqueName = pDxFormByRef.Name,
                                            .Location = pDxFormByRef.Location,
                                            .Size = pDxFormByRef.Size,
                                            .WindowState = pDxFormByRef.WindowState,
                                            .TypeName =
                                                pDxFormByRef.GetType.ToString,
                                            .PrimaryScreenBounds =
                                                Screen.PrimaryScreen.Bounds}

        ' Only direct children are passed in; SaveControlStateInfo descends from there.
        For i As Integer = 0 To pDxFormByRef.Controls.Count - 1
            SaveControlStateInfo(pDxFormByRef.Controls(i), aInfo, pGCbyRef)
        Next

        ' Saving happens before the widget disposal below, so the recorded state reflects controls
        ' that are still alive.
        SaveFormStateInfoToDatabase(aInfo)

        ' Only forms whose immediate base type is named RibbonForm have their widget documents
        ' disposed. A form derived from a subclass of it does not match.
        If pDxFormByRef.GetType.BaseType.Name = "RibbonForm" Then dispProc(pDxFormByRef.Controls)
    End Sub

    ''' <summary>
    ''' Walks from the last control to the first, so if disposing removes a control from its
    ''' collection, the indices still to be visited stay valid. A WidgetContainer has its document
    ''' and any maximized control disposed, and its children are not visited. Every other control
    ''' with children is descended into.
    ''' </summary>
    Private Sub dispProc(pCtrls As Control.ControlCollection)
        For i As Integer = pCtrls.Count - 1 To 0 Step -1
            Select Case pCtrls(i).GetType.Name
                Case "WidgetContainer"
                    Dim dck As Document = DirectCast(pCtrls(i), WidgetContainer).Document
                    ' MaximizedControl is Nothing when no widget is maximized, and the call is
                    ' then skipped.
                    dck.MaximizedControl?.Dispose()
                    dck.Dispose()
                    dck = Nothing
                Case Else
                    If pCtrls(i).Controls.Count <> 0 Then dispProc(pCtrls(i).Controls)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Store the layout of a user control
    ''' </summary>
    ''' <param name="pXucByRef">user control to store</param>
    Public Sub SaveUctDX(ByRef pXucByRef As XtraUserControl)
        ' User controls have no window state, so Normal is stored.
        Dim aInfo = New FormStateInfo With {.UniqueName = pXucByRef.Name,
                                            .Location = pXucByRef.Location,
                                            .Size = pXucByRef.Size,
                                            .WindowState = FormWindowState.Normal,
                                            .TypeName =
                                                pXucByRef.GetType.ToString,
                                            .PrimaryScreenBounds =
                                                Screen.PrimaryScreen.Bounds}

        For i As Integer = 0 To pXucByRef.Controls.Count - 1
            Dim x As Control = pXucByRef.Controls(i)
            ' An empty grid array means no grid gets a full layout stream; only column widths are
            ' kept.
            SaveControlStateInfo(x, aInfo, {})
        Next

        SaveFormStateInfoToDatabase(aInfo)

    End Sub


    ''' <summary>
    ''' Write the state info into the position file
    ''' </summary>
    ''' <param name="pFormInfo">state info to store</param>
    Public Sub SaveFormStateInfoToDatabase(pFormInfo As FormStateInfo)
        ' Save state info to persist


        If Not IO.File.Exists(PositionFilePath) Then
            ' A missing file is created with a header holding the current time and product name,
            ' plus empty DATA, DATA_BINARY and DATA_DEL sections. This runs outside the Try, so a
            ' failure to write the file reaches the caller.
            Dim xmlDocument As New XDocument
            xmlDocument = New XDocument(
                         New XDeclaration("1.0", "utf-8", Nothing),
                         New XElement(XName.Get("POSITION_TABLE", ""), <HEADER>
                                                                           <DATUM><%= Now.ToString("dd.MM.yyyy HH:mm:ss") %></DATUM>
                                                                           <AUTOR><%= Replace(Application.ProductName, " ", "_") %></AUTOR>
                                                                           <TYP>POSITION_TABLE</TYP>
                                                                           <AKTIONEN>POSITION</AKTIONEN>
                                                                       </HEADER>,
                                      <DATA></DATA>, <DATA_BINARY></DATA_BINARY>, <DATA_DEL></DATA_DEL>))
            xmlDocument.Save(PositionFilePath)
        End If

        Try

            Dim xmlDocument As XDocument = XDocument.Load(PositionFilePath)

            ' Entries are keyed by UniqueName alone, so two forms or user controls with the same
            ' Name share one entry and overwrite each other.
            Dim formInfoRows = From POSITION In xmlDocument.Elements(XName.Get("POSITION_TABLE", "")).
                Elements(XName.Get("DATA", "")).Elements(XName.Get("POSITION", "")) Where POSITION.Elements(
                    XName.Get("NAME_OBJECT", "")).Value.ToString = pFormInfo.UniqueName

            ' An existing entry has its VALUE_OBJECT replaced in place. If
            ' SerializeStateInfoObject returns Nothing, Convert.ToBase64String throws, and the
            ' Catch leaves the file unchanged.
            If formInfoRows.Value IsNot Nothing Then
                formInfoRows.ElementAt(0).Elements(XName.Get("VALUE_OBJECT", "")).Value =
                    Convert.ToBase64String(SerializeStateInfoObject(pFormInfo))
            Else
                ' A new POSITION is inserted as the first child of the first DATA element. That is
                ' why the query below can take element 0 as the new entry and fill in its name and
                ' value.
                xmlDocument.Elements(XName.Get("POSITION_TABLE", "")).Elements(XName.Get("DATA", "")) _
                    .Select(Function(POSITION) POSITION).
                    ElementAtOrDefault(0).AddFirst(<POSITION></POSITION>)
                formInfoRows = xmlDocument.Elements(XName.Get("POSITION_TABLE", "")).Elements(XName.Get("DATA", "")).
                    Elements(XName.Get("POSITION", "")).Select(Function(POSITION) POSITION)
                formInfoRows.ElementAtOrDefault(0).Add(<NAME_OBJECT><%= pFormInfo.UniqueName %></NAME_OBJECT>)
                formInfoRows.ElementAtOrDefault(0).Add(<VALUE_OBJECT><%= Convert.ToBase64String(SerializeStateInfoObject(pFormInfo)) %></VALUE_OBJECT>)
            End If

            ' The whole document is rewritten on every save. Any error while loading, editing or
            ' saving is swallowed.
            xmlDocument.Save(PositionFilePath)

        Catch ex As Exception
        End Try


    End Sub

    Private Sub SaveControlStateInfo(ByRef pControlByRef As Control, ByRef pFormInfo As FormStateInfo,
                                     ByRef pGCbyRef As GridControl())
        Try

            ' Only DataGridView, SplitContainerControl, GridControl and XtraTabControl produce
            ' entries. Any other control is only searched for such children and adds nothing
            ' itself.
            If Not TypeOf (pControlByRef) Is DataGridView AndAlso
               Not TypeOf (pControlByRef) Is SplitContainerControl AndAlso
               Not TypeOf (pControlByRef) Is GridControl AndAlso
               Not TypeOf (pControlByRef) Is XtraTabControl Then
                ' process custom Controls or user controls with children controls
                If pControlByRef.HasChildren Then
                    For Each AktControl As Control In pControlByRef.Controls
                        SaveControlStateInfo(AktControl, pFormInfo, pGCbyRef)
                    Next
                End If
                Exit Sub
            End If

            Dim pInfo As ControlStateInfo

            If TypeOf (pControlByRef) Is SplitContainerControl Then
                ' The parent's size is kept so that loading can resize the parent before applying
                ' the ratio.
                pInfo = New SplitterContainerStateInfo With {
                    .IsSplitterFixed = DirectCast(pControlByRef, SplitContainerControl).IsSplitterFixed,
                    .SplitterParentSize = CType(pControlByRef, SplitContainerControl).Parent.Size}
                If DirectCast(pControlByRef, SplitContainerControl).Horizontal Then
                    DirectCast(pInfo, SplitterContainerStateInfo).Horizontal = True
                    ' The splitter position is stored as ten-thousandths of the parent's width or
                    ' height. 250 pixels on a parent 1000 wide gives 10000 * 250 / 1000 = 2500.
                    DirectCast(pInfo, SplitterContainerStateInfo).Distance =
                        10000 * DirectCast(pControlByRef, SplitContainerControl).SplitterPosition / pControlByRef.Parent.Width
                Else
                    DirectCast(pInfo, SplitterContainerStateInfo).Horizontal = False
                    DirectCast(pInfo, SplitterContainerStateInfo).Distance =
                        10000 * DirectCast(pControlByRef, SplitContainerControl).SplitterPosition / pControlByRef.Parent.Height
                End If
            ElseIf TypeOf (pControlByRef) Is GridControl Then
                ' Every grid gets an entry, but layout and tile views keep an empty width list.
                pInfo = New GridViewStateInfo
                If CType(pControlByRef, GridControl).Views(0).GetType.Name <> "LayoutView" AndAlso
                   CType(pControlByRef, GridControl).Views(0).GetType.Name <> "TileView" Then

                    Dim aView = CType(CType(pControlByRef, GridControl).Views(0), GridView)

                    For i As Integer = 0 To aView.Columns.Count - 1
                        DirectCast(pInfo, GridViewStateInfo).ColumnWidths.Add(aView.Columns(i).Width)
                    Next
                    aView = Nothing

                    ' A full layout stream is added only when the grid's Name matches one in the
                    ' caller's array. Widths are kept for every column view regardless.
                    For Ix As Integer = 0 To pGCbyRef.Length - 1
                        If DirectCast(pControlByRef, GridControl).Name = pGCbyRef(Ix).Name Then
                            ' Store the full layout of the grid's main view
                            Dim ms As New MemoryStream
                            ' The layout is taken from MainView, while loading restores it into
                            ' Views(0).
                            CType(pControlByRef, GridControl).MainView.SaveLayoutToStream(ms, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                            DirectCast(pInfo, GridViewStateInfo).ms = ms

                            Exit For
                        End If
                    Next
                End If
            ElseIf TypeOf (pControlByRef) Is XtraTabControl Then
                pInfo = New XtraTabStateInfo With {.HeaderOrientation = CType(pControlByRef, XtraTabControl).HeaderOrientation}
            Else
                pInfo = New ControlStateInfo
            End If
            ' Common fields are filled for every recorded type. DataGridView takes the plain
            ' ControlStateInfo branch above.
            pInfo.Location = pControlByRef.Location
            pInfo.UniqueName = pControlByRef.Name
            pInfo.Size = pControlByRef.Size
            pInfo.TypeName = pControlByRef.GetType.ToString
            pInfo.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds

            ' Entries are appended in pre-order to one flat list, so the tree shape is not kept
            ' and loading relies on Name lookup alone.
            pFormInfo.ChildControlInfos.Add(pInfo)

            ' Recorded controls are still descended into, so a grid inside a splitter panel is
            ' found and stored too.
            For Each AktControl As Control In pControlByRef.Controls
                SaveControlStateInfo(AktControl, pFormInfo, pGCbyRef)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Serialize the state info to JSON as UTF-8 bytes
    ''' </summary>
    ''' <param name="pInfoByRef">state info to serialize</param>
    Private Function SerializeStateInfoObject(ByRef pInfoByRef As FormStateInfo) As Byte()
        Try
            ' TypeNameHandling.Auto writes a $type property wherever an object's runtime type
            ' differs from its declared type. This lets the derived state infos in
            ' ChildControlInfos round-trip. The same converter list is used when deserializing, so
            ' both sides must be kept in step.
            Dim jsonSerializerSettings = New JsonSerializerSettings With {
                .TypeNameHandling = TypeNameHandling.Auto,
                .Converters = New List(Of JsonConverter) From {
                    New MemoryStreamJsonConverter()
                }
            }

            Dim jsonString = JsonConvert.SerializeObject(pInfoByRef, jsonSerializerSettings)
            Dim byteArray = Text.Encoding.UTF8.GetBytes(jsonString)
            Return byteArray
        Catch ex As Exception
            ' Any serialization failure yields Nothing instead of an exception.
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Deserialize form from json in bytearray
    ''' </summary>
    ''' <param name="pDataByRef">deserialize form from data</param>
    ''' <returns>the state info, or Nothing if the data cannot be read</returns>
    Public Function DeserializeByteArrayToForm(ByRef pDataByRef As Byte()) As FormStateInfo
        Try
            Using memStream As MemoryStream = New MemoryStream(pDataByRef)
                Dim jsonSerializerSettings = New JsonSerializerSettings With {
                    .TypeNameHandling = TypeNameHandling.Auto,
                    .Converters = New List(Of JsonConverter) From {
                        New MemoryStreamJsonConverter()
                    }
                }
                Dim jsonString = Text.Encoding.UTF8.GetString(memStream.ToArray())
                ' Type names are checked before deserializing with TypeNameHandling.Auto, so JSON
                ' that names any type outside the state info classes yields Nothing and is never
                ' instantiated. Invalid JSON makes JToken.Parse throw inside the check, and the
                ' Catch below returns Nothing.
                If Not HasOnlyStateInfoTypes(jsonString) Then Return Nothing
                Return JsonConvert.DeserializeObject(Of FormStateInfo)(jsonString, jsonSerializerSettings)
            End Using

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Check that every type name in the json is one of the state info types
    ''' </summary>
    ''' <param name="pJson">json to check</param>
    ''' <returns>True if only state info types are named</returns>
    Private Shared Function HasOnlyStateInfoTypes(pJson As String) As Boolean
        ' Allowed types are matched by full type name and simple assembly name.
        Dim knownTypes As Type() = {GetType(FormStateInfo), GetType(ControlStateInfo), GetType(GridViewStateInfo),
                                    GetType(SplitterContainerStateInfo), GetType(XtraTabStateInfo), GetType(UcHelpStateInfo)}
        Dim root = TryCast(JToken.Parse(pJson), JContainer)
        ' A JSON value that is neither an object nor an array, such as a bare string, has no $type
        ' properties to check and passes.
        If root Is Nothing Then Return True
        ' Descendants covers every nesting level, so $type entries inside the child list are
        ' checked as well as the one at the root.
        For Each prop As JProperty In root.Descendants().OfType(Of JProperty)()
            If prop.Name <> "$type" Then Continue For
            If prop.Value.Type <> JTokenType.String Then Return False
            Dim parts = prop.Value.ToString().Split(","c)
            ' A $type value must be exactly a type name and an assembly name separated by one
            ' comma, the form Json.NET writes by default. An assembly-qualified name with version
            ' or culture parts has more commas and is rejected, as is a generic type name whose
            ' argument list contains commas.
            If parts.Length <> 2 Then Return False
            Dim typeName = parts(0).Trim()
            Dim assemblyName = parts(1).Trim()
            If Not knownTypes.Any(Function(t) t.FullName = typeName AndAlso t.Assembly.GetName().Name = assemblyName) Then Return False
        Next
        Return True
    End Function


    ''' <summary>
    ''' import from XML
    ''' </summary>
    ''' <param name="pFileName">file to read</param>
    ''' <returns>the state info read from the file</returns>
    Private Function ImportFormStateInfoFromXML(ByVal pFileName As String) As FormStateInfo
        ' XmlSerializer needs the derived types named up front to read or write them where only
        ' the base type is declared.
        Dim List = New List(Of Type) From _
                   {GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo),
                    GetType(UcHelpStateInfo)}
        Dim Serializer As XmlSerializer = New XmlSerializer(GetType(FormStateInfo), List.ToArray())
        Using fileReader As New StreamReader(pFileName)
            Dim Info = DirectCast(Serializer.Deserialize(fileReader), FormStateInfo)
            fileReader.Close()
            Return Info
        End Using
    End Function

    ''' <summary>
    ''' export to XML
    ''' </summary>
    ''' <param name="pFilename">file to write</param>
    ''' <param name="pInfo">state info to write</param>
    Private Sub ExportFormStateInfoToXML(ByVal pFilename As String, ByVal pInfo As FormStateInfo)
        Dim List = New List(Of Type) From _
                   {GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo),
                    GetType(UcHelpStateInfo)}
        Dim Serializer As New XmlSerializer(GetType(FormStateInfo), List.ToArray())
        ' FileMode.Create replaces any existing file.
        Dim Stream As New FileStream(pFilename, FileMode.Create)
        Serializer.Serialize(Stream, pInfo)
        Stream.Close()
    End Sub

    ''' <summary>
    ''' LoadFilterValues
    ''' </summary>
    ''' <param name="pGVbyRef">grid view whose auto filter row is filled</param>
    Public Shared Sub LoadFilterValues(ByRef pGVbyRef As GridView)
        ' read index and filter string
        Dim Anz As Integer = pGVbyRef.ActiveFilter.Count
        ' The loop runs once per active column filter and takes one And-separated segment from the
        ' front of the filter string on each pass. The number of segments therefore has to match
        ' the number of filters.
        Dim znrstrC As String = pGVbyRef.ActiveFilterString

        '   load the filteroperator
        For ac As Integer = 0 To Anz - 1

            ' Every segment except the last is followed by " And ". The slice keeps the text up to
            ' and including "And": IndexOf points at the leading space, and the four added
            ' characters cover " And".
            If znrstrC.Contains(" And ") Then
                Dim znrsub As String = znrstrC.Substring(0, znrstrC.IndexOf(" And ") + 4)
                ' The field name is the text between the first [ and the next ].
                Dim fieldfilt As String = znrsub.Substring(znrsub.IndexOf("[") + 1,
                                                           znrsub.IndexOf("]", znrsub.IndexOf("[")) -
                                                           znrsub.IndexOf("[") - 1)
                ' A segment containing = is an equality comparison. Any other segment is treated
                ' as a function form, whose value sits between the first quote and the closing
                ' parenthesis.
                If znrsub.Contains("=") Then
                    '   ohne Or
                    Dim znrsub2 As String = znrsub.Substring(znrsub.IndexOf("=") + 2)
                    ' For "[Name] = 'abc' And [City] = 'x'", the slice up to "And" is "[Name] =
                    ' 'abc' And". Skipping "= " and removing quotes leaves "abc And", and cutting
                    ' the last four characters gives "abc".
                    Dim valumod As String = znrsub2.Replace("'", "")

                    If valumod.Contains("And") Then
                        Dim valumod2 As String = valumod.Substring(0, valumod.Length - 4)

                        ' The value goes into the auto filter row cell of the named column, so
                        ' Columns(fieldfilt) has to find a column with that field name.
                        pGVbyRef.SetRowCellValue(GridControl.AutoFilterRowHandle, pGVbyRef.Columns(fieldfilt),
                                                 valumod2)
                    Else
                        pGVbyRef.SetRowCellValue(GridControl.AutoFilterRowHandle, pGVbyRef.Columns(fieldfilt), valumod)
                    End If

                    Dim subtextvar As Integer = znrsub.Length

                    ' Dropping the whole slice leaves the remaining segments, starting with the
                    ' space before the next [, which the IndexOf lookups tolerate.
                    znrstrC = znrstrC.Substring(subtextvar)
                Else
                    ' For Contains([Name], 'ab') And ..., the text between the first quote and the
                    ' following ) is ab', and dropping its last character gives ab.
                    Dim znrsub2 As String = znrsub.Substring(znrsub.IndexOf("'") + 1,
                                                             znrsub.IndexOf(")", znrsub.IndexOf("'")) -
                                                             znrsub.IndexOf("'") - 1)
                    Dim valumod As String = znrsub2.Substring(0, znrsub2.Length - 1)
                    Dim subtextvar As Integer = znrsub.Length

                    pGVbyRef.SetRowCellValue(GridControl.AutoFilterRowHandle, pGVbyRef.Columns(fieldfilt), valumod)
                    znrstrC = znrstrC.Substring(subtextvar)
                End If
            Else
                ' The last or only segment has no trailing And.
                Dim fieldfilt As String = znrstrC.Substring(znrstrC.IndexOf("[") + 1,
                                                            znrstrC.IndexOf("]", znrstrC.IndexOf("[")) -
                                                            znrstrC.IndexOf("[") - 1)
                If znrstrC.Contains("=") Then
                    ' Everything after "= " is taken with all quotes removed, so [City] = 'x'
                    ' gives x, and a value that itself contains a quote loses it.
                    Dim znrsub As String = znrstrC.Substring(znrstrC.IndexOf("=") + 2).Replace("'", "")

                    pGVbyRef.SetRowCellValue(GridControl.AutoFilterRowHandle, pGVbyRef.Columns(fieldfilt), znrsub)
                Else
                    Dim valume As String = znrstrC.Substring(znrstrC.IndexOf("'") + 1,
                                                             znrstrC.IndexOf(")", znrstrC.IndexOf("'")) -
                                                             znrstrC.IndexOf("'") - 1)

                    Dim valumod As String = valume.Substring(0, valume.Length - 1)
                    ' Cutting after the first ) leaves any trailing text for a later pass.
                    Dim subtextvar As Integer = znrstrC.IndexOf(")") + 1

                    pGVbyRef.SetRowCellValue(GridControl.AutoFilterRowHandle, pGVbyRef.Columns(fieldfilt), valumod)
                    znrstrC = znrstrC.Substring(subtextvar)
                End If
            End If
        Next
    End Sub

End Class
