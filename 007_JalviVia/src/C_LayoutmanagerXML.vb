' Stores and restores the window and control layout of DevExpress forms and user controls in one
' XML file, keyed by the form or control name. Saving walks the control tree into a FormStateInfo
' with a flat list of entries for split containers, grids, tab controls and standard grids. That
' state is serialized to JSON with embedded type names and written Base64-encoded into a POSITION
' element of the file. Loading finds that element by name, decodes and type-checks the JSON, and
' applies window state, position and size scaled to the current primary screen. It then applies
' each entry to the control with the same name anywhere in the tree. Full grid layouts round-trip
' only for grids whose names appear in the arrays passed to both the save and the load call.
Imports System.ComponentModel
Imports DevExpress
Imports DevExpress.Utils.Filter
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO
Imports System.Xml.Serialization
Imports CalbeTra
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Text
Imports Newtonsoft.Json

''' <summary>
''' Each instance works against one directory. Its loads and saves share only the file path computed
''' from it, and bolValid records whether LoadFormDX applied a stored state.
''' </summary>
Public Class C_LayoutmanagerXML
    Private ReadOnly _strPath As String
    ''' <summary>
    ''' This holds only the file name: the product name with spaces turned into underscores, plus a
    ''' fixed suffix. PositionFilePath joins it with the directory.
    ''' </summary>
    Private ReadOnly _PositionFilePath As String =
            Replace(Application.ProductName, " ", "_") & "_Position.xml"
    ''' <summary>
    ''' Leerer Constructor für das Setzen der Startposition
    ''' </summary>
    Public Sub New()
        ' Without a directory argument, the per-user local application data folder is used.
        _strPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    End Sub

    ''' <summary>
    ''' The given directory is checked only when PositionFilePath is read. If it does not exist at
    ''' that moment, the local application data folder is used instead.
    ''' </summary>
    Public Sub New(_strDirectoryPath As String)
        _strPath = _strDirectoryPath
    End Sub

    ''' <summary>
    ''' This class only ever sets it to True, in LoadFormDX after a saved state was applied. Nothing
    ''' here resets it.
    ''' </summary>
    Public bolValid As Boolean


    ''' <summary>
    ''' The path is recomputed on every access, so a directory that appears or disappears between
    ''' calls changes which file is read or written.
    ''' </summary>
    Public ReadOnly Property PositionFilePath As String
        Get
            Dim strPath = _strPath
            If Not Directory.Exists(strPath) Then
                strPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            End If
            Return IO.Path.Combine(strPath, _PositionFilePath)
        End Get
    End Property

    ''' <summary>
    ''' Only the saved top-left corner is tested against each screen's working area, and size is
    ''' ignored. A window whose corner lies on any screen counts as visible even if most of it does
    ''' not.
    ''' </summary>
    Private Shared Function IsOnScreen(info As FormStateInfo) As Boolean
        For Each scr As Screen In Screen.AllScreens
            Dim ptCheck As New Point(info.Location.X, info.Location.Y)
            If scr.WorkingArea.Contains(ptCheck) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Restores a form from the entry whose NAME_OBJECT equals the form's Name. Any failure, from
    ''' an unreadable file to a control that rejects its saved values, ends the method silently and
    ''' keeps whatever was applied so far. The gc array names the grids whose full layouts are
    ''' restored.
    ''' </summary>
    Public Sub LoadFormDX(ByRef objform As DevExpress.XtraEditors.XtraForm, ByRef gc() As DevExpress.XtraGrid.GridControl)
        Try

            Dim info As FormStateInfo
            ' If no file exists we have no need to perform any actions
            If Not File.Exists(PositionFilePath) Then Exit Sub
            Dim bytes As Byte() = Nothing


            Dim FilterText = objform.Name.ToString

            Try
                Dim xml As XDocument = XDocument.Load(PositionFilePath)
                ' Only the first POSITION with a matching name is used. positions.Value is the VB
                ' XML extension that yields the first element's value, or Nothing when no element
                ' matched.
                Dim positions = From POSITION In
                                   xml.Elements("POSITION_TABLE").Elements("DATA").Elements("POSITION")
                               Where POSITION.Elements("NAME_OBJECT").Value.ToString = FilterText
                If Not positions.Value Is Nothing Then

                    ' An empty VALUE_OBJECT leaves bytes as Nothing, which later leads to centring
                    ' the form.
                    If Not positions.ElementAt(0).Elements("VALUE_OBJECT").Value.ToString = "" Then
                        bytes = Convert.FromBase64String(positions.ElementAt(0).Elements("VALUE_OBJECT").Value.ToString)
                    End If
                End If
            Catch ex As Exception
                ' A file that cannot be loaded or parsed, or Base64 text that cannot be decoded,
                ' leaves the form untouched and bolValid unchanged.
                Exit Sub
            End Try

            If IsNothing(bytes) Then
                info = Nothing
            Else
                ' Undecodable or type-rejected data gives Nothing here, which takes the same
                ' centring path as a missing entry.
                info = DeserializeByteArrayToForm(bytes)
            End If

            If IsNothing(info) Then
                objform.StartPosition = FormStartPosition.CenterScreen
            Else
                ' The window state must be set first because the size step below runs only when
                ' the form ends up in Normal state.
                objform.WindowState = info.WindowState ' Zwingend!!!!!
                If IsOnScreen(info) Then
                    ' Position is scaled by the ratio of the current primary screen to the one
                    ' recorded at save time. For example, a saved Y of 100 with a saved height of
                    ' 1080 becomes 200 on a screen 2160 pixels high; the Double result is
                    ' converted to Integer on assignment.
                    objform.Top = (info.Location.Y * Screen.PrimaryScreen.Bounds.Height / info.PrimaryScreenBounds.Height)
                    objform.Left = (info.Location.X * Screen.PrimaryScreen.Bounds.Width / info.PrimaryScreenBounds.Width)
                Else
                    ' A saved corner outside every working area falls back to centring rather than
                    ' placing the form there.
                    objform.StartPosition = FormStartPosition.CenterScreen
                End If
                ' Only forms with resizable borders get the saved size back, scaled like the
                ' position. Fixed-size forms keep their designed size.
                If objform.WindowState = FormWindowState.Normal AndAlso
                   (objform.FormBorderStyle = FormBorderStyle.Sizable Or
                   objform.FormBorderStyle = FormBorderStyle.SizableToolWindow) Then
                    objform.Width = (info.Size.Width * Screen.PrimaryScreen.Bounds.Width / info.PrimaryScreenBounds.Width)
                    objform.Height = (info.Size.Height * Screen.PrimaryScreen.Bounds.Height / info.PrimaryScreenBounds.Height)
                End If

                ' Child entries form a flat list, so nesting does not matter: each entry is
                ' matched by name anywhere in the form.
                For Each cinfo As ControlStateInfo In info.ChildControlInfos
                    LoadControlStateInfo(objform, cinfo, gc)
                Next
                bolValid = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies one saved entry to the first control with the same name found anywhere below the
    ''' form; unknown names are ignored. The entry is cast to the subtype expected for that control,
    ''' and a mismatch throws into the caller's handler.
    ''' </summary>
    Private Sub LoadControlStateInfo(ByRef form As System.Windows.Forms.Form,
                                     ByRef info As ControlStateInfo, ByRef gc() As DevExpress.XtraGrid.GridControl)
        Dim ctls() = form.Controls.Find(info.UniqueName, True)
        ' If conrol is found
        If ctls.Length > 0 Then
            Dim ctl = ctls(0)
            If TypeOf (ctl) Is XtraEditors.SplitContainerControl Then
                With DirectCast(ctl, XtraEditors.SplitContainerControl)
                    ' Fixed splitters keep their designed position.
                    If (.IsSplitterFixed = False) Then
                        ' An all-zero size means nothing was recorded, so the parent keeps its
                        ' current size.
                        If (CType(info, SplitterContainerStateInfo).SplitterParentSize <> New System.Drawing.Size) Then
                            ctl.Parent.Size = CType(info, SplitterContainerStateInfo).SplitterParentSize
                        End If
                        If (.Horizontal) Then
                            ' Distance is stored in ten-thousandths of the parent's width
                            ' (horizontal) or height, matching SaveControlStateInfo. For example,
                            ' 2500 on a parent 800 pixels wide gives a splitter position of 200.
                            Dim valueInPoints As Integer =
                                (CType(info, SplitterContainerStateInfo).Distance * ctl.Parent.Width / 10000)
                            .SplitterPosition = valueInPoints
                            Exit Sub
                        Else
                            Dim valueInPoints As Integer =
                                (CType(info, SplitterContainerStateInfo).Distance * ctl.Parent.Height / 10000)
                            .SplitterPosition = valueInPoints
                            Exit Sub
                        End If
                    End If
                End With
            ElseIf TypeOf (ctl) Is GridControl Then
                Dim bolNoLOadText As Boolean

                ' Views(0) is taken as the grid's view, and its type name decides how widths are
                ' applied. Banded views need SetColumnWidth, layout and tile views get neither
                ' widths nor a layout restore, and every other view is treated as a GridView.
                If DirectCast(ctl, GridControl).Views.Item(0).GetType.Name = "AdvBandedGridView" Then
                    bolNoLOadText = True
                    With DirectCast(DirectCast(ctl, GridControl).Views.Item(0), DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView)
                        For i As Integer = 0 To DirectCast(.Columns, DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumnCollection).Count - 1
                            ' Widths are matched by column index, so they only line up while the
                            ' column order is unchanged. Columns beyond the saved count keep their
                            ' width.
                            If (i < DirectCast(info, GridViewStateInfo).ColumnWidths.Count) Then
                                .SetColumnWidth(DirectCast(.Columns, DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumnCollection).Item(i), DirectCast(info, GridViewStateInfo).ColumnWidths(i))
                            End If
                        Next
                    End With
                Else
                    If DirectCast(ctl, GridControl).Views.Item(0).GetType.Name = "LayoutView" Then
                        bolNoLOadText = False
                    Else
                        If DirectCast(ctl, GridControl).Views.Item(0).GetType.Name = "TileView" Then
                            bolNoLOadText = False
                        Else
                            bolNoLOadText = True
                            With DirectCast(DirectCast(ctl, GridControl).Views.Item(0), DevExpress.XtraGrid.Views.Grid.GridView)
                                For i As Integer = 0 To DirectCast(.Columns, GridColumnCollection).Count - 1
                                    If (i < DirectCast(info, GridViewStateInfo).ColumnWidths.Count) Then
                                        .Columns.Item(i).Width = DirectCast(info, GridViewStateInfo).ColumnWidths(i)
                                    End If

                                Next
                            End With
                        End If
                    End If
                End If
                ' The full layout is restored only when this grid's Name is in the caller's array.
                If bolNoLOadText Then
                    For i As Integer = 0 To gc.Length - 1 Step +1
                        If CType(ctl, GridControl).Name = gc(i).Name Then
                            GV_Load(info, DirectCast(CType(ctl, GridControl).Views.Item(0), GridView))
                            Exit For
                        End If
                    Next
                End If

            ElseIf TypeOf (ctl) Is XtraTab.XtraTabControl Then
                With DirectCast(ctl, XtraTab.XtraTabControl)
                    .HeaderOrientation = CType(info, XtraTabStateInfo).HeaderOrientation
                End With
            End If

        End If
    End Sub
    ''' <summary>
    ''' Recursively sets Ist to True when a control with no children has the type name GMapControl.
    ''' Controls that have children are only searched, not tested themselves, and Ist is never set
    ''' back to False, so the caller provides its starting value.
    ''' </summary>
    Private Shared Sub IsGmap(ByRef c As System.Windows.Forms.Control.ControlCollection, ByRef Ist As Boolean)
        For i As Integer = 0 To c.Count - 1
            If c.Item(i).Controls.Count = 0 Then
                If c(i).GetType.Name = "GMapControl" Then
                    Ist = True
                End If
            Else
                IsGmap(c(i).Controls, Ist)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restores a saved grid layout but keeps the captions, numeric display formats and hidden
    ''' columns that the code gave the view before the restore. Buffer is present only when the grid
    ''' was named in the array at save time.
    ''' </summary>
    Public Shared Sub GV_Load(ByRef info As ControlStateInfo, ByRef gv As GridView)
        ' The snapshot holds, per column, the field name, caption, visibility and numeric format
        ' string, which is empty for non-numeric formats. It is taken before the layout overwrites
        ' these values.
        Dim columnlistAk_old As New ArrayList()
        For i As Integer = 0 To gv.Columns.Count - 1 Step +1
            Dim DispForm As String = ""
            If gv.Columns.Item(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric Then
                DispForm = gv.Columns.Item(i).DisplayFormat.FormatString
            End If
            columnlistAk_old.Add(New Object() {gv.Columns.Item(i).FieldName, gv.Columns.Item(i).Caption, gv.Columns.Item(i).Visible, DispForm})
        Next

        Try
            If Not IsNothing(DirectCast(info, GridViewStateInfo).Buffer) Then
                Dim ms = DirectCast(info, GridViewStateInfo).Buffer
                ' The stream is rewound because RestoreLayoutFromStream reads from the current
                ' position, which may sit at the end after an earlier write or read.
                ms.Position = 0
                gv.RestoreLayoutFromStream(ms)
                ' Filter values are replayed only after the layout has brought back the view's
                ' active filter.
                LoadFilterValues(gv)
            End If

        Catch ex As Exception
            ' After a failed restore the view is reset to a neutral state: no grouping, filters,
            ' sorting, selection or summaries, and all columns shown and best-fitted.
            gv.ClearGrouping()
            gv.ClearColumnsFilter()
            gv.ClearSorting()
            gv.ClearSelection()
            gv.ClearColumnErrors()
            gv.ClearDocument()
            gv.GroupSummary.Clear()
            For i As Integer = 0 To gv.Columns.Count - 1 Step +1
                gv.Columns.Item(i).Summary.Clear()
                gv.Columns.Item(i).Visible = True
                gv.Columns.Item(i).BestFit()
            Next
            gv.OptionsView.ColumnAutoWidth = False
        End Try
        ' A column ends up visible only if it is visible both after the restore and in the
        ' snapshot. A column the code hid but the saved layout shows is hidden again, one the
        ' layout hid stays hidden, and columns missing from the snapshot end up hidden.
        For i As Integer = 0 To gv.Columns.Count - 1 Step +1
            If gv.Columns.Item(i).Visible = False Then

                For ii As Integer = 0 To columnlistAk_old.Count - 1 Step +1
                    If gv.Columns.Item(i).FieldName = columnlistAk_old.Item(ii)(0) Then
                        If columnlistAk_old.Item(ii)(2) = False Then
                            ' Columns hidden both before and after the restore are also locked
                            ' against moving.
                            gv.Columns.Item(i).OptionsColumn.AllowMove = False
                        End If
                    End If
                Next
            Else
                ' Visible columns are first hidden and locked. They are reopened below only when
                ' the snapshot had them visible, taking the snapshot's caption and numeric format.
                gv.Columns.Item(i).Visible = False
                gv.Columns.Item(i).OptionsColumn.AllowMove = False
                For ii As Integer = 0 To columnlistAk_old.Count - 1 Step +1
                    If gv.Columns.Item(i).FieldName = columnlistAk_old.Item(ii)(0) Then
                        If columnlistAk_old.Item(ii)(2) = True Then
                            gv.Columns.Item(i).Visible = True
                            gv.Columns.Item(i).OptionsColumn.AllowMove = True
                            gv.Columns.Item(i).Caption = columnlistAk_old.Item(ii)(1)
                            If Not columnlistAk_old.Item(ii)(3) = "" Then
                                gv.Columns.Item(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                gv.Columns.Item(i).DisplayFormat.FormatString = columnlistAk_old.Item(ii)(3)
                            End If

                        End If
                    End If
                Next

            End If
        Next

        gv.MoveBy(0)

    End Sub
    ''' <summary>
    ''' The user-control counterpart of the form overload: it finds the first control with the
    ''' entry's name anywhere below the user control and hands it on.
    ''' </summary>
    Private Sub LoadControlStateInfo(ByRef xuc As DevExpress.XtraEditors.XtraUserControl,
                                     ByRef info As ControlStateInfo, ByRef pGCbyRef() As DevExpress.XtraGrid.GridControl)
        Dim ctls() = xuc.Controls.Find(info.UniqueName, True)

        ' If conrol is found
        If ctls.Length > 0 Then
            LoadControlStateInfoCtr1(ctls(0), info, pGCbyRef)
        End If
    End Sub
    ''' <summary>
    ''' Only DataGridView, WinForms SplitContainer and GridControl targets are handled here. Entries
    ''' for other controls under a user control are ignored.
    ''' </summary>
    Private Sub LoadControlStateInfoCtr1(ByRef pControlByRef As Control,
                                     ByRef info As ControlStateInfo, ByRef pGCbyRef() As DevExpress.XtraGrid.GridControl)
        If TypeOf (pControlByRef) Is DataGridView Then
            For i As Integer = 0 To DirectCast(pControlByRef, DataGridView).Columns.Count - 1
                If (i < DirectCast(info, GridViewStateInfo).ColumnWidths.Count) Then
                    DirectCast(pControlByRef, DataGridView).Columns.Item(i).Width =
                        DirectCast(info, GridViewStateInfo).ColumnWidths(i)
                End If
            Next
        Else
            If TypeOf (pControlByRef) Is SplitContainer Then
                With DirectCast(pControlByRef, SplitContainer)
                    If (.IsSplitterFixed = False) Then
                        ' Here Distance is scaled by the ratio of the current to the saved primary
                        ' screen height or width, not by parent size as for DevExpress split
                        ' containers. For example, 300 saved on a screen 1080 pixels high becomes
                        ' 600 on one 2160 pixels high.
                        If .Orientation = System.Windows.Forms.Orientation.Horizontal Then
                            .SplitterDistance =
                                CType(info, SplitterContainerStateInfo).Distance *
                                System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height /
                                info.PrimaryScreenBounds.Height
                        Else
                            .SplitterDistance =
                                CType(info, SplitterContainerStateInfo).Distance *
                                System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / info.PrimaryScreenBounds.Width
                        End If
                    End If

                End With
            Else
                If TypeOf (pControlByRef) Is DevExpress.XtraGrid.GridControl Then
                    Dim blFound As Boolean = False
                    ' Banded and plain grid views get their widths by index and, if named in the
                    ' array, their full layout through GVLoad. Layout, tile and card views are
                    ' skipped entirely.
                    If DirectCast(pControlByRef, DevExpress.XtraGrid.GridControl).Views.Item(0).GetType.Name =
                       "AdvBandedGridView" Then
                        blFound = True
                        With DirectCast(DirectCast(pControlByRef, DevExpress.XtraGrid.GridControl).Views.Item(0),
                                        DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView)
                            For i As Integer = 0 To DirectCast(.Columns,
                                                               DevExpress.XtraGrid.Views.BandedGrid.
                                                                   BandedGridColumnCollection).Count - 1
                                If (i < DirectCast(info, GridViewStateInfo).ColumnWidths.Count) Then
                                    .SetColumnWidth(
                                        DirectCast(.Columns,
                                                   DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumnCollection).
                                            Item(i),
                                        DirectCast(info, GridViewStateInfo).ColumnWidths(i))
                                End If
                            Next
                        End With
                    Else
                        If DirectCast(pControlByRef, DevExpress.XtraGrid.GridControl).Views.Item(0).GetType.Name =
                           "LayoutView" Then
                        Else
                            If DirectCast(pControlByRef, DevExpress.XtraGrid.GridControl).Views.Item(0).GetType.Name =
                           "TileView" Then
                            Else
                                If DirectCast(pControlByRef, DevExpress.XtraGrid.GridControl).Views.Item(0).GetType.Name =
                               "CardView" Then
                                Else
                                    blFound = True
                                    With DirectCast(DirectCast(pControlByRef, DevExpress.XtraGrid.GridControl).Views.Item( _
                                    0), GridView)
                                        For i As Integer = 0 To DirectCast(.Columns, GridColumnCollection).Count - 1
                                            If (i < DirectCast(info, GridViewStateInfo).ColumnWidths.Count) Then
                                                .Columns.Item(i).Width = DirectCast(info, GridViewStateInfo).ColumnWidths(i)
                                            End If

                                        Next
                                    End With
                                End If
                            End If
                        End If
                    End If
                    If blFound = True Then
                        For i As Integer = 0 To pGCbyRef.Length - 1 Step +1
                            If CType(pControlByRef, GridControl).Name = pGCbyRef(i).Name Then
                                GVLoad(info, DirectCast(CType(pControlByRef, GridControl).Views.Item(0), GridView))
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Läd die Enstellungen eines Gridviews
    ''' </summary>
    Public Shared Sub GVLoad(ByRef pInfoByRef As ControlStateInfo, ByRef pGVbyRef As GridView)
        ' Unlike GV_Load, this snapshot also keeps AllowMove, and afterwards only captions, move
        ' permission and numeric formats are put back. Visibility stays as the restored layout set
        ' it, and no filter values are replayed.
        Dim columnlistAk_old As New ArrayList()
        For i As Integer = 0 To pGVbyRef.Columns.Count - 1 Step +1
            Dim DispForm As String = ""
            If pGVbyRef.Columns.Item(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric Then
                DispForm = pGVbyRef.Columns.Item(i).DisplayFormat.FormatString
            End If
            columnlistAk_old.Add(New Object() {pGVbyRef.Columns.Item(i).FieldName, pGVbyRef.Columns.Item(i).Caption, pGVbyRef.Columns.Item(i).Visible, pGVbyRef.Columns.Item(i).OptionsColumn.AllowMove, DispForm})
        Next

        Try
            If Not IsNothing(DirectCast(pInfoByRef, GridViewStateInfo).Buffer) Then
                Dim xms = DirectCast(pInfoByRef, GridViewStateInfo).Buffer
                xms.Position = 0
                pGVbyRef.RestoreLayoutFromStream(xms)
            End If

        Catch ex As Exception
            ' The reset matches GV_Load's except that column visibility is left as it is.
            pGVbyRef.ClearGrouping()
            pGVbyRef.ClearColumnsFilter()
            pGVbyRef.ClearSorting()
            pGVbyRef.ClearSelection()
            pGVbyRef.ClearColumnErrors()
            pGVbyRef.ClearDocument()
            pGVbyRef.GroupSummary.Clear()
            For i As Integer = 0 To pGVbyRef.Columns.Count - 1 Step +1
                pGVbyRef.Columns.Item(i).Summary.Clear()
                pGVbyRef.Columns.Item(i).BestFit()
            Next
            pGVbyRef.OptionsView.ColumnAutoWidth = False
        End Try

        ' Each column takes its values from the first snapshot entry with the same field name;
        ' Exit For stops at that match.
        For i As Integer = 0 To pGVbyRef.Columns.Count - 1 Step +1
            For ii As Integer = 0 To columnlistAk_old.Count - 1 Step +1
                If pGVbyRef.Columns.Item(i).FieldName = columnlistAk_old.Item(ii)(0) Then
                    pGVbyRef.Columns.Item(i).Caption = columnlistAk_old.Item(ii)(1)
                    pGVbyRef.Columns.Item(i).OptionsColumn.AllowMove = columnlistAk_old.Item(ii)(3)
                    If Not columnlistAk_old.Item(ii)(4) = "" Then
                        pGVbyRef.Columns.Item(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        pGVbyRef.Columns.Item(i).DisplayFormat.FormatString = columnlistAk_old.Item(ii)(4)
                    End If
                    Exit For
                End If
            Next
           Next

        pGVbyRef.MoveBy(0)
    End Sub

    ''' <summary>
    ''' Records the form's bounds, window state and primary screen size, then the state of its
    ''' supported descendants, and writes all of it under the form's Name. The gc array selects the
    ''' grids whose full layout is saved, and LoadFormDX must receive those grids too for the layout
    ''' to be applied.
    ''' </summary>
    Public Sub SaveFormDX(ByRef objform As DevExpress.XtraEditors.XtraForm, ByRef gc() As DevExpress.XtraGrid.GridControl)
        Dim info As New FormStateInfo With
            {
                .UniqueName = objform.Name,
                .Location = objform.Location,
                .Size = objform.Size,
                .WindowState = objform.WindowState,
                .TypeName = objform.GetType.ToString,
                .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds
            }

        For i As Integer = 0 To objform.Controls.Count - 1
            Dim c As Control = objform.Controls(i)
            SaveControlStateInfo(c, info, gc)
        Next
        ' Saving comes before the widget disposal below, so the state is captured while those
        ' controls still exist.
        SaveFormStateInfoToDatabase(info)
        If objform.GetType.BaseType.Name = "RibbonForm" Then
            dispProc(objform.Controls)
        End If
    End Sub


    ''' <summary>
    ''' Walks the control tree and disposes each WidgetContainer's document, along with its
    ''' maximized control if there is one. Found containers are not searched further. Counting down
    ''' keeps the remaining indices valid if a disposal removes a control from the collection.
    ''' </summary>
    Private Sub dispProc(Ctrls As Control.ControlCollection)
        Dim typeName As String
        For i As Integer = Ctrls.Count - 1 To 0 Step -1
            typeName = Ctrls(i).GetType.Name
            If typeName = "WidgetContainer" Then
                With CType(Ctrls(i), DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document
                    .MaximizedControl?.Dispose()
                    .Dispose()
                End With
            Else
                If Ctrls(i).Controls.Count <> 0 Then
                    dispProc(Ctrls(i).Controls)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same lookup and decoding as LoadFormDX, but for a user control; an empty pName keys
    ''' the lookup by the control's Name. Only child entries are applied, not location or size, and
    ''' True is returned once they have been. A missing file, unreadable file, missing entry or
    ''' rejected data returns False, and errors while applying entries are not caught here.
    ''' </summary>
    Public Function LoadUctDX(ByRef pUctByRef As DevExpress.XtraEditors.XtraUserControl, ByVal pName As String,
                              ByRef pGCByRef() As DevExpress.XtraGrid.GridControl) As Boolean
        Dim bol As Boolean = False
        Dim info As FormStateInfo
        ' If no file exists we have no need to perform any actions
        If File.Exists(PositionFilePath) = False Then
            bol = False
            Return bol
        End If
        Dim bytes As Byte() = Nothing
        Dim FilterText As String
        FilterText = If(pName = "", pUctByRef.Name.ToString, pName)
        Try
            Dim xml As XDocument = XDocument.Load(PositionFilePath)
            Dim positions = From POSITION In
                               xml.Elements("POSITION_TABLE").Elements("DATA").Elements("POSITION")
                           Where POSITION.Elements("NAME_OBJECT").Value.ToString = FilterText
            If Not positions.Value Is Nothing Then


                If Not positions.ElementAt(0).Elements("VALUE_OBJECT").Value.ToString = "" Then
                    bytes = Convert.FromBase64String(positions.ElementAt(0).Elements("VALUE_OBJECT").Value.ToString)
                End If
            End If
        Catch ex As Exception
            bol = False
            Return bol
        End Try

        If IsNothing(bytes) Then
            info = Nothing
        Else
            info = DeserializeByteArrayToForm(bytes)
        End If

        If info Is Nothing Then
            bol = False
            Return bol
        Else
            For i As Integer = 0 To info.ChildControlInfos.Count - 1 Step +1
                LoadControlStateInfo(pUctByRef, info.ChildControlInfos.Item(i), pGCByRef)
            Next
            bol = True
            Return bol
        End If

    End Function
    Public Function LoadUctDX(ByRef pUctByRef As DevExpress.XtraEditors.XtraUserControl, ByVal pName As String) As Boolean
        ' Passing an empty grid array means no grid has its full layout restored, though column
        ' widths still are.
        Return LoadUctDX(pUctByRef, pName, New DevExpress.XtraGrid.GridControl() {})
    End Function
    Public Sub SaveUctDX(ByRef pUcByRef As DevExpress.XtraEditors.XtraUserControl, Optional ByVal pName As String = "")
        ' Saves without any full grid layouts. An empty pName keys the entry by the control's
        ' Name.
        SaveUctDX(pUcByRef, pName, New DevExpress.XtraGrid.GridControl() {})
    End Sub
    Public Sub SaveUctDX(ByRef pUcByRef As DevExpress.XtraEditors.XtraUserControl, ByVal pName As String,
                         ByRef pGCbyRef() As DevExpress.XtraGrid.GridControl)
        ' The key must match the one given to LoadUctDX. Window state is always recorded as Normal
        ' because a user control has none of its own.
        Dim info As New FormStateInfo With {
                                            .UniqueName = If(pName = "", pUcByRef.Name, pName),
                                            .Location = pUcByRef.Location,
                                            .Size = pUcByRef.Size,
                                            .WindowState = FormWindowState.Normal,
                                            .TypeName = pUcByRef.GetType.ToString,
                                            .PrimaryScreenBounds = Screen.PrimaryScreen.Bounds
                                           }

        For i As Integer = 0 To pUcByRef.Controls.Count - 1
            Dim c As Control = pUcByRef.Controls(i)
            SaveControlStateInfo(c, info, pGCbyRef)
        Next
        SaveFormStateInfoToDatabase(info)

    End Sub

    ''' <summary>
    ''' Writes one state into the XML file, creating the file first if needed. It then replaces the
    ''' VALUE_OBJECT of the first POSITION with the same UniqueName, or adds a new POSITION. Errors
    ''' after the file exists are swallowed and the file stays as it was, for example when
    ''' serialization returns Nothing and ToBase64String throws.
    ''' </summary>
    Public Sub SaveFormStateInfoToDatabase(ByVal formInfo As FormStateInfo)
        If Not File.Exists(PositionFilePath) Then
            ' A new file gets a HEADER with the creation time, the product name and fixed type
            ' markers. It also gets an empty DATA element for the POSITION entries, and empty
            ' DATA_BINARY and DATA_DEL elements that this class never fills.
            Dim xmldoc As New XDocument
            xmldoc = New XDocument(New XDeclaration("1.0", "utf-8", Nothing))
            Dim LineElement As New XElement("POSITION_TABLE")
            Dim HeaderElement As New XElement("HEADER")
            Dim DatumElement As New XElement("DATUM")
            DatumElement.Add(Date.Now.ToString("dd.MM.yyyy HH:mm:ss"))
            HeaderElement.Add(DatumElement)
            Dim AutorElement As New XElement("AUTOR")
            AutorElement.Add(Replace(Application.ProductName, " ", "_"))
            HeaderElement.Add(AutorElement)
            Dim TypElement As New XElement("TYP")
            TypElement.Add("POSITION_TABLE")
            HeaderElement.Add(TypElement)
            Dim AktionenElement As New XElement("AKTIONEN")
            AktionenElement.Add("POSITION")
            HeaderElement.Add(AktionenElement)
            LineElement.Add(HeaderElement)
            Dim DatenElement As New XElement("DATA")
            DatenElement.Add("")
            LineElement.Add(DatenElement)
            Dim Daten_Binary_Element As New XElement("DATA_BINARY")
            Daten_Binary_Element.Add("")
            LineElement.Add(Daten_Binary_Element)
            Dim Daten_Del_Element As New XElement("DATA_DEL")
            Daten_Del_Element.Add("")
            LineElement.Add(Daten_Del_Element)
            xmldoc.Add(LineElement)
            xmldoc.Save(PositionFilePath)
        End If

        Try
            Dim xml As XDocument = XDocument.Load(PositionFilePath)
            Dim positions As IEnumerable(Of XElement) = From POSITION In
                               xml.Elements("POSITION_TABLE").Elements("DATA").Elements("POSITION")
                           Where POSITION.Elements("NAME_OBJECT").Value.ToString = formInfo.UniqueName
            If Not positions.Value Is Nothing Then
                ' Setting Value on the VALUE_OBJECT sequence replaces the text of its first
                ' element.
                positions.ElementAt(0).Elements("VALUE_OBJECT").Value =
                    Convert.ToBase64String(SerializeStateInfoObject(formInfo))
            Else
                ' A new empty POSITION is inserted as the first child of the first DATA element,
                ' so the re-query below finds it at index 0 and fills in its name and value. The
                ' Select calls return their input unchanged.
                xml.Elements("POSITION_TABLE").Elements("DATA").
                    Select(Function(POSITION)
                               Return POSITION
                           End Function).ElementAtOrDefault(0).AddFirst(New XElement("POSITION", ""))
                positions = xml.Elements("POSITION_TABLE").Elements("DATA").Elements("POSITION").
                    Select(Function(POSITION)
                               Return POSITION
                           End Function)
                positions.ElementAtOrDefault(0).Add(New XElement("NAME_OBJECT", formInfo.UniqueName))
                positions.ElementAtOrDefault(0).
                    Add(New XElement("VALUE_OBJECT", Convert.ToBase64String(SerializeStateInfoObject(formInfo))))
            End If
            ' The whole document is rewritten on each save.
            xml.Save(PositionFilePath)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Adds entries to formInfo.ChildControlInfos, in tree order, for DevExpress split containers,
    ''' grid controls and tab controls and for standard DataGridViews. Other controls get no entry
    ''' but their children are still searched. An exception for one control drops its entry and its
    ''' whole subtree.
    ''' </summary>
    Private Sub SaveControlStateInfo(ByRef c As Control,
                                     ByRef formInfo As FormStateInfo, ByRef gc() As DevExpress.XtraGrid.GridControl)
        Dim info As ControlStateInfo
        Try
            If Not TypeOf (c) Is DataGridView AndAlso
               Not TypeOf (c) Is XtraEditors.SplitContainerControl AndAlso
               Not TypeOf (c) Is GridControl AndAlso
               Not TypeOf (c) Is XtraTab.XtraTabControl Then
                If c.HasChildren Then
                    For Each ct As Control In c.Controls
                        SaveControlStateInfo(ct, formInfo, gc)
                    Next
                End If
                Exit Sub
            End If

            If TypeOf (c) Is XtraEditors.SplitContainerControl Then
                info = New SplitterContainerStateInfo
                CType(info, SplitterContainerStateInfo).IsSplitterFixed = DirectCast(c, XtraEditors.SplitContainerControl).IsSplitterFixed
                CType(info, SplitterContainerStateInfo).SplitterParentSize = DirectCast(c, XtraEditors.SplitContainerControl).Parent.Size
                If DirectCast(c, XtraEditors.SplitContainerControl).Horizontal = True Then
                    CType(info, SplitterContainerStateInfo).Horizontal = True
                    ' The splitter position is stored in ten-thousandths of the parent's width or
                    ' height so it scales with the parent. For example, position 200 in a parent
                    ' 800 wide gives 2500.
                    CType(info, SplitterContainerStateInfo).Distance = 10000 *
                                                                       DirectCast(c, XtraEditors.SplitContainerControl).
                                                                           SplitterPosition / c.Parent.Width
                Else
                    CType(info, SplitterContainerStateInfo).Horizontal = False
                    CType(info, SplitterContainerStateInfo).Distance = 10000 *
                                                                       DirectCast(c, XtraEditors.SplitContainerControl).
                                                                           SplitterPosition / c.Parent.Height
                End If
            Else
                If TypeOf (c) Is GridControl Then
                    info = New GridViewStateInfo
                    ' Layout and tile views still get an entry, but with no widths and no layout
                    ' buffer.
                    If Not DirectCast(c, GridControl).Views.Item(0).GetType.Name = "LayoutView" AndAlso
                       Not DirectCast(c, GridControl).Views.Item(0).GetType.Name = "TileView" Then
                        With DirectCast(DirectCast(c, GridControl).Views.Item(0), GridView)
                            For i As Integer = 0 To .Columns.Count - 1
                                CType(info, GridViewStateInfo).ColumnWidths.Add(.Columns.Item(i).Width)
                            Next
                        End With

                        ' Only grids named in the array have their full layout written to a
                        ' MemoryStream on the entry. That stream is serialized together with the
                        ' rest of the state.
                        For i As Integer = 0 To gc.Length - 1 Step +1
                            If CType(c, GridControl).Name = gc(i).Name Then
                                Dim ms = New System.IO.MemoryStream
                                CType(c, GridControl).MainView.SaveLayoutToStream(ms, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                                DirectCast(info, GridViewStateInfo).Buffer = ms
                                Exit For
                            End If
                        Next
                    End If
                Else
                    If TypeOf (c) Is XtraTab.XtraTabControl Then
                        info = New XtraTabStateInfo
                        CType(info, XtraTabStateInfo).HeaderOrientation = DirectCast(c, XtraTab.XtraTabControl).HeaderOrientation
                    ElseIf TypeOf (c) Is DataGridView Then
                        ' A standard grid keeps its column widths in index order, as loading reads them.
                        info = New GridViewStateInfo
                        For Each col As DataGridViewColumn In DirectCast(c, DataGridView).Columns
                            CType(info, GridViewStateInfo).ColumnWidths.Add(col.Width)
                        Next
                    Else
                        info = New ControlStateInfo
                    End If
                End If
            End If
            ' The control's name is the only key used to find it again when loading.
            info.Location = c.Location
            info.UniqueName = c.Name
            info.Size = c.Size
            info.TypeName = c.GetType.ToString
            info.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds
            formInfo.ChildControlInfos.Add(info)

            ' Children of recorded controls are saved too, so grids inside a split container or
            ' tab control get entries of their own.
            For Each ct As Control In c.Controls
                SaveControlStateInfo(ct, formInfo, gc)
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Wandelt die Daten in ein Bytearray um
    ''' </summary>
    Private Shared Function SerializeStateInfoObject(ByRef data As FormStateInfo) As Byte()

        ' TypeNameHandling.Auto writes a $type property wherever an object's runtime type differs
        ' from its declared type, such as a GridViewStateInfo inside ChildControlInfos, so loading
        ' can rebuild the subtype. The MemoryStream converter carries the grid layout buffer, and
        ' any failure yields Nothing.
        Try
            Dim settings = New JsonSerializerSettings()
            settings.TypeNameHandling = TypeNameHandling.Auto
            settings.Converters = New List(Of JsonConverter)({New MemoryStreamJsonConverter()})
            Dim json = JsonConvert.SerializeObject(data, settings)
            Return System.Text.Encoding.UTF8.GetBytes(json)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Turns UTF-8 JSON bytes written by SerializeStateInfoObject back into a state. It returns
    ''' Nothing for a null array, malformed JSON, or any $type outside the state info types, and its
    ''' settings mirror the serializer's so subtypes and buffers come back.
    ''' </summary>
    Public Shared Function DeserializeByteArrayToForm(ByRef data As Byte()) As FormStateInfo
        Try
            Using stream As New MemoryStream(data)
                Dim settings = New JsonSerializerSettings()
                settings.TypeNameHandling = TypeNameHandling.Auto
                settings.Converters = New List(Of JsonConverter)({New MemoryStreamJsonConverter()})
                Dim json = System.Text.Encoding.UTF8.GetString(stream.ToArray())
                ' The type check runs on the raw JSON before Newtonsoft creates any object from a
                ' $type value.
                If Not HasOnlyStateInfoTypes(json) Then Return Nothing
                Dim state = JsonConvert.DeserializeObject(Of FormStateInfo)(json, settings)
                Return state
            End Using
        Catch ex As Exception
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Check that every type name in the json is one of the state info types
    ''' </summary>
    Private Shared Function HasOnlyStateInfoTypes(pJson As String) As Boolean
        ' A $type is accepted only as a string of exactly two comma-separated parts, a full type
        ' name and an assembly name, matching one of these six types. A value with more parts,
        ' such as one that also carries a version, is rejected. A JSON root that is not an object
        ' or array has no properties and passes.
        Dim knownTypes As Type() = {GetType(FormStateInfo), GetType(ControlStateInfo), GetType(GridViewStateInfo),
                                    GetType(SplitterContainerStateInfo), GetType(XtraTabStateInfo), GetType(UcHelpStateInfo)}
        Dim root = TryCast(Newtonsoft.Json.Linq.JToken.Parse(pJson), Newtonsoft.Json.Linq.JContainer)
        If root Is Nothing Then Return True
        ' Descendants reaches every nesting level, so $type properties inside child entries and
        ' their members are checked too.
        For Each prop As Newtonsoft.Json.Linq.JProperty In root.Descendants().OfType(Of Newtonsoft.Json.Linq.JProperty)()
            If prop.Name <> "$type" Then Continue For
            If prop.Value.Type <> Newtonsoft.Json.Linq.JTokenType.String Then Return False
            Dim parts = prop.Value.ToString().Split(","c)
            If parts.Length <> 2 Then Return False
            Dim typeName = parts(0).Trim()
            Dim assemblyName = parts(1).Trim()
            If Not knownTypes.Any(Function(t) t.FullName = typeName AndAlso t.Assembly.GetName().Name = assemblyName) Then Return False
        Next
        Return True
    End Function

    ' Load FormStateInfo from filename
    Private Shared Function ImportFormStateInfoFromXML(ByVal filename As String) As FormStateInfo
        ' The extra types let XmlSerializer read derived entries of these types inside
        ' FormStateInfo. The whole file is one FormStateInfo, not the POSITION table used
        ' elsewhere.
        Dim types As New List(Of Type) From {GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo), GetType(UcHelpStateInfo)}
        Dim serializer As New XmlSerializer(GetType(FormStateInfo), types.ToArray)

        Using reader As New StreamReader(filename)
            Dim info As FormStateInfo = CType(serializer.Deserialize(reader), FormStateInfo)
            reader.Close()
            Return info
        End Using
    End Function

    ' Export FormStateInfo to disk
    Private Shared Sub ExportFormStateInfoToXML(ByVal filename As String, ByVal info As FormStateInfo)
        Dim types As New List(Of Type) From {GetType(ControlStateInfo), GetType(GridViewStateInfo), GetType(SplitterContainerStateInfo), GetType(UcHelpStateInfo)}
        Dim serializer As New XmlSerializer(GetType(FormStateInfo), types.ToArray)
        ' An existing file at this path is overwritten.
        Dim stream As New FileStream(filename, FileMode.Create)
        serializer.Serialize(stream, info)
        stream.Close()
    End Sub

    ''' <summary>
    ''' Parses the view's active filter string after a layout restore and writes each replayed
    ''' condition's value into the grid with SetRowCellValue at a fixed row handle. The conditions
    ''' are read from the filter text, not from the filter objects.
    ''' </summary>
    Public Shared Sub LoadFilterValues(ByRef gv As GridView)
        ' The number of active conditions sets how many passes the loop below makes.
        Dim activeFilterConditionCount As Integer = gv.ActiveFilter.Count
        Dim activeFilterString As String = gv.ActiveFilterString

        ' Only [Column] = 'text', [Column] = number and Contains([Column], 'text') conditions joined
        ' by " And " are replayed, with text that holds no quote and no " And " (nor "=" or ")" in
        ' Contains). Any other filter, such as [Qty] > 5 or an Or join, stays as the layout restored it.
        Dim condition As String = "(\[[^\[\]=]+\] = ('((?! And )[^'])*'|-?\d+(\.\d+)?)|Contains\(\[[^\[\]=]+\], '((?! And )[^')=])*'\))"
        If Not System.Text.RegularExpressions.Regex.IsMatch(activeFilterString, "^" & condition & "( And " & condition & ")*$") Then Exit Sub

        ' Runs once per active filter condition and consumes the filter string from the left.
        For i As Integer = 0 To activeFilterConditionCount - 1
            If activeFilterString.Contains(" And ") Then
                ' Worked example: for "[Name] = 'abc' And [Qty] = '5'" the first condition is
                ' "[Name] = 'abc' And". The value starts two characters after "=" ("'abc' And"),
                ' quotes are stripped ("abc And") and the trailing " And" (4 characters) is cut,
                ' giving "abc". The string then continues with " [Qty] = '5'".
                Dim firstCondition As String = activeFilterString.Substring(0, activeFilterString.IndexOf(" And ") + 4)
                ' The column name is the text between the first '[' and the next ']'.
                Dim columnName As String = firstCondition.Substring(firstCondition.IndexOf("["c) + 1, firstCondition.IndexOf("]"c, firstCondition.IndexOf("["c)) - firstCondition.IndexOf("["c) - 1)
                Dim value As String
                Dim rawValue As String

                If firstCondition.Contains("="c) Then
                    ' Skipping two characters after '=' drops "= ", so the value starts at its
                    ' opening quote or first digit. An unquoted number such as 5 passes through
                    ' unchanged.
                    rawValue = firstCondition.Substring(firstCondition.IndexOf("="c) + 2)
                    Dim takeAway As String = rawValue.Replace("'", "")
                    If takeAway.Contains("And") Then
                        value = takeAway.Substring(0, takeAway.Length - 4)
                        gv.SetRowCellValue(Int32.MinValue + 2, gv.Columns(columnName), value)
                    Else
                        gv.SetRowCellValue(Int32.MinValue + 2, gv.Columns(columnName), takeAway)
                    End If
                    Dim index As Integer = firstCondition.Length
                    ' The remainder keeps its leading space, which the next pass ignores because
                    ' the column lookup searches for '['.
                    activeFilterString = activeFilterString.Substring(index)

                Else
                    ' For a Contains condition this takes the text from the first quote up to the
                    ' closing parenthesis, e.g. ab' for Contains([Name], 'ab') And. Dropping the
                    ' last character, the closing quote, gives ab.
                    Dim givenValue As String = firstCondition.Substring(firstCondition.IndexOf("'"c) + 1, firstCondition.IndexOf(")"c, firstCondition.IndexOf("'"c)) - firstCondition.IndexOf("'"c) - 1)
                    rawValue = givenValue.Substring(0, givenValue.Length - 1)
                    Dim index As Integer = firstCondition.Length
                    gv.SetRowCellValue(Int32.MinValue + 2, gv.Columns(columnName), rawValue)
                    activeFilterString = activeFilterString.Substring(index)

                End If
            Else
                ' Last or only condition: everything after "= " is the value, so '5' becomes 5
                ' once the quotes are removed.
                Dim columnName As String = activeFilterString.Substring(activeFilterString.IndexOf("["c) + 1, activeFilterString.IndexOf("]"c, activeFilterString.IndexOf("["c)) - activeFilterString.IndexOf("["c) - 1)
                If activeFilterString.Contains("="c) Then
                    Dim rawValue As String = activeFilterString.Substring(activeFilterString.IndexOf("="c) + 2)
                    Dim takeAway As String = rawValue.Replace("'", "")
                    gv.SetRowCellValue(Int32.MinValue + 2, gv.Columns(columnName), takeAway)

                Else
                    Dim givenValue As String = activeFilterString.Substring(activeFilterString.IndexOf("'"c) + 1, activeFilterString.IndexOf(")"c, activeFilterString.IndexOf("'"c)) - activeFilterString.IndexOf("'"c) - 1)
                    Dim rawValue As String = givenValue.Substring(0, givenValue.Length - 1)
                    ' Advances past the closing parenthesis of the Contains condition.
                    Dim index As Integer = activeFilterString.IndexOf(")"c) + 1
                    gv.SetRowCellValue(Int32.MinValue + 2, gv.Columns(columnName), rawValue)
                    activeFilterString = activeFilterString.Substring(index)
                End If
            End If
        Next
    End Sub
End Class
