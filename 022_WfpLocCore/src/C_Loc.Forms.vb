' Written for the build: this piece holds the members of C_Loc that callers use and that no file of the
' repo held (LoadFormStrings with a form name and/or the Boolean, createFilterList, DatabaseActualTime,
' LoadSvgImageCollections). The texts come from CONTROLS (FORM_NAME, CONTROL, ID_STRINGS), the string
' table of the language (StringTable: STRINGS, STRINGS_I, STRINGS_II, columns STRING_CUST_xx/STRING_FIX_xx)
' and the tooltip table (ToolTipTable: CONTROLS_TOOLTIP..., columns HEADER_xx, BODY_xx, FOOTER_xx).
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports DorlaVex
Imports DorlaVex.C_Data

Partial Public Class C_Loc

    Public Shared Sub LoadFormStrings(ByRef pFormByRef As Object, ByVal pInclUserControls As Boolean)
        LoadFormStrings(pFormByRef, "", pInclUserControls)
    End Sub

    Public Shared Sub LoadFormStrings(ByRef pFormByRef As Object, ByVal pFormName As String)
        LoadFormStrings(pFormByRef, pFormName, True)
    End Sub

    ''' <summary>
    ''' Sets the caption/text and the super tooltip of the form and of its controls and components from
    ''' the CONTROLS rows of the form (pFormName, or the form's name) and the rows without a form name,
    ''' in the current language. A control without a row, or without a text in this language, keeps
    ''' the designer's text. pInclUserControls False leaves the controls inside nested user controls
    ''' (those whose class derives from an XtraUserControl class, see ParentTypCtrl) alone.
    ''' </summary>
    Public Shared Sub LoadFormStrings(ByRef pFormByRef As Object, ByVal pFormName As String, ByVal pInclUserControls As Boolean)
        If pFormByRef Is Nothing Then Exit Sub
        If pFormName = "" Then pFormName = pFormByRef.Name
        If pFormName = "" Then pFormName = pFormByRef.GetType.Name
        Dim vLng As String = If(_Language <> "" AndAlso Regex.IsMatch(_Language, "^[A-Z]{2}$"), _Language, "DE")
        If _StringTable = "" Then StringTable = vLng

        ' Rows without FORM_NAME (buttons shared by all forms) come first, so the form's own rows win.
        Dim vSql As String = String.Format(
            "SELECT CONTROLS.CONTROL, CONTROLS.FORM_NAME, ISNULL(S.STRING_CUST_{0}, S.STRING_FIX_{0}) AS TEXT, " &
            " CTT.HEADER_{0} AS HEADER, CTT.BODY_{0} AS BODY, CTT.FOOTER_{0} AS FOOTER " &
            " FROM CONTROLS LEFT JOIN {1} S ON S.ID = CONTROLS.ID_STRINGS " &
            " LEFT JOIN {2} CTT ON CTT.ID_CONTROLS = CONTROLS.ID " &
            " WHERE UPPER(CONTROLS.FORM_NAME) = UPPER(@FORM) OR (CONTROLS.FORM_NAME IS NULL AND CONTROLS.CONTROL IS NOT NULL) " &
            " ORDER BY CONTROLS.FORM_NAME, CONTROLS.ID", vLng, _StringTable, ToolTipTable())
        Dim vData As DataTable = C_Data.Table(vSql, {ParBindNVarCh("FORM", 100, pFormName)})

        For Each vDr As DataRow In vData.Rows
            Dim vText As String = vDr("TEXT").ToString
            If vDr("CONTROL").ToString = "" Then
                ' The form's own row holds its caption.
                If vText <> "" Then pFormByRef.Text = vText
                Continue For
            End If
            Dim vObj As Object = FindFormObject(pFormByRef, vDr("CONTROL").ToString, pInclUserControls)
            If vObj Is Nothing Then Continue For
            If vText <> "" Then SetObjectText(vObj, vText)
            If vDr("HEADER").ToString <> "" Then
                Dim vTip As PropertyInfo = vObj.GetType.GetProperty("SuperTip", BindingFlags.Public Or BindingFlags.Instance)
                If vTip IsNot Nothing AndAlso vTip.CanWrite Then vTip.SetValue(vObj, SetToolTip(vDr))
            End If
        Next
        vData = Nothing

        If TypeOf pFormByRef Is Control Then SpecialSetStrings(CType(pFormByRef, Control).Controls)
    End Sub

    ''' <summary>
    ''' The control of that name on the form (also inside panels and layout controls), else the form's
    ''' member of that name (bar items, layout items, grid columns, ...), else Nothing.
    ''' </summary>
    Private Shared Function FindFormObject(pForm As Object, pName As String, pInclUserControls As Boolean) As Object
        If TypeOf pForm Is Control Then
            For Each vCtrl As Control In CType(pForm, Control).Controls.Find(pName, True)
                Dim vParent As Object = vCtrl.Parent
                If pInclUserControls OrElse vParent Is pForm OrElse ParentTypCtrl(vParent) Then Return vCtrl
            Next
        End If
        Const vFlags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase
        ' WithEvents fields of the designer are properties of the same name.
        Dim vProp As PropertyInfo = pForm.GetType.GetProperty(pName, vFlags)
        If vProp IsNot Nothing AndAlso vProp.GetIndexParameters.Length = 0 Then Return vProp.GetValue(pForm)
        Dim vField As FieldInfo = pForm.GetType.GetField(pName, vFlags)
        If vField IsNot Nothing Then Return vField.GetValue(pForm)
        Return Nothing
    End Function

    Private Shared Sub SetObjectText(pObj As Object, pText As String)
        If TypeOf pObj Is ObraBex.IMidetorControls Then
            CType(pObj, ObraBex.IMidetorControls).ValueCaption = pText
            Exit Sub
        End If
        ' Bar items, layout groups, ribbon pages and grid columns show Caption, controls Text.
        For Each vName In {"ValueCaption", "Caption", "Text"}
            Dim vProp As PropertyInfo = pObj.GetType.GetProperty(vName, BindingFlags.Public Or BindingFlags.Instance)
            If vProp IsNot Nothing AndAlso vProp.CanWrite AndAlso vProp.PropertyType Is GetType(String) Then
                vProp.SetValue(pObj, pText)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>The ids as one comma list, as LoadColString takes them: {4633, 4634} gives "4633,4634".</summary>
    Public Shared Function createFilterList(pIds As IEnumerable(Of Integer)) As String
        Return String.Join(",", pIds)
    End Function

    ''' <summary>
    ''' Puts the program's own icons (res_RibbIconsSvg, 010_MyResources) in place of the images of the same name
    ''' in the form's small and large SVG collections; the other images stay as the designer loaded them.
    ''' </summary>
    Public Shared Sub LoadSvgImageCollections(ByRef pFormByRef As Object, pSvgSmall As DevExpress.Utils.SvgImageCollection, pSvgLarge As DevExpress.Utils.SvgImageCollection)
        Dim vRes As New Resources.ResourceManager("WfpLoc.res_RibbIconsSvg", Assembly.Load("MyResources"))
        For Each vColl In {pSvgSmall, pSvgLarge}
            If vColl Is Nothing Then Continue For
            For Each vKey As String In vColl.Keys.ToList
                Dim vImage = TryCast(vRes.GetObject(vKey), DevExpress.Utils.Svg.SvgImage)
                If vImage IsNot Nothing Then vColl(vKey) = vImage
            Next
        Next
    End Sub

    ''' <summary>The database server's current time, written so it can stand in an SQL date literal.</summary>
    Public Shared Function DatabaseActualTime() As String
        Dim vTime As Date = CDate(C_Data.Table("SELECT GETDATE() AS ACTUAL_TIME").Rows(0)(0))
        Return vTime.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
