' Runs a modal dialog for one geo object table definition: a header page with the table's logical
' and physical names, remark and sort number, and a field page with a grid of that table's fields
' plus detail editors for the focused field. Run loads the header and the field grid, sets the
' ribbon state and blocks in ShowDialog. EnableButtons switches the whole form between browse mode
' (True) and edit mode (False). Row focus changes copy the grid row into the detail editors and
' return the form to browse mode. The table ID and the read-only flag are stored in form fields so
' every later refresh and button rule uses them.
Imports DevExpress.Utils.Layout
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTab
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports ObraBex.BaseEnum
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc

Partial Public Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(ByVal pIdGeoTypObject_TABLE As Integer, pReadOnly As Boolean) As Boolean
        ' Returns a Collection keyed by the requested string IDs, and the two keys are read back
        ' below as the tooltips of the two layout items.
        Dim dictLabel As Collection = LoadColString(0, "966,984", "")

        bolReadOnly = pReadOnly
        IdGeoTypObject_TABLE = pIdGeoTypObject_TABLE

        LoadFormStrings(Me, True)
        lcTableNamePhysical.ToolTip = dictLabel.Item("966")
        lcFK_Name_T_GEO_TYP_RELTABLE.ToolTip = dictLabel.Item("984")

        Dim newCustomAction As C_FormAction = New C_FormAction(Me)
        newCustomAction.InitCustomActionMenu()

        Call ValueData()
        Call RefreshKopf()
        Call RefreshGrid(0)
        ' An ID of 0 is a table that does not exist yet, so the form opens straight in edit mode;
        ' any other ID opens in browse mode.
        Call EnableButtons(IIf(IdGeoTypObject_TABLE = 0, False, True))

        If IdGeoTypObject_TABLE = 0 Then
            uctTableNameLogic.Focus()
        End If

        LoadFormDX(Me, {gcGeoTypObject})
        ' Blocks until the dialog closes, so the result is bolChange as it stands once the user
        ' has left the form.
        ShowDialog()

        Run = bolChange
    End Function

    ''' <summary>
    ''' pValue True means browse mode: the group boxes are locked, and New, Edit and Delete depend
    ''' on the read-only flag, the selected tab and whether a field row is focused. False means edit
    ''' mode: the editors open, only Save, Cancel and the query buttons stay active, and every other
    ''' tab page is disabled so the user cannot leave the page being edited.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        EnabledGroupBoxDX(Not pValue, gcMain)
        EnabledGroupBoxDX(Not pValue, gcKopf)
        bbiNeu.Enabled = Not bolReadOnly And pValue And xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name
        ' VB's And binds tighter than Or, so Edit is allowed on the field tab only when a row is
        ' focused, and on the header tab at any time.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And (xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name And gvGeoTypObject.FocusedRowHandle >= 0 Or xtcGeoTypObject.SelectedTabPage.Name = xtpKopf.Name)
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvGeoTypObject.FocusedRowHandle >= 0 And xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAbfrageAnzeigen.Enabled = Not pValue
        bbiAbfragePrufen.Enabled = Not pValue

        ' Export and print only apply to the field grid, so they are hidden while the header tab
        ' is selected.
        rpgExport.Visible = xtcGeoTypObject.SelectedTabPage.Name = xtpField.Name
        bbiExport.Visibility = IIf(xtcGeoTypObject.SelectedTabPage.Name = xtpKopf.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        bbiPrintPreview.Visibility = IIf(xtcGeoTypObject.SelectedTabPage.Name = xtpKopf.Name, BarItemVisibility.Never, BarItemVisibility.Always)

        If pValue Then
            gvGeoTypObject.Focus()
        End If

        For i = 0 To Me.xtcGeoTypObject.TabPages.Count - 1
            If xtcGeoTypObject.SelectedTabPageIndex <> i Then
                xtcGeoTypObject.TabPages(i).PageEnabled = pValue
            End If
        Next

    End Sub

    Private Sub ValueData()
        Dim C_Language As String = Language
        ' Only letters, digits and underscores are kept, because the language becomes part of a
        ' column name; for example "de-CH" becomes "deCH", giving STRING_CUST_deCH, and a null
        ' language becomes "".
        C_Language = System.Text.RegularExpressions.Regex.Replace(If(C_Language, ""), "[^A-Za-z0-9_]", "")
        ' Fills the table picker with ID, a localized short text (the custom string first, then
        ' the fixed string, and the table's NAME when no STRINGS row is joined) and the NAME as
        ' the long text, leaving out rows marked UNZULASSIG.
        Call uchSQL(uchTGeoTabelle, "SELECT T_GEO_TABELLE.ID, CASE WHEN STRINGS.ID IS NULL THEN T_GEO_TABELLE.NAME WHEN STRINGS.STRING_CUST_" + C_Language + " IS NOT NULL THEN STRING_CUST_" + C_Language + " WHEN STRING_FIX_" + C_Language + " IS NOT NULL THEN STRING_FIX_" + C_Language + " ELSE STRING_FIX_" + C_Language + " END KURZ, T_GEO_TABELLE.NAME AS LANG FROM T_GEO_TABELLE LEFT JOIN STRINGS ON STRINGS.ID = T_GEO_TABELLE.ID_STRINGS WHERE UNZULASSIG=0 ORDER BY LDNR")
    End Sub

    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim intRow As Integer

        ' Loads all fields of the current table. Each column gets the caption of its matching
        ' detail editor, so the grid and the editors show the same labels.
        gcGeoTypObject.DataSource = Table("midetor_GEO_TYP_OBJECT_FIELD_SEL", {ParBindInt32("pId", IdGeoTypObject_TABLE)})
        With gvGeoTypObject
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "FIELD_NAME_LOGIC" : .Columns(i).Caption = uctFieldNameLogic.ValueCaption
                    Case "FIELD_NAME_PHYSICAL" : .Columns(i).Caption = uctFieldNamePhysical.ValueCaption
                    Case "DATA_TYPE" : .Columns(i).Caption = uctDataType.ValueCaption
                    Case "IST_FK" : .Columns(i).Caption = uccIst_FK.ValueCaption
                    Case "IST_TABELLE" : .Columns(i).Caption = uccIstTabelle.ValueCaption
                    Case "FK_TYP_T_GEO_TYP_RELTABLE" : .Columns(i).Caption = uctFK_Typ_T_GEO_TYP_RELTABLE.ValueCaption
                    Case "NAME" : .Columns(i).Caption = uchTGeoTabelle.ValueCaption
                    Case "FK_NAME_T_GEO_TYP_RELTABLE" : .Columns(i).Caption = lcFK_Name_T_GEO_TYP_RELTABLE.Text
                    Case "FK_NAME_T_GEO_TABELLE" : .Columns(i).Caption = lcFkTabelleName.Text
                    Case "PFLICHT" : .Columns(i).Caption = uccPflicht.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "IST_SYSTEM" : .Columns(i).Caption = uccIstSystem.ValueCaption
                    Case "BEMERKUNG" : .Columns(i).Caption = ucrBemerkungField.ValueCaption

                    ' Every column not listed is hidden, including ID, which is still used below
                    ' to find a row.
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
            .ClearGrouping()
            gcGeoTypObject.ForceInitialize()
            gvGeoTypObject.OptionsSelection.EnableAppearanceFocusedCell = False

            If pSelID <> 0 Then
                ' Matches the ID column's display text starting at row 0; Integer.MinValue means
                ' no match, and in that case the focus stays where it was.
                intRow = .LocateByDisplayText(0, .Columns("ID"), CStr(pSelID))
                If intRow <> Integer.MinValue Then
                    .FocusedRowHandle = intRow
                End If
                ' Called directly so the editors are refilled even if the focused row handle did
                ' not change and the event does not fire.
                gvGeoTypObject_FocusedRowChanged(Nothing, Nothing)
            End If

        End With
    End Sub

    Private Sub RefreshKopf()
        Dim dtbZeitzoneAsOfMomentan As DataTable = Table("midetor_GEO_TYP_OBJECT_TABLE_SEL", {ParBindInt32("ID", IdGeoTypObject_TABLE)})

        ' With no header row, such as for a new table, the header editors keep their current
        ' values.
        If dtbZeitzoneAsOfMomentan.Rows.Count = 0 Then Exit Sub

        ' ucText-Value füllen:
        uctTableNameLogic.Value = dtbZeitzoneAsOfMomentan.Rows(0)("TABLE_NAME_LOGIC").ToString
        ' The first four characters of the stored physical name are dropped before it is shown.
        uctTableNamePhysical.Value = dtbZeitzoneAsOfMomentan.Rows(0)("TABLE_NAME_PHYSICAL").ToString.Substring(4)
        ucrBemerkungKopf.Value = dtbZeitzoneAsOfMomentan.Rows(0)("BEMERKUNG").ToString
        ucnTableLDNR.Value = dtbZeitzoneAsOfMomentan.Rows(0)("LDNR").ToString

        ' Keeps the loaded physical name in Tag as a copy that is separate from what the user
        ' later types.
        uctTableNamePhysical.Tag = uctTableNamePhysical.Value

        dtbZeitzoneAsOfMomentan = Nothing
        ' An empty physical name is shown with a bold label; once a name is present the label font
        ' goes back to regular.
        If uctTableNamePhysical.Value = "" Then
            lcTableNamePhysical.Font = New Font(lcTableNamePhysical.Font.FontFamily, lcTableNamePhysical.Font.Size, Drawing.FontStyle.Bold)
        Else
            lcTableNamePhysical.Font = New Font(lcTableNamePhysical.Font.FontFamily, lcTableNamePhysical.Font.Size, Drawing.FontStyle.Regular)
        End If

    End Sub

    Private Sub gvGeoTypObject_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvGeoTypObject.FocusedRowChanged
        Dim drwData As DataRow
        Dim strStringID As String

        drwData = gvGeoTypObject.GetDataRow(gvGeoTypObject.FocusedRowHandle)
        If gvGeoTypObject.FocusedRowHandle >= 0 Then
            ' NAME is the fallback display text; when ID_STRINGS is set, the localized string with
            ' that key replaces it.
            strStringID = drwData("NAME").ToString

            If Not IsDBNull(drwData("ID_STRINGS")) Then
                strStringID = LoadColString(0, drwData("ID_STRINGS").ToString, "").Item(drwData("ID_STRINGS").ToString)
            End If

            uctFieldNameLogic.Value = drwData("FIELD_NAME_LOGIC").ToString
            uctFieldNamePhysical.Value = drwData("FIELD_NAME_PHYSICAL").ToString
            uctDataType.Value = drwData("DATA_TYPE").ToString
            ' The string "True" or "False" is converted implicitly to the Boolean property.
            uccIst_FK.ValueChecked = drwData("IST_FK").ToString
            uccIstTabelle.ValueChecked = drwData("IST_TABELLE").ToString

            uctFK_Typ_T_GEO_TYP_RELTABLE.Value = drwData("FK_TYP_T_GEO_TYP_RELTABLE").ToString
            uctFK_Name_T_GEO_TYP_RELTABLE.Value = drwData("FK_NAME_T_GEO_TYP_RELTABLE").ToString
            uctFkTabelleName.Value = drwData("FK_NAME_T_GEO_TABELLE").ToString
            ucnLDNR.Value = drwData("LDNR").ToString
            uccPflicht.ValueChecked = drwData("PFLICHT")
            uccIstSystem.ValueChecked = drwData("IST_SYSTEM")
            ucrBemerkungField.Value = drwData("BEMERKUNG").ToString
            uchTGeoTabelle.ValueID = drwData("ID_T_GEO_TABELLE").ToString
            uchTGeoTabelle.Value = strStringID
            uchTGeoTabelle.ValueLong = drwData("NAME").ToString

            ' The FK and table flags can be edited only when the row's IST_FK_T_GEO_TYP_RELTABLE
            ' is true.
            uccIst_FK.ValueLock = Not drwData("IST_FK_T_GEO_TYP_RELTABLE")
            uccIstTabelle.ValueLock = Not drwData("IST_FK_T_GEO_TYP_RELTABLE")

            ' Trimmed and upper-cased before the comparison, so " bit " also locks the mandatory
            ' flag.
            uccPflicht.ValueLock = (uctDataType.Value.ToUpper.Trim = "BIT")

            If uccIstTabelle.ValueChecked = True Then
                uctFieldNamePhysical.ValueLock = True
            Else
                uctFieldNamePhysical.ValueLock = False
            End If

        Else
            uctFieldNameLogic.Value = ""
            uctFieldNamePhysical.Value = ""
            uctDataType.Value = ""
            uccIst_FK.ValueChecked = False
            uccIstTabelle.ValueChecked = False
            uctFK_Typ_T_GEO_TYP_RELTABLE.Value = ""
            uctFK_Name_T_GEO_TYP_RELTABLE.Value = ""
            uctFkTabelleName.Value = ""
            ucnLDNR.Value = ""
            uccPflicht.ValueChecked = False
            uccIstSystem.ValueChecked = False
            ucrBemerkungField.Value = ""

            uchTGeoTabelle.ValueID = ""
            uchTGeoTabelle.Value = ""
            uchTGeoTabelle.ValueLong = ""

            uccIst_FK.ValueLock = True
            uccIstTabelle.ValueLock = True

        End If
        drwData = Nothing

        ' Runs for both branches: the FK type editor follows the FK flag, and the table picker
        ' follows the table flag.
        uctFK_Typ_T_GEO_TYP_RELTABLE.ValueLock = Not uccIst_FK.ValueChecked
        uchTGeoTabelle.ValueLock = Not uccIstTabelle.ValueChecked

        ' Any change of row focus puts the form back into browse mode.
        Call EnableButtons(True)

    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        Call EnableButtons(False)
        ' The button's Tag marks the pending edit as a new field rather than an edit of the
        ' focused one.
        bbiNeu.Tag = "NEW"

        uctFieldNameLogic.Value = ""
        uctFieldNamePhysical.Value = ""
        uctDataType.Value = ""
        uccIst_FK.ValueChecked = False
        uccIstTabelle.ValueChecked = False
        uctFK_Typ_T_GEO_TYP_RELTABLE.Value = ""

        uchTGeoTabelle.ValueID = ""
        uchTGeoTabelle.Value = ""
        uchTGeoTabelle.ValueLong = ""

        uctFK_Name_T_GEO_TYP_RELTABLE.Value = ""
        uctFkTabelleName.Value = ""
        ucnLDNR.Value = ""
        uccPflicht.ValueChecked = False
        ucrBemerkungField.Value = ""
        uccIstSystem.ValueChecked = False

        ' Both flags are locked and unchecked, so the two lock rules below also lock the FK type
        ' editor and the table picker. The mandatory flag stays open, because no data type has
        ' been entered yet.
        uccIst_FK.ValueLock = True
        uccIstTabelle.ValueLock = True
        uccPflicht.ValueLock = False

        uctFK_Typ_T_GEO_TYP_RELTABLE.ValueLock = Not uccIst_FK.ValueChecked
        uchTGeoTabelle.ValueLock = Not uccIstTabelle.ValueChecked

        uctFieldNameLogic.Focus()

    End Sub

End Class
