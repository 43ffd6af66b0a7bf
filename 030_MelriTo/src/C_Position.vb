' Stores per-user UI state in the POSITION table, keyed by the current user ID and an object name.
' The state covers grid layouts of forms and user controls, widget view layouts, ribbon
' quick-access toolbar items and the last model string of the grid lookup dialog. Most form and
' user-control overloads create a Layoutmanager and hand the work to it. The name-based grid
' overloads build or read the state themselves and use Layoutmanager only to deserialize, apply
' and store it. The lookup helper talks to callers through shared fields: they set the multiselect
' flags before a call and read the selected value and OK state after it.
Imports System.IO
Imports System.Text
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Ribbon
Imports WfpDAL
Imports WfpLoc


Public Class C_Position
    ''' <summary>
    ''' Chooses how the lookup dialog's model string is encoded: UTF-8 bytes when the application's
    ''' product name equals one specific value, BinaryFormatter otherwise. Reading and writing both
    ''' consult it, so a row is decoded with the same mode that wrote it.
    ''' </summary>
    Private Shared ReadOnly Property UseBinaryFormater As Boolean
        Get
            If Application.ProductName = "WinforstPro NG" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Binder for the BinaryFormatter read path: it resolves only System.String and throws
    ''' SerializationException for any other type name in the stream, so a stored value that is not
    ''' a plain string fails to load.
    ''' </summary>
    Private NotInheritable Class StringOnlyBinder
        Inherits SerializationBinder
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            If typeName = GetType(String).FullName Then Return GetType(String)
            Throw New SerializationException("Unexpected type in stored value: " & typeName)
        End Function
    End Class

#Region " LayoutGrid "
    ''' <summary>
    ''' Overloads without a grid array pass an empty one to Layoutmanager, and overloads without a
    ''' name use the form's Name as the stored key.
    ''' </summary>
    Public Shared Function LoadFormDX(MeForm As XtraForm) As Boolean
        Dim l As New Layoutmanager
        Return l.LoadFormDX(MeForm, New GridControl() {})
    End Function
    Public Shared Function LoadFormDX(MeForm As XtraForm, ByRef gc() As GridControl) As Boolean
        Return LoadFormDX(MeForm, MeForm.Name, gc)
    End Function
    Public Shared Function LoadFormDX(MeForm As XtraForm, FormName As String, ByRef gc() As GridControl) As Boolean
        Dim l As New Layoutmanager
        Return l.LoadFormDX(MeForm, FormName, gc)
    End Function

    ''' <summary>
    ''' Restores only grid layouts, keyed by a caller-chosen name rather than a form. Returns True
    ''' when a stored row was found and applied, False when none exists or any step throws;
    ''' exceptions go to a message box instead of propagating.
    ''' </summary>
    Public Shared Function LoadFormDX(NameOfParent As String, ByRef gc() As GridControl) As Boolean
        Dim result As Boolean = False
        Dim l As New Layoutmanager
        Try
            ' Single quotes in the name are doubled so it stays inside the SQL string literal.
            Dim binaryData() As Byte = C_Data.VarBinaryValue(String.Format("Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(NameOfParent, "'", "''")))
            If Not IsNothing(binaryData) Then
                Dim myFormStateInfo = l.DeserializeByteArrayToForm(binaryData)
                ' Each stored entry is matched to a grid by control name; entries without a
                ' matching grid, and grids without an entry, are skipped. The layout is applied to
                ' the grid's first view.
                For Each c In myFormStateInfo.ChildControlInfos
                    For i = 0 To gc.Length - 1
                        If gc(i).Name = c.UniqueName Then
                            l.GV_Load(c, gc(i).Views(0))
                            Exit For
                        End If
                    Next i
                Next
                result = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return result
    End Function

    Public Shared Function LoadUctDX(ByRef MeUct As XtraUserControl) As Boolean
        Dim l As New Layoutmanager
        Return l.LoadUctDX(MeUct, New GridControl() {})
    End Function
    Public Shared Function LoadUctDX(ByRef MeUct As XtraUserControl, ByRef gc() As GridControl) As Boolean
        Dim l As New Layoutmanager
        Return l.LoadUctDX(MeUct, gc)
    End Function

    Public Shared Sub SaveFormDX(MeForm As XtraForm)
        Dim l As New Layoutmanager
        l.SaveFormDX(MeForm, New GridControl() {})
    End Sub
    Public Shared Sub SaveFormDX(MeForm As XtraForm, ByRef gc() As GridControl)
        SaveFormDX(MeForm, MeForm.Name, gc)
    End Sub
    Public Shared Sub SaveFormDX(MeForm As XtraForm, FormName As String, ByRef gc() As GridControl)
        Dim l As New Layoutmanager
        l.SaveFormDX(MeForm, FormName, gc)
    End Sub
    ''' <summary>
    ''' Counterpart of the name-based LoadFormDX: one GridViewStateInfo per grid, collected in a
    ''' FormStateInfo named NameOfParent and written by Layoutmanager.
    ''' </summary>
    Public Shared Sub SaveFormDX(NameOfParent As String, ByRef gc() As GridControl)
        Dim savedFormInfo As New FormStateInfo With {.UniqueName = NameOfParent}
        Try
            ' If a grid throws, the loop stops with a message box, but the grids already collected
            ' are still saved below because the save sits outside the Try.
            For i As Integer = 0 To gc.Length - 1
                Dim GvState As ControlStateInfo = New GridViewStateInfo
                Dim MemoryStream As Stream = New MemoryStream
                ' The main view's full layout goes into the memory stream, which becomes the
                ' entry's buffer next to the grid's location, size, type name and the primary
                ' screen bounds.
                gc(i).MainView.SaveLayoutToStream(MemoryStream, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                CType(GvState, GridViewStateInfo).Buffer = CType(MemoryStream, MemoryStream)
                GvState.Location = DirectCast(gc(i), Control).Location
                GvState.UniqueName = DirectCast(gc(i), Control).Name
                GvState.Size = DirectCast(gc(i), Control).Size
                GvState.TypeName = DirectCast(gc(i), Object).[GetType].ToString()
                GvState.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds
                savedFormInfo.ChildControlInfos.Add(GvState)
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim l As New Layoutmanager
        l.SaveFormStateInfoToDatabase(savedFormInfo)
    End Sub
#End Region

#Region "WidgetView"
    ''' <summary>
    ''' Writes the widget layout into the WIDGETVIEW column of the user's existing POSITION row for
    ''' formName; the statement is an UPDATE, so nothing is stored when that row does not exist yet.
    ''' </summary>
    Public Shared Sub SaveWidgetView(formName As String, ByRef wv As WidgetView)
        Dim stream As Stream = New MemoryStream()
        wv.SaveLayoutToStream(stream)
        ' Rewinds after saving so CopyTo reads the layout from its start rather than from the end.
        stream.Seek(0, SeekOrigin.Begin)
        Dim ms As New MemoryStream()
        stream.CopyTo(ms)
        C_Data.ExecuteSQL($"UPDATE POSITION SET WIDGETVIEW = @p1 WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT = '" & Replace(formName, "'", "''") & "'", C_Data.ParBindVarBinary("@p1", ms.ToArray()))
    End Sub
    ''' <summary>
    ''' Leaves the widget view untouched when there is no row or the column is NULL.
    ''' </summary>
    Public Shared Sub LoadWidgetView(formName As String, ByRef wv As WidgetView)
        Dim dt As DataTable = C_Data.Table($"SELECT WIDGETVIEW FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT like '" & Replace(formName, "'", "''") & "'")
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("WIDGETVIEW")) Then
                Using stream As MemoryStream = New MemoryStream(CType(dt.Rows(0).Item("WIDGETVIEW"), Byte()))
                    stream.Seek(0, SeekOrigin.Begin)
                    wv.RestoreLayoutFromStream(stream)
                End Using
            End If
        End If

        dt = Nothing
    End Sub
#End Region

#Region "RibbonSetting"
    Public Shared Sub LoadRibbonSetting(formName As String, rc As RibbonControl)
        ' The toolbar is cleared first, so with no user or no stored data the form ends up with an
        ' empty quick-access toolbar.
        rc.Toolbar?.ItemLinks?.Clear()
        ' A user ID of 0 means no user, and nothing is loaded.
        If C_SharedData.ID_User = 0 Then Exit Sub
        Dim l As New Layoutmanager
        Dim dt As DataTable = C_Data.Table($"Select RIBBON_QUICK_ICON FROM POSITION WHERE ID_USERS = {C_SharedData.ID_User} AND NAME_OBJECT like '{Replace(formName, "'", "''")}'")
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("RIBBON_QUICK_ICON")) Then
                l.RibbonToolbar_Load(rc, dt.Rows(0).Item("RIBBON_QUICK_ICON"))
            End If
        End If
        dt = Nothing
    End Sub
    Public Shared Sub SaveRibbonSetting(formName As String, rc As RibbonControl)
        Dim l As New Layoutmanager
        l.RibbonToolbar_Save(rc, formName)
    End Sub

#End Region

#Region " User Control Layout "
    Public Shared Sub SaveUctDX(ByRef MeUct As XtraUserControl)
        Dim l As New Layoutmanager
        l.SaveUctDX(MeUct, New GridControl() {})
    End Sub
    Public Shared Sub SaveUctDX(ByRef MeUct As XtraUserControl, ByRef gc() As GridControl)
        Dim l As New Layoutmanager
        l.SaveUctDX(MeUct, gc)
    End Sub
#End Region

#Region "Gridhelp"
    ''' <summary>
    ''' Empty button captions leave the dialog's own captions in place, as the shorter overload
    ''' does.
    ''' </summary>
    Public Shared Function GridHelp(ByRef pFormByRef As Form, pCaption As String, ByRef pValueIDByRef As String, pSQL As String, pCaptionbOK As String, pCaptionbCancel As String) As Boolean
        Dim lRet As Boolean = fGridHelp(pFormByRef, pCaption, pValueIDByRef, pSQL, pCaptionbOK, pCaptionbCancel)
        Return lRet
    End Function

    Public Shared Function GridHelp(ByRef pFormByRef As Form, pCaption As String, ByRef pValueIdByref As String, pSQL As String) As Boolean
        Dim lRet As Boolean = fGridHelp(pFormByRef, pCaption, pValueIdByref, pSQL, "", "")
        Return lRet
    End Function

    ''' <summary>
    ''' One-shot options for the next lookup: fGridHelp resets both to False after every call, so
    ''' they must be set again before each call. The checkbox option wins when both are set.
    ''' </summary>
    Private Shared _GridHelpMultiselect As Boolean
    Public Shared Property GridHelpMultiselect As Boolean
        Get
            Return _GridHelpMultiselect
        End Get
        Set(value As Boolean)
            _GridHelpMultiselect = value
        End Set
    End Property

    Private Shared _GridHelpMultiselectCheckbox As Boolean
    Public Shared Property GridHelpMultiselectCheckBox As Boolean
        Get
            Return _GridHelpMultiselectCheckbox
        End Get
        Set(value As Boolean)
            _GridHelpMultiselectCheckbox = value
        End Set
    End Property

    ''' <summary>
    ''' Results of the most recent lookup, filled once the dialog returns, whether or not it was
    ''' confirmed.
    ''' </summary>
    Private Shared _GridHelpValue As String
    Public Shared ReadOnly Property GridHelpValue As String
        Get
            Return _GridHelpValue
        End Get
    End Property
    Private Shared _GridHelpValuePressOk As Boolean
    Public Shared ReadOnly Property GridHelpPressOk As String
        Get
            Return _GridHelpValuePressOk
        End Get
    End Property

    ''' <summary>
    ''' Opens the lookup dialog over the rows of pSQL and restores and persists the dialog's model
    ''' string under a key derived from the query. Returns True and writes the chosen ID to
    ''' pValueIDByRef only when Run reports success; otherwise pValueIDByRef keeps its value.
    ''' </summary>
    Private Shared Function fGridHelp(ByRef pFormByRef As Form, pCaption As String, ByRef pValueIDByRef As String, pSQL As String, pCaptionbOK As String, pCaptionbCancel As String) As Boolean

        Dim myDataTable As DataTable = C_Data.Table(pSQL)
        Dim lPOSITIONID As Integer
        Dim lNameOfPositionObject As String
        Dim lValueOld As String = ""
        lNameOfPositionObject = "GH_"
        ' Key example: for "select id, name from trees t join areas a on x" with columns ID and
        ' NAME, the text after the first " FROM " gives "TREES" (up to its first space), the
        ' columns add "ID" and "NA", and the single JOIN part adds "AR", giving "GH_TREESIDNAAR".
        Dim t() As String = Split(UCase(pSQL), " FROM ")
        If UBound(t) >= 1 Then
            ' If the trimmed text after FROM has no space, InStr returns 0 and no table name is
            ' appended.
            If InStr(Trim(t(1)), " ") Then lNameOfPositionObject &= Left(Trim(t(1)), InStr(Trim(t(1)), " ") - 1)
        End If
        For i = 0 To myDataTable.Columns.Count - 1
            lNameOfPositionObject &= Left(myDataTable.Columns(i).ColumnName, 2)
        Next i
        ' Any further FROM parts, such as subqueries, add their first two characters.
        For i = 2 To UBound(t)
            lNameOfPositionObject &= Left(Trim(t(i)), 2)
        Next
        t = Split(UCase(pSQL), " JOIN ")
        For i = 1 To UBound(t)
            lNameOfPositionObject &= Left(Trim(t(i)), 2)
        Next
        ' Capped at 100 characters, the length of the NVarChar parameter used on insert; quotes
        ' are removed because the key is concatenated into SQL.
        If Len(lNameOfPositionObject) > 100 Then lNameOfPositionObject = Left(lNameOfPositionObject, 100)
        lNameOfPositionObject = Replace(lNameOfPositionObject, "'", "")

        Dim myPositionTable As DataTable = C_Data.Table("SELECT ID FROM POSITION" & _
            " WHERE POSITION.ID_USERS = " & C_SharedData.ID_User &
            " AND NAME_OBJECT = '" & lNameOfPositionObject & "'")
        If myPositionTable.Rows.Count = 0 Then
            lPOSITIONID = 0
        Else
            lPOSITIONID = myPositionTable.Rows(0).Item(0)

        End If
        myPositionTable = Nothing
        ' An ID of 0 means no stored row, so the dialog starts with an empty previous model.
        If lPOSITIONID <> 0 Then
            Dim myBinaryData() As Byte = C_Data.VarBinaryValue("SELECT VALUE_OBJECT FROM POSITION WHERE ID = " & lPOSITIONID)
            If Not IsNothing(myBinaryData) Then
                Dim memstr As New MemoryStream(myBinaryData)
                If UseBinaryFormater() Then
                    Dim formatter As New BinaryFormatter
                    formatter.Binder = New StringOnlyBinder
                    lValueOld = formatter.Deserialize(memstr)
                Else
                    lValueOld = Encoding.UTF8.GetString(memstr.ToArray)
                End If
                memstr.Close()
            End If
        End If


        Dim G As New IxreTro.GridHelp
        If pCaptionbOK <> "" Then G.ValueCaptionbOK = pCaptionbOK
        If pCaptionbCancel <> "" Then G.ValueCaptionbCancel = pCaptionbCancel
        If _GridHelpMultiselectCheckbox Then
            G.ValueMultiselectCheckBox = _GridHelpMultiselectCheckbox
        Else
            G.ValueMultiselect = _GridHelpMultiselect
        End If

        ' Reset before Run, so the flag stays False if Run throws.
        _GridHelpValuePressOk = False
        If G.Run(Localization.Language,
            pCaption,
            pValueIDByRef,
            myDataTable,
            lValueOld,
            pFormByRef.Left,
            pFormByRef.Top,
            pFormByRef.Height,
            pFormByRef.Width, 0, 0,
            C_SharedData.Zoom
            ) Then
            fGridHelp = True
            pValueIDByRef = G.ValueID
        Else
            fGridHelp = False
        End If
        _GridHelpValue = G.Value
        _GridHelpValuePressOk = G.ValuePressOk
        ' Cleared after each call, so the multiselect options apply to this one lookup only.
        _GridHelpMultiselect = False
        _GridHelpMultiselectCheckbox = False

        ' The returned model decides persistence: empty keeps the stored row as is, "DELETE"
        ' removes an existing row, and any other value inserts a row when none exists or updates
        ' the existing one only when it differs from what was loaded.
        Dim myValueModel As String = G.ValueModel
        If myValueModel <> "" Then
            If myValueModel = "DELETE" Then
                If lPOSITIONID <> 0 Then
                    C_Data.ExecuteSQL("wfp_POSITION_DEL",
                    C_Data.ParBindInt32("ID", lPOSITIONID))
                End If
            ElseIf lPOSITIONID = 0 Then
                ' Encoded with the same mode as the read path, so the next call can decode it.
                Dim m() As Byte = Nothing
                If UseBinaryFormater() Then
                    Dim memstr As New MemoryStream
                    Dim formatter As New BinaryFormatter
                    formatter.Serialize(memstr, myValueModel)
                    m = memstr.ToArray
                    memstr.Close()
                Else
                    m = Encoding.UTF8.GetBytes(myValueModel)
                End If
                C_Data.ExecuteSQL("wfp_POSITION_INS",
                    C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                    C_Data.ParBindNVarCh("NAME_OBJECT", 100, lNameOfPositionObject),
                    C_Data.ParBindVarBinary("VALUE_OBJECT", m))

            ElseIf lValueOld <> myValueModel Then
                Dim m() As Byte = Nothing
                If UseBinaryFormater() Then
                    Dim memstr As New MemoryStream
                    Dim formatter As New BinaryFormatter
                    formatter.Serialize(memstr, myValueModel)
                    m = memstr.ToArray
                    memstr.Close()
                Else
                    m = Encoding.UTF8.GetBytes(myValueModel)
                End If
                C_Data.ExecuteSQL("wfp_POSITION_UPD",
                C_Data.ParBindVarBinary("VALUE_OBJECT", m),
                 C_Data.ParBindInt32("ID", lPOSITIONID))
            End If
        End If
        myDataTable.Dispose()
    End Function

#End Region

End Class
