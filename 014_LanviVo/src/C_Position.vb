Imports System.IO
Imports DorlaVex.C_Data
Imports System.Windows.Forms
Imports ObraBex
Imports WfpLocCore.C_Loc
Imports System.Collections.Generic
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Text
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Ribbon

''' <summary>
''' Library creating save objects in database
''' </summary>
''' <remarks></remarks>
Public Class C_Position
    ''' <summary>
    ''' These fields are shared across the whole process. The two multiselect flags are options for
    ''' the next GridHelp call only, and the value and press-ok fields hold the result of the most
    ''' recent call.
    ''' </summary>
    Private Shared _GridHelpMultiselect As Boolean
    Private Shared _GridHelpMultiselectCheckbox As Boolean
    Private Shared _GridHelpValue As String
    Private Shared _GridHelpValuePressOk As Boolean

#Region "DX"
    ''' <summary>
    ''' Loading Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="MeForm"></param>
    ''' <returns></returns>
    Public Shared Function LoadFormDX(ByVal MeForm As XtraForm) As Boolean
        Dim lm As New Layoutmanager
        Return CBool(lm.LoadFormDX(MeForm, New GridControl() {}))
    End Function

    ''' <summary>
    ''' Loading Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="MeForm">Form</param>
    ''' <param name="gc">List of GridControls on the Form</param>
    ''' <returns></returns>
    Public Shared Function LoadFormDX(ByVal MeForm As XtraForm, ByRef gc() As GridControl) As Boolean
        Return LoadFormDX(MeForm, MeForm.Name, gc)
    End Function

    ' Callers that pass one GridControl instead of a list.
    Public Shared Function LoadFormDX(ByVal MeForm As XtraForm, ByVal gc As GridControl) As Boolean
        Return LoadFormDX(MeForm, MeForm.Name, {gc})
    End Function
    Public Shared Function LoadFormDX(ByVal NameOfParent As String, ByVal gc As GridControl) As Boolean
        Return LoadFormDX(NameOfParent, {gc})
    End Function
    Public Shared Sub SaveFormDX(ByVal MeForm As XtraForm, ByVal gc As GridControl)
        SaveFormDX(MeForm, MeForm.Name, {gc})
    End Sub
    Public Shared Sub SaveFormDX(ByVal NameOfParent As String, ByVal gc As GridControl)
        SaveFormDX(NameOfParent, {gc})
    End Sub

    ''' <summary>
    ''' Loading Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="MeForm">Form</param>
    ''' <param name="FormName">Name of the Form</param>
    ''' <param name="gc">List of GridControls on the Form</param>
    ''' <returns></returns>
    Public Shared Function LoadFormDX(ByVal MeForm As XtraForm, ByVal FormName As String, ByRef gc() As GridControl) As Boolean
        Dim lm As New Layoutmanager
        Return CBool(lm.LoadFormDX(MeForm, FormName, gc))
    End Function


    ''' <summary>
    ''' Loading Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="NameOfParent">Form</param>
    ''' <param name="gc">List of GridControls on the Form</param>
    ''' <returns></returns>
    Public Shared Function LoadFormDX(ByVal NameOfParent As String, ByRef gc() As GridControl) As Boolean
        Dim bOK As Boolean = False
        Dim lm As New Layoutmanager
        Dim ByteArray() As Byte
        Dim fState As FormStateInfo
        Try
            ByteArray = VarBinaryValue(String.Format("Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(NameOfParent, "'", "''")))
            If Not IsNothing(ByteArray) Then
                fState = Layoutmanager.DeserializeByteArrayToForm(ByteArray)
                ' Saved entries are matched to grids by control Name. An entry with no matching
                ' grid is skipped, and a grid with no entry keeps its current layout. Grid names
                ' must therefore stay distinct and unchanged between save and load.
                For Each itm As ControlStateInfo In fState.ChildControlInfos
                    For i As Integer = 0 To gc.Length - 1
                        If gc(i).Name = itm.UniqueName Then
                            ' The first view of each grid must be a GridView; otherwise the cast
                            ' throws and the message box is shown.
                            Layoutmanager.GVLoad(itm, CType(gc(i).Views(0), GridView))
                            Exit For
                        End If
                    Next
                Next
                ' True means a saved row existed, even if no grid name matched.
                bOK = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bOK
    End Function

    ''' <summary>
    ''' Loading Position in GridView using DevExpress
    ''' </summary>
    ''' <param name="Name">Gridname</param>
    ''' <param name="gv">GridView</param>
    ''' <returns></returns>
    Public Shared Function LoadGridViewDX(ByVal Name As String, ByVal gv As GridView) As Boolean
        Dim bOK As Boolean = False
        Dim lm As New Layoutmanager
        Dim ByteArray() As Byte
        Dim fState As FormStateInfo
        Try
            ByteArray = VarBinaryValue(String.Format("Select VALUE_OBJECT FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(Name, "'", "''")))
            If Not IsNothing(ByteArray) Then
                fState = Layoutmanager.DeserializeByteArrayToForm(ByteArray)
                ' Only the first saved entry is applied, whatever its UniqueName. SaveGridViewDX
                ' stores exactly one entry per record.
                For Each itm As ControlStateInfo In fState.ChildControlInfos
                    Layoutmanager.GVLoad(itm, gv)
                    Exit For
                Next
                bOK = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Loading Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct"></param>
    ''' <returns></returns>
    Public Shared Function LoadUctDX(ByRef MeUct As XtraUserControl) As Boolean
        Dim lm As New Layoutmanager
        Return lm.LoadUctDX(MeUct, MeUct.Name, New GridControl() {})
    End Function

    ''' <summary>
    ''' Loading Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct"></param>
    ''' <param name="Name"></param>
    ''' <returns></returns>
    Public Shared Function LoadUctDX(ByRef MeUct As XtraUserControl, ByVal Name As String) As Boolean
        Dim lm As New Layoutmanager
        Return lm.LoadUctDX(MeUct, Name, New GridControl() {})
    End Function

    ' Callers that pass one GridControl instead of a list.
    Public Shared Function LoadUctDX(ByVal MeUct As XtraUserControl, ByVal gc As GridControl) As Boolean
        Return LoadUctDX(MeUct, MeUct.Name, {gc})
    End Function
    Public Shared Sub SaveUctDX(ByVal MeUct As XtraUserControl, ByVal gc As GridControl)
        SaveUctDX(MeUct, MeUct.Name, {gc})
    End Sub

    ''' <summary>
    ''' Loading Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct">User control</param>
    ''' <param name="gc">List of GridControls on the Form</param>
    ''' <returns></returns>
    Public Shared Function LoadUctDX(ByRef MeUct As XtraUserControl, ByRef gc() As GridControl) As Boolean
        Dim lm As New Layoutmanager
        Return lm.LoadUctDX(MeUct, MeUct.Name, gc)
    End Function

    ''' <summary>
    ''' Loading Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct">User control</param>
    ''' <param name="Name">Name of the saved layout</param>
    ''' <param name="gc">List of GridControls on the Form</param>
    ''' <returns></returns>
    Public Shared Function LoadUctDX(ByRef MeUct As XtraUserControl, ByVal Name As String, ByRef gc() As GridControl) As Boolean
        Dim lm As New Layoutmanager
        Return lm.LoadUctDX(MeUct, Name, gc)

    End Function

    ''' <summary>
    ''' Saving Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="MeForm"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveFormDX(ByVal MeForm As XtraForm)
        Dim lm As New Layoutmanager
        lm.SaveFormDX(MeForm, New GridControl() {})
    End Sub

    ''' <summary>
    ''' Saving Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="MeForm"></param>
    ''' <param name="gc"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveFormDX(ByVal MeForm As XtraForm, ByRef gc() As GridControl)
        SaveFormDX(MeForm, MeForm.Name, gc)
    End Sub

    ''' <summary>
    ''' Saving Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="MeForm"></param>
    ''' <param name="FormName"></param>
    ''' <param name="gc"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveFormDX(ByVal MeForm As XtraForm, ByVal FormName As String, ByRef gc() As GridControl)
        Dim lm As New Layoutmanager
        lm.SaveFormDX(MeForm, FormName, gc)
    End Sub

    ''' <summary>
    ''' Saving Position in GridView using DevExpress
    ''' </summary>
    ''' <param name="Name">Form Grid name</param>
    ''' <param name="gv">GridView</param>
    ''' <remarks></remarks>
    Public Shared Sub SaveGridViewDX(ByVal Name As String, ByVal gv As GridView)
        ' The record is keyed by Name, while the single child entry takes the grid control's own
        ' name.
        Dim fState As New FormStateInfo With {.UniqueName = Name}
        Try
            Dim cs As ControlStateInfo = New GridViewStateInfo
            Dim ms As Stream = New MemoryStream
            'Save the layout of the GridView to the memory stream
            gv.SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)
            CType(cs, GridViewStateInfo).ms = CType(ms, MemoryStream)
            cs.Location = gv.GridControl.Location
            cs.UniqueName = gv.GridControl.Name
            cs.Size = gv.GridControl.Size
            cs.TypeName = gv.GridControl.GetType.ToString
            cs.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds
            fState.ChildControlInfos.Add(cs)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim lm As New Layoutmanager
        lm.SaveFormStateInfoToDatabase(fState)
    End Sub
    ''' <summary>
    ''' Saving Position Grids in Form using DevExpress
    ''' </summary>
    ''' <param name="NameOfParent">Form Name</param>
    ''' <param name="gc">List of GridControls on the Form</param>
    ''' <remarks></remarks>
    Public Shared Sub SaveFormDX(ByVal NameOfParent As String, ByRef gc() As GridControl)
        Dim fState As New FormStateInfo With {.UniqueName = NameOfParent}
        Try
            For i As Integer = 0 To gc.Length - 1
                Dim cs As ControlStateInfo = New GridViewStateInfo
                Dim ms As Stream = New MemoryStream
                'Save the layout of the GridView to the memory stream
                gc(i).MainView.SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)
                CType(cs, GridViewStateInfo).ms = CType(ms, MemoryStream)
                cs.Location = gc(i).Location
                ' Loading matches on this name, so it must not change between sessions.
                cs.UniqueName = gc(i).Name
                cs.Size = gc(i).Size
                cs.TypeName = gc(i).GetType.ToString
                cs.PrimaryScreenBounds = Screen.PrimaryScreen.Bounds
                fState.ChildControlInfos.Add(cs)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim lm As New Layoutmanager
        lm.SaveFormStateInfoToDatabase(fState)
    End Sub
    ''' <summary>
    ''' Saving Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveUctDX(ByRef MeUct As XtraUserControl)
        Dim lm As New Layoutmanager
        lm.SaveUctDX(MeUct, MeUct.Name, New GridControl() {})
    End Sub

    ''' <summary>
    ''' Saving Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct"></param>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveUctDX(ByRef MeUct As XtraUserControl, ByVal name As String)
        Dim lm As New Layoutmanager
        lm.SaveUctDX(MeUct, name, New GridControl() {})
    End Sub

    ''' <summary>
    ''' Saving Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct"></param>
    ''' <param name="gc"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveUctDX(ByRef MeUct As XtraUserControl, ByRef gc() As GridControl)
        Dim lm As New Layoutmanager
        lm.SaveUctDX(MeUct, MeUct.Name, gc)
    End Sub

    ''' <summary>
    ''' Saving Position Grids in User Control using DevExpress
    ''' </summary>
    ''' <param name="MeUct"></param>
    ''' <param name="name"></param>
    ''' <param name="gc"></param>
    ''' <remarks></remarks>
    Public Shared Sub SaveUctDX(ByRef MeUct As XtraUserControl, ByVal name As String, ByRef gc() As GridControl)
        Dim lm As New Layoutmanager
        lm.SaveUctDX(MeUct, name, gc)
    End Sub

#End Region

    ''' <summary>
    '''  Caption in Grid Nápoveda so selected value and Id 
    ''' </summary>
    ''' <param name="MeForm">Form</param>
    ''' <param name="Caption">Caption of Grid Nápoveda</param>
    ''' <param name="ValueID">In variable returns selected Id, in GridHelpValue</param>
    ''' <param name="strSQL">SQL command</param>
    ''' <param name="CaptionbOK">Caption on button OK</param>
    ''' <param name="CaptionbCancel">Caption on button Cancel</param>
    ''' <returns></returns>
    Public Shared Function GridHelp(ByRef MeForm As Form, ByVal Caption As String, ByRef ValueID As String, ByVal strSQL As String, ByVal CaptionbOK As String, CaptionbCancel As String) As Boolean
        Dim bOK As Boolean = fGridHelp(MeForm, Caption, ValueID, strSQL, CaptionbOK, CaptionbCancel)
        Return bOK
    End Function

    ''' <summary>
    ''' Caption in Grid Nápoveda so selected value and Id 
    ''' </summary>
    ''' <param name="MeForm">Form</param>
    ''' <param name="Caption">Caption of Grid Nápoveda</param>
    ''' <param name="ValueID">In variable returns selected Id, in GridHelpValue</param>
    ''' <param name="strSQL">SQL command</param>
    ''' <returns></returns>
    Public Shared Function GridHelp(ByRef MeForm As Form, ByVal Caption As String, ByRef ValueID As String, ByVal strSQL As String) As Boolean
        Dim bOK As Boolean = fGridHelp(MeForm, Caption, ValueID, strSQL, "", "")
        Return bOK
    End Function

    ''' <summary>
    ''' Multiselect in GridHelp
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property GridHelpMultiselect() As Boolean
        Get
            Return _GridHelpMultiselect
        End Get
        Set(value As Boolean)
            _GridHelpMultiselect = value
        End Set
    End Property

    ''' <summary>
    ''' Multiselect in GridHelp via Checkbox
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property GridHelpMultiselectCheckBox() As Boolean
        Get
            Return _GridHelpMultiselectCheckbox
        End Get
        Set(value As Boolean)
            _GridHelpMultiselectCheckbox = value
        End Set
    End Property

    ''' <summary>
    ''' Value in GridHelp
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property GridHelpValue() As String
        Get
            Return _GridHelpValue
        End Get
    End Property

    ''' <summary>
    ''' Press OK in GridHelp
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property GridHelpPressOk() As String
        Get
            ' This returns "True" or "False" as text, not a Boolean.
            Return CStr(_GridHelpValuePressOk)
        End Get
    End Property

    ''' <summary>
    ''' Grid Help for Selecting ID 
    ''' </summary>
    ''' <param name="MeForm">Form</param>
    ''' <param name="Caption">Caption of Grid Nápoveda</param>
    ''' <param name="strSQL">SQL command</param>
    ''' <param name="ValueID">Returns selected ID</param>
    ''' <param name="CaptionbOK">Text on index "OK"</param>
    ''' <returns>True if some of Data has been selected</returns>
    Private Shared Function fGridHelp(ByRef MeForm As Form, ByVal Caption As String, ByRef ValueID As String, ByVal strSQL As String, ByVal CaptionbOK As String, ByVal CaptionbCancel As String) As Boolean
        Dim dtGrid As DataTable
        Dim iID As Integer
        Dim sNameObject As String
        Dim sValueObject As String = ""
        Dim bOK As Boolean = False
        Dim GridHelpx As GridHelp
        Dim dtIDcheck As DataTable

        dtGrid = Table(strSQL)
        sNameObject = "GH_"

        ' The layout key is derived from the query text, so each distinct lookup query keeps its
        ' own saved dialog layout per user. For example, "SELECT ID, NAME FROM CUSTOMERS C" gives
        ' "GH_" + "CUSTOMERS" + "ID" + "NA" = "GH_CUSTOMERSIDNA". The split needs " FROM " with
        ' single spaces around it in the uppercased text.
        Dim sBuff() As String = Split(UCase(strSQL), " FROM ")
        'Chce to dostat co je za FROM a az do prvej medzery
        If UBound(sBuff) >= 1 AndAlso InStr(Trim(sBuff(1)), " ") <> 0 Then
            sNameObject = sNameObject & Left(Trim(sBuff(1)), InStr(Trim(sBuff(1)), " ") - 1)
        End If

        For i As Integer = 0 To dtGrid.Columns.Count - 1
            sNameObject = sNameObject & Left(dtGrid.Columns(i).ColumnName, 2)
        Next

        ' Index 0 is the select list and index 1 the main table. Only text after a second or later
        ' FROM adds its first two characters here.
        For i As Integer = 2 To UBound(sBuff)
            sNameObject = sNameObject & Left(Trim(sBuff(i)), 2)
        Next

        sBuff = Split(UCase(strSQL), " JOIN ")
        For i As Integer = 1 To UBound(sBuff)
            sNameObject = sNameObject & Left(Trim(sBuff(i)), 2)
        Next

        ' 100 matches the NVarChar length bound used when the key is inserted below.
        If Len(sNameObject) > 100 Then
            sNameObject = Left(sNameObject, 100)
        End If

        'Doplnene: 28.1.2025 kvoli chybe pri SQL command
        sNameObject = Replace(sNameObject, "'", "")

        dtIDcheck = Table("SELECT ID FROM POSITION WHERE POSITION.ID_USERS = " & C_SharedData.ID_User & " AND NAME_OBJECT = '" & sNameObject & "'")

        ' ID 0 stands for "no saved layout yet" and decides between insert and update below. With
        ' several matching rows, the first one is used.
        If dtIDcheck.Rows.Count = 0 Then
            iID = 0
        Else
            iID = CInt(dtIDcheck.Rows(0)(0))
        End If

        dtIDcheck = Nothing

        'SELECT VALUE_OBJECT
        If iID <> 0 Then
            Dim value() As Byte = VarBinaryValue("SELECT VALUE_OBJECT FROM POSITION WHERE ID = " & iID)
            If Not IsNothing(value) Then
                Dim ms As New MemoryStream(value)
                ' Dialog layouts are kept in VALUE_OBJECT as UTF-8 text, unlike the serialized
                ' form state that other entries keep in the same column. The same encoding is used
                ' when writing below.
                sValueObject = System.Text.Encoding.UTF8.GetString(ms.ToArray)
                ms.Close()
            End If
        End If

        GridHelpx = New GridHelp
        If CaptionbOK <> "" Then
            GridHelpx.ValueCaptionbOK = CaptionbOK
        End If

        If CaptionbCancel <> "" Then
            GridHelpx.ValueCaptionbCancel = CaptionbCancel
        End If

        ' When both flags are set, checkbox mode wins and the plain multiselect flag is not passed
        ' on.
        If _GridHelpMultiselectCheckbox Then
            GridHelpx.ValueMultiselectCheckBox = _GridHelpMultiselectCheckbox
        Else
            GridHelpx.ValueMultiselect = _GridHelpMultiselect
        End If

        ' This is cleared before Run, so if Run throws, GridHelpPressOk reads False instead of the
        ' previous call's result.
        _GridHelpValuePressOk = False
        If GridHelpx.Run(Language, Caption, ValueID, dtGrid, sValueObject, MeForm.Left, MeForm.Top, MeForm.Height, MeForm.Width, 0, 0, C_SharedData.Zoom) Then
            bOK = True
            ' On a True result, the caller's ValueID takes the dialog's ValueID.
            ValueID = GridHelpx.ValueID
        Else
            bOK = False
        End If

        ' Both results are stored whatever Run returned, and the next call overwrites them.
        _GridHelpValue = GridHelpx.Value
        _GridHelpValuePressOk = GridHelpx.ValuePressOk

        'default value
        _GridHelpMultiselect = False
        ' Both flags apply to one call only. A caller that wants multiselect must set the property
        ' again before every GridHelp.
        _GridHelpMultiselectCheckbox = False

        Dim _GridHelpValueModel As String = GridHelpx.ValueModel

        ' An empty ValueModel leaves the stored layout untouched. "DELETE" removes the user's
        ' saved row, and any other text is the new layout to store.
        If _GridHelpValueModel <> "" Then
            If _GridHelpValueModel = "DELETE" Then
                If iID <> 0 Then
                    ExecuteSQL("midetor_POSITION_DEL",
                              ParBindInt32("ID", iID))
                End If
            Else
                If iID = 0 Then
                    Dim b() As Byte = System.Text.Encoding.UTF8.GetBytes(_GridHelpValueModel)
                    ExecuteSQL("midetor_POSITION_INS",
                            ParBindInt32("ID_USERS", C_SharedData.ID_User),
                            ParBindNVarCh("NAME_OBJECT", 100, sNameObject),
                            ParBindVarBinary("VALUE_OBJECT", b))
                Else
                    ' The row is written only when the layout text differs from what was loaded,
                    ' so closing without changes causes no update.
                    If sValueObject <> _GridHelpValueModel Then
                        Dim fstream As New MemoryStream
                        Dim b() As Byte = System.Text.Encoding.UTF8.GetBytes(_GridHelpValueModel)
                        ExecuteSQL("midetor_POSITION_UPD",
                                ParBindVarBinary("VALUE_OBJECT", b),
                                ParBindInt32("ID", iID))
                        fstream.Close()
                    End If
                End If
            End If
        End If
        dtGrid.Dispose()

        Return bOK
    End Function

    Public Shared Sub LoadRibbonSetting(formName As String, rc As RibbonControl)

        ' Clearing first means a user with no saved toolbar, or with ID_User 0, gets an empty
        ' quick-access toolbar rather than the designer's items.
        If rc.Toolbar IsNot Nothing AndAlso rc.Toolbar.ItemLinks IsNot Nothing Then
            rc.Toolbar.ItemLinks.Clear()
        End If

        ' ID_User 0 means no user is known, so the database is not read.
        If C_SharedData.ID_User <> 0 Then
            Dim lm As New Layoutmanager
            Dim RibbonQuickRestricted As DataTable = Table(String.Format("Select RIBBON_QUICK_ICON FROM POSITION WHERE ID_USERS = {0} AND NAME_OBJECT like '{1}'", C_SharedData.ID_User, Replace(formName, "'", "''")))
            If RibbonQuickRestricted.Rows.Count > 0 AndAlso IsDBNull(RibbonQuickRestricted.Rows(0)("RIBBON_QUICK_ICON")) = False Then
                lm.RibbonToolbar_Load(rc, CType(RibbonQuickRestricted.Rows(0)("RIBBON_QUICK_ICON"), Byte()))
            End If
            RibbonQuickRestricted.Dispose()
            RibbonQuickRestricted = Nothing
        End If
    End Sub

    Public Shared Sub SaveRibbonSetting(formName As String, rc As RibbonControl)
        Dim lm As New Layoutmanager
        lm.RibbonToolbar_Save(rc, formName)
    End Sub

    Public Shared Function LoadWidgetView(formName As String, ByRef wv As WidgetView) As Boolean
        Dim dt As DataTable = Table("SELECT WIDGETVIEW FROM POSITION WHERE ID_USERS = " & C_SharedData.ID_User & " AND NAME_OBJECT like '" & Replace(formName, "'", "''") & "'")
        If dt.Rows.Count > 0 AndAlso IsDBNull(dt.Rows(0)("WIDGETVIEW")) = False Then
            Using mStream As New MemoryStream(CType(dt.Rows(0)("WIDGETVIEW"), Byte()))
                mStream.Seek(0, SeekOrigin.Begin)
                wv.RestoreLayoutFromStream(mStream)
            End Using
            ' True is returned only when a widget layout was found and restored.
            Return True
        End If
        dt.Dispose()
        dt = Nothing
        Return False
    End Function

    Public Shared Sub SaveWidgetView(formName As String, ByRef wv As WidgetView)
        Dim fstream As Stream = New MemoryStream
        wv.SaveLayoutToStream(fstream)
        ' SaveLayoutToStream leaves the position at the end. Without rewinding, CopyTo would copy
        ' nothing.
        fstream.Seek(0, SeekOrigin.Begin)
        Dim ds As New MemoryStream
        fstream.CopyTo(ds)
        ' This only updates an existing POSITION row with exactly this name. If the user has no
        ' such row yet, the widget layout is not stored.
        ExecuteSQL("UPDATE POSITION SET WIDGETVIEW = @p1 WHERE ID_USERS = " & C_SharedData.ID_User & " AND NAME_OBJECT = '" & Replace(formName, "'", "''") & "'",
            ParBindVarBinary("@p1", ds.ToArray()))
    End Sub

End Class
