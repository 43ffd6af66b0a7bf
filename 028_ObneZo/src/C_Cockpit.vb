' Builds and drives a dashboard of tiles from rows of the EINST_COCKPIT table. C_Cockpit reads
' those rows, creates a grid, chart or browser control for each one and wraps it in a widget
' document; it also opens the detail form behind a tile and restores grid layouts. CockpitModule
' is the base of those tile controls. It holds the row's ID, tag, caption and color, and it routes
' refresh, focus, selection and layout calls to the concrete control type. The ID set on a module
' is the key its GetDataSource and RefreshData use to reread its row.
Imports LanviVo
Imports DorlaVex

''' <summary>
''' Shared helpers only; the private constructor stops anyone from creating an instance.
''' </summary>
Public Class C_Cockpit

    Private Const ColumnCnt As Integer = 3


#Region "INIT"

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Rebuilds the widget view from scratch and returns the modules in the same order as the
    ''' documents it adds.
    ''' </summary>
    Public Shared Function InitCockpit(ByRef wv As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView) As List(Of CockpitModule)

        Dim lstRet As New List(Of CockpitModule)
        ' ISNULL treats a NULL flag as 0, so a row is loaded only when FUR_COCKPIT is exactly 1
        ' and UNZULASSIG is NULL or 0.
        Dim dt As DataTable = C_Data.Table("SELECT ID, NODE_TAG,NODE_NAME,COMMAND,TYPE,NODE_COLOR  FROM EINST_COCKPIT  WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(FUR_COCKPIT,0) =1")
        ' Animation stays off and BeginUpdate batches the changes while documents are cleared and
        ' re-added; EndUpdate and the animation reset at the end must stay paired with these.
        wv.AllowDocumentStateChangeAnimation = DevExpress.Utils.DefaultBoolean.False
        wv.BeginUpdate()
        ' Clearing both collections first lets repeated calls replace the tiles instead of adding
        ' to them.
        wv.Documents.Clear()
        wv.FloatDocuments.Clear()

        For i As Integer = 0 To dt.Rows.Count() - 1

            Dim dr As DataRow = dt.Rows(i)
            Dim cm As CockpitModule = CreateCockptiModule(dt.Rows(i), False)
            lstRet.Add(cm)

            Dim doc = CreateDocument(dr, cm)
            wv.Documents.Add(doc)

            ' Docks each document from the fourth on against the one three places earlier: adding
            ' the 5th gives Count 5, lastDoc 2, target index 1. The first three documents are
            ' never docked.
            Dim lastDoc As Integer = wv.Documents.Count() - 3
            If lastDoc > 0 Then
                doc.DockTo(wv.Documents(lastDoc - 1), Orientation.Vertical)
            End If

        Next

        wv.EndUpdate()
        wv.AllowDocumentStateChangeAnimation = DevExpress.Utils.DefaultBoolean.True

        Return lstRet

    End Function

    ''' <summary>
    ''' Builds a detail module for a tag, or returns Nothing when no row matches. Single quotes are
    ''' doubled so that the tag stays inside the SQL literal.
    ''' </summary>
    Public Shared Function InitCockpitModulTag(ByVal strNodeTag As String) As CockpitModule

        Dim cm As CockpitModule = Nothing
        Dim dt As DataTable = C_Data.Table("SELECT ID, NODE_TAG,NODE_NAME,COMMAND,TYPE,NODE_COLOR  FROM EINST_COCKPIT WHERE NODE_TAG ='" & Replace(strNodeTag, "'", "''") & "'")

        If dt.Rows.Count() > 0 Then
            cm = CreateCockptiModule(dt.Rows(0), True)
        End If

        Return cm
    End Function

    ''' <summary>
    ''' Builds a detail module for an ID, or returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function InitCockpitModulByID(ByVal strID As String) As CockpitModule

        Dim cm As CockpitModule = Nothing
        ' Any input that is not all digits is blanked. Because the text is appended after a
        ' literal 0, "42" gives ID =042, while a blank or Nothing gives ID =0.
        If strID IsNot Nothing AndAlso Not strID.All(AddressOf Char.IsDigit) Then strID = ""
        Dim dt As DataTable = C_Data.Table("SELECT ID, NODE_TAG,NODE_NAME,COMMAND,TYPE,NODE_COLOR  FROM EINST_COCKPIT WHERE ID =0" & strID & "")

        If dt.Rows.Count() > 0 Then
            cm = CreateCockptiModule(dt.Rows(0), True)
        End If

        Return cm
    End Function

#End Region

#Region "Methods Helpers"


    ''' <summary>
    ''' Creates a widget document that shows cm maximized, with caption, tag and control name taken
    ''' from the row.
    ''' </summary>
    Public Shared Function CreateDocument(ByVal dr As DataRow, ByVal cm As CockpitModule) As DevExpress.XtraBars.Docking2010.Views.Widget.Document

        Dim doc = New DevExpress.XtraBars.Docking2010.Views.Widget.Document()
        doc.Caption = dr("NODE_NAME").ToString
        doc.Tag = dr("NODE_TAG").ToString
        doc.ControlName = "DOCUMENT_" & dr("NODE_TAG").ToString
        doc.ControlTypeName = cm.GetType().Name
        doc.MaximizedControl = cm

        If dr("NODE_COLOR").ToString <> "" Then
            ' NODE_COLOR is expected as "R,G,B", for example "255,128,0". Any other part count is
            ' ignored.
            Dim sColorVal As String() = Split(dr("NODE_COLOR").ToString, ",")
            If sColorVal.Length = 3 Then
                ' A non-numeric or out-of-range part makes CInt or FromArgb throw; the exception
                ' is swallowed and the caption keeps its default color.
                Try
                    Dim cc = Color.FromArgb(CInt(sColorVal(0)), CInt(sColorVal(1)), CInt(sColorVal(2)))
                    doc.AppearanceCaption.BackColor = cc
                Catch ex As Exception
                End Try
            End If
        End If

        InitFormAppearance(doc)

        Return doc

    End Function

    ''' <summary>
    ''' Rereads the module's row by cm.ID. Rows(0) throws when that row no longer exists.
    ''' </summary>
    Public Shared Function CreateDocument(ByVal cm As CockpitModule) As DevExpress.XtraBars.Docking2010.Views.Widget.Document
        Dim doc = CreateDocument(C_Data.Table("SELECT ID, NODE_TAG,NODE_NAME,COMMAND,TYPE,NODE_COLOR  FROM EINST_COCKPIT WHERE ID =" & cm.ID).Rows(0), cm)
        Return doc
    End Function

    ''' <summary>
    ''' TYPE picks the control: TABLE and any unknown value give a grid, the four CHART_ types give
    ''' a chart, and WEB gives a browser. isDetail appends "_DETAIL" to the name, tag, caption and
    ''' color. CType throws when the chosen control does not derive from CockpitModule.
    ''' </summary>
    Private Shared Function CreateCockptiModule(ByVal dr As DataRow, ByVal isDetail As Boolean) As CockpitModule

        Dim _objControl As DevExpress.XtraEditors.XtraUserControl = New DevExpress.XtraEditors.XtraUserControl

        Select Case dr("TYPE").ToString
            Case "TABLE"
                _objControl = New ucCockpitGrid()
                Exit Select
            Case "CHART_PIE", "CHART_LINE", "CHART_BAR", "CHART_AREA"
                _objControl = New ucCockpitChart()
                Exit Select
            Case "WEB"
                _objControl = New ucCockpitBrowser()
                Exit Select
            Case Else
                _objControl = New ucCockpitGrid()
                Exit Select
        End Select

        _objControl.Name = dr("NODE_TAG").ToString & If(isDetail, "_DETAIL", "")
        _objControl.Tag = dr("ID").ToString & If(isDetail, "_DETAIL", "")


        Dim m As CockpitModule = CType(_objControl, CockpitModule)
        m.ID = CInt(dr("ID").ToString)
        m.ModuleTag = dr("NODE_TAG").ToString & If(isDetail, "_DETAIL", "")
        m.Caption = dr("NODE_NAME").ToString & If(isDetail, "_DETAIL", "")
        m.ModuleColor = dr("NODE_COLOR").ToString & If(isDetail, "_DETAIL", "")

        Return m


    End Function


    ''' <summary>
    ''' Opens the form for strModule and record ID_Data. Named cases return True; every other name
    ''' defers to tsb_Bearbeiten and returns its result.
    ''' </summary>
    Public Shared Function ShowModuleForm(ByVal parentForm As Object, ByVal strModule As String, ByVal ID_Data As Integer) As Boolean

        Dim strTable As String = ""

        Select Case strModule

            ' Address, contract and invoice forms get a table name suffixed with the category TYP,
            ' for example TYP "X" gives "ADR_X". When no category is found, the bare name is used.
            Case "ADR"
                Dim rechT As DataTable
                rechT = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS   " &
                                     "WHERE ID IN ( SELECT TOP 1 ID_T_KAT_ADRESS FROM ADR_KAT WHERE ID_ADR = 0" & ID_Data & " )  ")
                If rechT.Rows.Count() > 0 Then
                    strTable = "ADR_" & rechT.Rows(0)("TYP").ToString
                Else
                    strTable = "ADR"
                End If
                rechT = Nothing

                CalneRio.c_mdiRun.RunF_Adr(parentForm, ID_Data, strTable)

            Case "VERTRAG_KOPF", "HOLZVERTRAGE"
                Dim rechT As DataTable
                rechT = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS  " &
                                     "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
                                     "WHERE VERTRAG_KOPF.ID =" & ID_Data)
                If rechT.Rows.Count() > 0 Then
                    strTable = "HOLZVERTRAGE_" & rechT.Rows(0)("TYP").ToString
                Else
                    strTable = "HOLZVERTRAGE"
                End If
                rechT = Nothing

                c_mdiRun.RunF_Vertrag(parentForm, ID_Data, strTable)
            Case "RECH_KOPF", "RECHFA"
                Dim rechT As DataTable
                rechT = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS  " &
                                     "INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
                                     "WHERE RECH_KOPF.ID =" & ID_Data)
                If rechT.Rows.Count() > 0 Then
                    strTable = "RECHFA_" & rechT.Rows(0)("TYP").ToString
                Else
                    strTable = "RECHFA"
                End If
                rechT = Nothing

                c_mdiRun.RunF_Rech(parentForm, ID_Data, strTable)

            Case "HAB_KOPF", "HAB"
                c_hab.OpenHabForm(parentForm, ID_Data)
            Case "BM_KOPF"
                c_mdiRun.RunF_BM(parentForm, ID_Data)
            Case "AUFTRAG_KOPF"
                c_mdiRun.RunF_Auftrage(parentForm, ID_Data)
            Case "STEH_PROTOKOLL_KOPF"
                c_mdiRun.RunF_Steh(parentForm, ID_Data)
            Case "BELEGE_KOPF"
                c_mdiRun.RunF_Belege(parentForm, ID_Data, False)
            Case "FOERDER_KOPF"
                c_mdiRun.RunF_Foerder(parentForm, ID_Data, True)
            Case "FBW_KOPF"
                c_mdiRun.RunF_FBW_Betriebswerk(parentForm, ID_Data, True)

            Case "ANLIEFERBESTAETIGUNG"
                c_mdiRun.RunF_BRIRIVO_Anlieferbestatig(parentForm, ID_Data, "ANLIEFERBESTAETIGUNG")
            Case "BEREITSMELDUNG", "BER_MEL"
                c_mdiRun.RunF_BRIRIVO_BM(parentForm, ID_Data, "BER_MEL")
            Case "TRANSPORTAUFTRAG", "TRANS_AUF"
                c_mdiRun.RunF_BRIRIVO_TA(parentForm, ID_Data, "TRANS_AUF")
            Case "LIEFERSCHEIN"
                c_mdiRun.RunF_BRIRIVO_LSCH(parentForm, ID_Data, "LIEFERSCHEIN")
            Case "ANNAHMESCHEIN"
                c_mdiRun.RunF_BRIRIVO_Annahmeschein(parentForm, ID_Data, "ANNAHMESCHEIN")

            Case Else
                Return C_Main_TreeView.tsb_Bearbeiten(parentForm, strModule, ID_Data, False, False)
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Looks up the module table linked to a tile and opens its form. Returns False when the tile
    ''' has no MODULE_TABLE.
    ''' </summary>
    Public Shared Function ShowForm(ByVal parentForm As Object, ByVal Id_Cockpit As Integer, ByVal ID_Data As Integer) As Boolean

        Dim ret As Boolean = False
        Dim moduleTable As String = ""
        Dim table As DataTable = C_Data.Table("SELECT MODULE_TABLE FROM EINST_COCKPIT WHERE MODULE_TABLE IS NOT NULL AND  ID=" & Id_Cockpit)
        If table.Rows.Count() > 0 Then
            moduleTable = table.Rows(0)("MODULE_TABLE").ToString
            table = Nothing
            ret = ShowModuleForm(parentForm, moduleTable, ID_Data)
        End If

        Return ret
    End Function

#End Region

#Region "Layout"

    ''' <summary>
    ''' Tries the stored grid layout. When it reports failure or throws, the grid falls back to the
    ''' default layout.
    ''' </summary>
    Public Shared Sub LoadDxModel(ByVal ID_MODEL As String, ByVal gc As DevExpress.XtraGrid.GridControl)

        Try
            If Not New LanreTo.C_DxModel().GridModelLoad(gc, ID_MODEL) Then
                loaddxNull(gc)
            End If
        Catch ex As Exception
            loaddxNull(gc)
        End Try
    End Sub

    ''' <summary>
    ''' Default layout: clears grouping, filters, sorting and summaries and best-fits every column.
    ''' All columns are shown except those whose field name starts with "ID", such as "ID" or
    ''' "ID_ADR".
    ''' </summary>
    Private Shared Sub loaddxNull(ByRef gc As DevExpress.XtraGrid.GridControl)

        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = gc.MainView

        gv.ClearGrouping()
        gv.ClearColumnsFilter()
        gv.ClearSorting()
        gv.ClearSelection()
        gv.ClearColumnErrors()
        gv.ClearDocument()
        gv.GroupSummary.Clear()
        gv.BestFitColumns()

        For i As Integer = 0 To gv.Columns.Count() - 1
            gv.Columns(i).Summary.Clear()
            gv.Columns(i).BestFit()
            gv.Columns(i).Visible = True
            If gv.Columns(i).FieldName.StartsWith("ID") Then
                gv.Columns(i).Visible = False
            End If

            Dim cName As String = gc.Name
        Next

        ' Turning off auto width keeps the best-fit column widths instead of stretching the
        ' columns to the grid width.
        gv.OptionsView.ColumnAutoWidth = False

        gv = Nothing
    End Sub

    ''' <summary>
    ''' Applies the user's NAVBAR font settings to the document caption. It does so only in layout
    ''' 2.0 and only when a settings row with a non-zero ID exists.
    ''' </summary>
    Private Shared Sub InitFormAppearance(doc As DevExpress.XtraBars.Docking2010.Views.Widget.Document)

        If Not C_SharedData.isLayout_2_0 Then Exit Sub

        Dim dt As DataTable = C_Main_TreeView.LoadAppAppearanceSettings(C_SharedData.ID_User)
        If dt.Rows.Count() = 0 Then Exit Sub
        ' Prefixing "0" turns an empty ID into 0, so a missing ID exits here instead of failing in
        ' CInt.
        If CInt("0" & dt.Rows(0)("ID").ToString) = 0 Then Exit Sub

        ' Returns Nothing when constructing the font throws, so a bad name or size leaves the
        ' caption font unchanged.
        Dim createWfont = Function(ByVal fName As String, ByVal fSize As Single) As Font
                              Dim f As Font
                              Try
                                  f = New Font(fName, fSize)
                              Catch ex As Exception
                                  f = Nothing
                              End Try
                              Return f
                          End Function

        ' tFont is a temporary copy used only for the name comparison and is disposed at the end.
        Dim tFont As Font = New Font(doc.AppearanceCaption.Font.Name, doc.AppearanceCaption.Font.Size)
        Dim applySize As Single = doc.AppearanceCaption.Font.Size
        Dim applyFontName As String = tFont.Name

        If dt.Rows(0)("NAVBAR_FONTSIZE").ToString <> "" Then
            ' CInt rounds the stored size to a whole number.
            applySize = CInt(dt.Rows(0)("NAVBAR_FONTSIZE"))
        End If

        If dt.Rows(0)("NAVBAR_FONT").ToString <> "" Then
            applyFontName = dt.Rows(0)("NAVBAR_FONT").ToString
        End If

        ' A new font is built only when the size or name actually differs from the current caption
        ' font.
        If doc.AppearanceCaption.Font.Size <> applySize OrElse tFont.Name <> applyFontName Then
            Dim rfont = createWfont(applyFontName, applySize)
            If rfont IsNot Nothing Then doc.AppearanceCaption.Font = rfont
        End If
        tFont.Dispose()

    End Sub

#End Region

End Class

''' <summary>
''' Base of every cockpit tile. The concrete grid, chart or browser type decides what refresh, focus
''' and layout calls do.
''' </summary>
Public MustInherit Class CockpitModule
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private _id As Integer
    Private _caption As String
    Private _tag As String
    Private _moduleColor As String

    ''' <summary>
    ''' Hidden keeps the designer from writing these runtime values into generated initialization
    ''' code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property ID As Integer
        Get
            Return _id
        End Get
        Set(value As Integer)
            _id = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property Caption As String
        Get
            Return _caption
        End Get
        Set(value As String)
            _caption = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property ModuleTag As String
        Get
            Return _tag
        End Get
        Set(value As String)
            _tag = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property ModuleColor As String
        Get
            Return _moduleColor
        End Get
        Set(value As String)
            _moduleColor = value
        End Set
    End Property


    Public ReadOnly Property IsGrid As Boolean
        Get
            Return TypeOf Me Is ucCockpitGrid
        End Get
    End Property

    ''' <summary>
    ''' Reloads the tile through its concrete type, passing the cockpit ID. Any other subclass does
    ''' nothing.
    ''' </summary>
    Public Sub RefreshData()

        If TypeOf Me Is ucCockpitGrid Then
            CType(Me, ucCockpitGrid).RefreshGrid(ID)
            Return
        End If

        If TypeOf Me Is ucCockpitChart Then
            CType(Me, ucCockpitChart).RefreshChart(ID)
            Return
        End If

        If TypeOf Me Is ucCockpitBrowser Then
            CType(Me, ucCockpitBrowser).LoadPage(ID)
            Return
        End If

    End Sub
    ''' <summary>
    ''' Returns the focused row ID for grids and 0 for every other tile.
    ''' </summary>
    Public Overridable Function GetFocusedID() As Integer
        If TypeOf Me Is ucCockpitGrid Then
            Return CType(Me, ucCockpitGrid).GetFocusedID()
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Written from its caller (F_Main_Ribb's add-on actions on a cockpit node): the IDs of the selected rows of a
    ''' grid tile, comma-separated; other tiles have none.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        If Not IsGrid Then Return ""
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = CType(Me, ucCockpitGrid).gcData.MainView
        ' The filter h >= 0 drops negative row handles, such as group rows, so only data rows
        ' contribute; for example, three selected rows give "3,7,12".
        Return String.Join(",", gv.GetSelectedRows().Where(Function(h) h >= 0).Select(Function(h) Convert.ToString(gv.GetRowCellValue(h, "ID"))))
    End Function

    ''' <summary>Reloads the tile after an add-on action ran (F_Main_Ribb).</summary>
    Public Sub aaf()
        RefreshData()
    End Sub

    ''' <summary>
    ''' Runs the tile's COMMAND after SpecialStrUpd rewrites it. Returns an empty table when the
    ''' command is blank or the query fails, and shows the error in that case. Rows(0) throws when
    ''' the tile's row is missing.
    ''' </summary>
    Public Function GetDataSource() As DataTable

        Dim dts As DataTable = New DataTable()
        Dim sStat As String = ""

        sStat = C_Comm.SpecialStrUpd(C_Data.Table("SELECT COMMAND FROM EINST_COCKPIT WHERE ID=0" & ID).Rows(0)("COMMAND").ToString)
        If sStat = "" Then Return dts

        ' Opens and ends its own transaction only when none is active, so it never commits or
        ' rolls back a transaction a caller already started.
        If Not C_Data.TransactionIsActive Then

            C_Data.BeginTransaction()
            Try
                dts = C_Data.Table(sStat)
                C_Data.Commit()
            Catch ex As Exception
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-G1-08{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try

        Else

            Try
                dts = C_Data.Table(sStat)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-G1-08{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try

        End If

        Return dts

    End Function

    ''' <summary>
    ''' Stores the grid layout under this module's tag and ID_MODEL. Non-grid tiles and grids
    ''' without a main view are skipped.
    ''' </summary>
    Public Sub SaveDxModel_Documents(ByVal ID_MODEL As Integer)

        If Not Me.IsGrid Then Return
        Dim gc As DevExpress.XtraGrid.GridControl

        gc = CType(Me, ucCockpitGrid).gcData
        If gc.MainView Is Nothing Then Return
        LanreTo.C_DxModel.CockpitModelInsert(Me.ModuleTag, CStr(ID_MODEL), gc)

    End Sub

    ''' <summary>
    ''' Loads a layout by model ID through C_Cockpit.LoadDxModel, so a failure resets the grid to
    ''' the default layout.
    ''' </summary>
    Public Sub LoadDxModel(ByVal ID_MODEL As Integer)

        If Not Me.IsGrid Then Return
        Dim gc As DevExpress.XtraGrid.GridControl

        gc = CType(Me, ucCockpitGrid).gcData
        C_Cockpit.LoadDxModel(CStr(ID_MODEL), gc)

    End Sub

    ''' <summary>
    ''' Counterpart of SaveDxModel_Documents: it loads by the same module tag and model ID. Non-grid
    ''' tiles are skipped.
    ''' </summary>
    Public Sub LoadDxModel_Documents(ByVal ID_MODEL As Integer)

        If Not Me.IsGrid Then Return

        LanreTo.C_DxModel.CockpitModelLoad(Me.ModuleTag,
                                             CStr(ID_MODEL),
                                             CType(Me, ucCockpitGrid).gcData)

    End Sub


End Class
