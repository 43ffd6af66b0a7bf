' Shows a modal dialog for one localized string record: its fixed text, its type and its CUST,
' CUST_KURZ and CUST_LV variants for the current language. Run stores the read-only flag and the
' string id in shared fields. It then picks language-suffixed table names into tableString and
' tableCTT, fills the fields through RefreshData, switches to view mode and builds the warning,
' tooltips and help grid through FillHelpText. The table names must be set before RefreshData and
' FillHelpText run, because both read them. FillHelpText also reads uctStringCustLv, which
' RefreshData fills first. The Bearbeiten button moves the form into edit mode.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports CalbeTra
Imports JalviVia
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports ObraBex
Partial Public Class F_A_CustStrings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcStringsDx As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Blocks until the dialog closes and returns bolChange as it stands at that point.
    ''' </summary>
    Public Function Run(pIdStrings As Integer, pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        IdStrings = pIdStrings
        ' The Integer id is converted implicitly to text for the clipboard.
        Clipboard.SetText(IdStrings)
        'Init Fix String
        Dim myFormStrings As Object = Me
        C_Loc.LoadFormStrings(myFormStrings, True)

        Dim myForm As Object = Me
        Dim myAction As New C_FormAction(myForm)
        myAction.InitCustomActionMenu()

        Dim myUni As MyList

        ' Plain table names are the fallback; when the current language is found, its TagParent is
        ' appended to both names.
        tableCTT = "CONTROLS_TOOLTIP"
        tableString = "STRINGS"

        myUni = C_Uni.getLanguagebyKey(C_Loc.Language)
        If Not myUni Is Nothing Then
            tableCTT = "CONTROLS_TOOLTIP" & myUni.TagParent
            tableString = "STRINGS" & myUni.TagParent
        End If
        Text = Text & "  ID_String : " & pIdStrings

        ' Fields are loaded before FillHelpText because the help grid caption reads
        ' uctStringCustLv.
        RefreshData()
        EnableButtons(True)
        FillHelpText()

        C_Position.LoadFormDX(Me)

        ShowDialog()
        Return bolChange
    End Function

    ''' <summary>
    ''' True means view mode: the group box is locked, Bearbeiten and Loschen are enabled unless
    ''' read-only, Speichern and Abbrechen are disabled and Close is enabled. False inverts every
    ''' flag except the read-only gate, which keeps Bearbeiten and Loschen off either way.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue
        bbiClose.Enabled = pValue

        If pValue Then gcMain.Focus()
    End Sub


    Private Sub FillHelpText()
        Dim myUni As MyList
        myUni = C_Uni.getLanguagebyKey(C_Loc.Language)
        If Not myUni Is Nothing Then
            tableCTT = "CONTROLS_TOOLTIP" & myUni.TagParent

        End If
        ' Loads texts 1226 to 1229 into a collection keyed by their id as text.
        Dim myStringIds As Collection = C_Loc.LoadColString(0, "1226,1227,1228,1229", "")


        Dim myTable As DataTable
        ' Lists every CONTROLS row using this string, with a form caption (text 1226 when
        ' FORM_NAME is null) and a button caption taking the custom text, then the fixed text,
        ' then the control name. Subquery A resolves form captions from rows with no CONTROL.
        ' Single quotes are doubled so the text stays a valid SQL literal.
        Dim mySql As String = "" _
                & "SELECT  CONTROLS.ID AS ID_CONTROLS, CONTROLS.ID_STRINGS,CONTROLS.CONTROL,CONTROLS.FORM_NAME, " _
                & "(CASE WHEN CONTROLS.FORM_NAME IS NULL THEN N'" & Replace(CStr(myStringIds("1226")), "'", "''") & "' ELSE ISNULL(A.CAPTION,CONTROLS.FORM_NAME) END) FORM_CAPTION, " _
                & " ISNULL(ISNULL(STRING_CUST_{1},STRING_FIX_{1}),CONTROLS.CONTROL) AS BTN_CAPTION " _
                & " FROM CONTROLS " _
                & " LEFT JOIN STRINGS  ON STRINGS.ID =CONTROLS.ID_STRINGS " _
                & " LEFT JOIN STRINGS_I ON STRINGS_I.ID_STRINGS = STRINGS.ID " _
                & " LEFT JOIN STRINGS_II ON STRINGS_II.ID_STRINGS = STRINGS.ID " _
                & "  LEFT JOIN ( SELECT ISNULL(ISNULL({0}.STRING_CUST_{1},{0}.STRING_FIX_{1}),CONTROLS.FORM_NAME) AS CAPTION ,CONTROLS.FORM_NAME FROM CONTROLS LEFT JOIN {0} ON CONTROLS.ID_STRINGS = {0}.ID WHERE CONTROLS.CONTROL IS NULL) A ON A.FORM_NAME = CONTROLS.FORM_NAME " _
                & " WHERE CONTROLS.ID_STRINGS=" & IdStrings _
                & " ORDER BY  FORM_NAME "


        ' {0} becomes tableString and {1} the language code, so every STRING_*_{1} column names
        ' the current language.
        Dim table As String = String.Format(mySql, tableString, C_Loc.Language)
        Dim MyWarning As String = ""
        Dim FirstCaption As String = ""
        myTable = C_Data.Table(table)
        ' Takes the caption of the first CONTROLS row for this string; stays empty when there is none.
        If myTable.Rows.Count > 0 Then FirstCaption = myTable.Rows(0)("BTN_CAPTION").ToString
        For i = 0 To myTable.Rows.Count - 1
            MyWarning = MyWarning & IIf(MyWarning = "", "", vbNewLine) & myTable.Rows(i)("FORM_CAPTION").ToString
        Next
        myTable = Nothing
        ' Both values are passed to message IN-GL-42 inside braces, the caption first and then the
        ' form list.
        Dim myString = C_Loc.MeldungText("IN-GL-42{" & FirstCaption & "}{" & MyWarning & "}")

        ucrWarning.Value = myString

        ' The tooltip is BODY, or HEADER when BODY is null. {2} is filled with each editor's
        ' control name, so the same template serves all three queries.
        mySql = "SELECT (CASE WHEN BODY_{1} IS NULL THEN HEADER_{1} ELSE BODY_{1} END) AS TOOLTIP " _
           & "   FROM {0} WHERE ID_CONTROLS IN ( SELECT ID FROM CONTROLS WHERE CONTROL='{2}')"

        table = String.Format(mySql, tableCTT, C_Loc.Language, uctStringCust.Name)
        myTable = C_Data.Table(table)

        ' An empty or missing tooltip leaves the button's current tooltip unchanged.
        If myTable.Rows.Count <> 0 AndAlso myTable.Rows(0)("TOOLTIP").ToString <> "" Then
            sbCust.ToolTip = myTable.Rows(0)("TOOLTIP").ToString
        End If
        myTable = Nothing
        table = String.Format(mySql, tableCTT, C_Loc.Language, uctStringCustKurz.Name)
        myTable = C_Data.Table(table)

        If myTable.Rows.Count <> 0 AndAlso myTable.Rows(0)("TOOLTIP").ToString <> "" Then
            sbCustKurz.ToolTip = myTable.Rows(0)("TOOLTIP").ToString
        End If
        myTable = Nothing
        table = String.Format(mySql, tableCTT, C_Loc.Language, uctStringCustLv.Name)
        myTable = C_Data.Table(table)

        If myTable.Rows.Count <> 0 AndAlso myTable.Rows(0)("TOOLTIP").ToString <> "" Then
            sbCustLv.ToolTip = myTable.Rows(0)("TOOLTIP").ToString
        End If
        myTable = Nothing
        'Init Grid DataSource
        gcHelp.DataSource = C_Data.Table("SELECT '" & Replace(CStr(myStringIds("1227")), "'", "''") & "' AS VALUE UNION ALL SELECT '" & Replace(CStr(myStringIds("1228")), "'", "''") & "' AS VALUE ")
        ' An empty CUST_LV value falls back to the value editor's own caption.
        gvHelp.Columns(0).Caption = IIf(uctStringCustLv.Value = "", uctValue.ValueCaption, uctStringCustLv.Value)
        uctValue.Value = myStringIds("1229")
        RefreshLabels()
    End Sub

    Private Sub RefreshData()

        Dim myTable As DataTable


        Dim mySql As String


        ' "=0" & IdStrings gives "=05" for id 5, which SQL compares as 5.
        mySql = String.Concat(
            " SELECT S.ID, S.STRING_FIX_{1}, S.STRING_CUST_{1}, S.STRING_CUST_KURZ_{1}, S.STRING_CUST_LV_{1} ",
            ", (CASE WHEN T_STRINGS_TYP.BEMERKUNG IS NULL THEN T_STRINGS_TYP.LANG ELSE LEFT(T_STRINGS_TYP.BEMERKUNG,50) END ) AS STRING_TYP ",
            " FROM STRINGS ",
            " LEFT JOIN {0} S ON S.ID = STRINGS.ID " _
                & "LEFT JOIN T_STRINGS_TYP ON T_STRINGS_TYP.ID =STRINGS.ID_T_STRINGS_TYP " _
                & " WHERE S.ID =0" & IdStrings)

        mySql = String.Format(mySql, tableString, C_Loc.Language)

        myTable = C_Data.Table(mySql)

        ' With no matching row, the editors keep their previous values.
        If myTable.Rows.Count > 0 Then
            uctStringFix.Value = myTable.Rows(0)("STRING_FIX_" & C_Loc.Language).ToString
            uctStringTyp.Value = myTable.Rows(0)("STRING_TYP").ToString
            uctStringCust.Value = myTable.Rows(0)("STRING_CUST_" & C_Loc.Language).ToString
            uctStringCustKurz.Value = myTable.Rows(0)("STRING_CUST_KURZ_" & C_Loc.Language).ToString
            uctStringCustLv.Value = myTable.Rows(0)("STRING_CUST_LV_" & C_Loc.Language).ToString
        End If
        myTable = Nothing
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Switches to edit mode and puts the cursor in the custom text first.
        uctStringCust.Focus()

    End Sub

End Class
