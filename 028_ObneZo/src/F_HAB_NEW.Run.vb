' Loads one HAB header record into a modal ribbon dialog and lets the user rearrange field
' captions and change the font size. Run works in a fixed order: it captures the current default
' font size, loads captions for two form names into the controls, applies per-field lock, required
' and hide rules plus the default HAB_LOS model, fills the editors from the header row, and then
' blocks in ShowDialog. Controls are always found by name through a recursive Controls.Find, so
' database entries must match the names of the form's controls. The caption buttons walk the
' lcMainKopf layout tree and depend on ValueCaption having been loaded first.
Imports System.Data
Imports Microsoft.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.MVVM.Services
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DorlaVex
Imports ObneZo.MidetorControls

Partial Public Class F_HAB_NEW
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run() As Boolean
        Dim result As Boolean = False

        ' Seeds the zoom counter from the current default font, so the first SetFont step is
        ' relative to the size already on screen rather than a fixed size.
        fontZoomFactor = WindowsFormsSettings.DefaultFont.Size

        ' Both caption sets use the same lookup; if a control is named in both, the second call's
        ' text wins because each row overwrites the caption.
        LoadFormStrings("ucControlsHabKopf")
        LoadFormStrings("ucControlsHabKopfFree")

        RefreshEingabePlicht()

        ' Fills the editors before the dialog opens; the row that RefreshData returns is not used
        ' here.
        RefreshData()

        C_Data.Table("SELECT ID, KURZ,LANG FROM T_HOLZART")

        ' ShowDialog blocks until the form closes, so Run returns only after the dialog has ended.
        Me.ShowDialog()
        Return result
    End Function

    ''' <summary>
    ''' Closing the form ends the modal loop started in Run.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Reads the header for IdHabKopf through the stored procedure and spreads its columns over the
    ''' editors. Lookup fields go through SetValue, so the ID lands in Tag and the display text
    ''' combines the short and long names. Rows(0) needs at least one returned row; an empty result
    ''' throws before any editor changes. The row is returned so a caller can read columns the form
    ''' does not show.
    ''' </summary>
    Public Function RefreshData() As DataRow


        Const sqlStat As String = "midetor_HAB_KOPF_SEL"
        Dim sqlSPar() As SqlParameter = {C_Data.ParBindInt32("ID_KOPF", IdHabKopf)}
        Dim drHabKopf As DataRow

        drHabKopf = C_Data.Table(sqlStat, sqlSPar).Rows(0)

        ' RELATION INFO
        ucdDU.EditValue = drHabKopf.Item("DATUM_DU")
        ' Both dates are assigned as raw objects, so a database NULL reaches the editor as DBNull
        ' rather than as an empty string.
        ucdHab.EditValue = drHabKopf.Item("DATUM_HAB")

        SetValue(uchACL, drHabKopf.Item("ID_ACL").ToString, drHabKopf.Item("ACLKURZ").ToString, drHabKopf.Item("ACLLANG").ToString)
        SetValue(uchFWJ, drHabKopf.Item("ID_T_FWJ").ToString, drHabKopf.Item("T_FWJKURZ").ToString, drHabKopf.Item("T_FWJLANG").ToString)

        uctName.EditValue = drHabKopf.Item("NAME").ToString

        ' WALDBESITZER Vertrag
        SetValue(uchWaldbesitzer, drHabKopf.Item("HK_DEF_ID_ADR_WB").ToString, drHabKopf.Item("ADRNUMMER").ToString, drHabKopf.Item("ADRKURZ").ToString)
        ' The contract has no long name, so the empty third argument leaves out the bracket suffix
        ' and only the padded number is shown.
        SetValue(uchVertrag, drHabKopf.Item("ID_VERTRAG_KOPF_WB").ToString, drHabKopf.Item("VERTRAG_KOPFNUMMER").ToString, "")

        'Bemerung intern extern
        ucrBemerkungIntern.EditValue = drHabKopf.Item("BEMERKUNG_INTERN").ToString
        ucrBemerkung.EditValue = drHabKopf.Item("HK_DEF_BEMERKUNG").ToString

        'Eigenschaften
        SetValue(uchZugangsart, drHabKopf.Item("HK_DEF_ID_T_ZUGANGSART").ToString, drHabKopf.Item("T_ZUGANGSART_KURZ").ToString, drHabKopf.Item("T_ZUGANGSART_LANG").ToString)
        SetValue(uchLieferartVk, drHabKopf.Item("HK_DEF_ID_T_LIEFERART_VK").ToString, drHabKopf.Item("T_LIEFERART_VK_KURZ").ToString, drHabKopf.Item("T_LIEFERART_VK_LANG").ToString)
        SetValue(uchLieferartEk, drHabKopf.Item("HK_DEF_ID_T_LIEFERART_EK").ToString, drHabKopf.Item("T_LIEFERART_EK_KURZ").ToString, drHabKopf.Item("T_LIEFERART_EK_LANG").ToString)
        SetValue(uchEinschlagsart, drHabKopf.Item("HK_DEF_ID_T_EINSCHLAGSART").ToString, drHabKopf.Item("T_EINSCHLAGSART_KURZ").ToString, drHabKopf.Item("T_EINSCHLAGSART_LANG").ToString)
        SetValue(uchRueckeart, drHabKopf.Item("HK_DEF_ID_T_RUECKEART").ToString, drHabKopf.Item("T_RUECKEART_KURZ").ToString, drHabKopf.Item("T_RUECKEART_LANG").ToString)
        SetValue(uchAbfuhr, drHabKopf.Item("HK_DEF_ID_T_ABFUHR").ToString, drHabKopf.Item("T_ABFUHR_KURZ").ToString, drHabKopf.Item("T_ABFUHR_LANG").ToString)


        uctLagerort.EditValue = drHabKopf.Item("HK_DEF_LAGERORT").ToString
        SetValue(uchProjekt, drHabKopf.Item("HK_DEF_ID_T_PROJEKT").ToString, drHabKopf.Item("T_PROJEKT_KURZ").ToString, drHabKopf.Item("T_PROJEKT_LANG").ToString)
        SetValue(uchObjekt, drHabKopf.Item("HK_DEF_ID_T_OBJEKT").ToString, drHabKopf.Item("T_OBJEKT_KURZ").ToString, drHabKopf.Item("T_OBJEKT_LANG").ToString)

        'Freigabe
        uctAbfOrtName.EditValue = drHabKopf.Item("HK_DEF_ABFRACHTUNGS_ORT").ToString

        ' Release, lock and completion each pair a raw date with a user short name passed through
        ' ToString; a missing user shows as an empty string while the date stays DBNull.
        ucdDatumFreigabe.EditValue = drHabKopf.Item("HK_DEF_DATUM_FREIG")
        uctFreigabeName.EditValue = drHabKopf.Item("USERS_FREIGKURZ").ToString

        ucdDatumGesperrt.EditValue = drHabKopf.Item("HK_DEF_DATUM_GESP")
        uctGesperrtName.EditValue = drHabKopf.Item("USERS_GESPKURZ").ToString

        ucdDatumAbgeschl.EditValue = drHabKopf.Item("DATUM_ABGESCHLOSSEN")
        uctAbgeschlName.EditValue = drHabKopf.Item("USERS_ABGESKURZ").ToString




        Return drHabKopf

    End Function

    ''' <summary>
    ''' Fetches the caption rows for one form in language DE and writes each KURZ text to the
    ''' control named in CONTROL. Rows with a blank name, or with no matching control, are skipped.
    ''' Midetor controls receive the text twice: as ValueCaption for the layout buttons and as the
    ''' advanced-mode label. Other editors fall back to the DateEdit label or to the plain Text
    ''' property.
    ''' </summary>
    Private Sub LoadFormStrings(pFormName As String)
        Const sqlStat As String = "midetor_LOAD_FORM_STRING_SEL"
        Dim dt As DataTable
        Dim sqlSPar() As SqlParameter = {C_Data.ParBindNVarCh("LANGUAGE", 3, "DE"), C_Data.ParBindNVarCh("FORM", 100, pFormName)}

        dt = C_Data.Table(sqlStat, sqlSPar)

        For Each row As DataRow In dt.Rows
            Dim ControlName As String = row.Item("CONTROL").ToString
            If ControlName <> "" Then
                ' The search covers all nested containers, and only the first match is used if
                ' several controls share a name.
                Dim ControlFind = Me.Controls.Find(ControlName, True).FirstOrDefault
                If ControlFind IsNot Nothing Then
                    If TypeOf ControlFind Is IMidetorControls Then
                        CType(ControlFind, IMidetorControls).ValueCaption = row.Item("KURZ").ToString
                    End If
                    If TypeOf ControlFind Is IMidetorControls Then
                        ' The cast to TextEdit holds because every IMidetorControls class shown
                        ' derives from ButtonEdit or DateEdit, both TextEdit descendants.
                        CType(ControlFind, TextEdit).Properties.AdvancedModeOptions.Label = row.Item("KURZ").ToString
                    ElseIf TypeOf ControlFind Is DateEdit Then
                        ' Reached only for DateEdits that are not Midetor controls, because those
                        ' were handled by the branch above.
                        CType(ControlFind, DateEdit).Properties.AdvancedModeOptions.Label = row.Item("KURZ").ToString
                    Else
                        ' Any other control, including a plain TextEdit, gets the caption as its
                        ' Text, which for an editor replaces the displayed value.
                        ControlFind.Text = row.Item("KURZ").ToString
                    End If
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Applies the per-field rules for the HAB view, then hides the fields listed in the default
    ''' HAB_LOS model. When EINGABE is false, a Midetor control is locked and its layout item is
    ''' moved to OnlyInCustomization, which takes it off the form but keeps it available during
    ''' layout customization. When PLICHT is true, the control is marked required and its label is
    ''' coloured with the skin's Critical fore colour.
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        Dim dt As DataTable
        Dim ControlName As String = ""
        Dim Umlauf As String()

        ' Eingabe und Plichtfelder steurern
        dt = C_Data.Table("SELECT FELD,EINGABE,PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL")
        Dim Targetcolor As Color = DXSkinColors.ForeColors.Critical
        For Each row In dt.Rows
            ControlName = row("FELD").ToString

            If ControlName <> "" Then
                If ControlName.StartsWith("uchRelTable") Then
                End If
                ' normals einzel feld

                Dim ControlFind = Me.Controls.Find(ControlName, True).FirstOrDefault
                If ControlFind IsNot Nothing Then
                    ' Both columns are converted straight to Boolean, so the rule table must hold
                    ' non-NULL values; DBNull cannot be converted.
                    Dim bEingabe As Boolean = row("EINGABE")
                    Dim bPlicht As Boolean = row("PLICHT")

                    If TypeOf ControlFind Is IMidetorControls Then
                        CType(ControlFind, IMidetorControls).ValueLock = Not bEingabe
                        CType(ControlFind, IMidetorControls).ValueRequired = bPlicht
                    End If
                    If Not bEingabe Then
                        ' GetItemByControl returns Nothing for a control that is not hosted in
                        ' lcMainKopf; in that case only the lock flag changes.
                        Dim teditItem As LayoutControlItem = lcMainKopf.GetItemByControl(ControlFind)
                        If teditItem IsNot Nothing Then
                            teditItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.OnlyInCustomization
                        End If
                    End If

                    If bPlicht Then
                        If TypeOf ControlFind Is TextEdit Then
                            ' The colour is set on the editor's advanced-mode label, not on the
                            ' layout item's caption text.
                            CType(ControlFind, TextEdit).Properties.AdvancedModeOptions.LabelAppearance.ForeColor = Targetcolor
                        ElseIf TypeOf ControlFind Is DateEdit Then
                            CType(ControlFind, DateEdit).Properties.AdvancedModeOptions.LabelAppearance.ForeColor = Targetcolor
                        Else
                            ControlFind.ForeColor = Targetcolor
                        End If
                    End If
                End If
            End If
        Next

        ' StandartRelation Modell (z.b. HAB_LOS)
        dt = C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
        ' Only the first standard model row is used; when there is no row, nothing extra is
        ' hidden.
        If dt.Rows.Count <> 0 Then
            ' MODEL holds control names separated by semicolons; for example, 'uctA;uctB;' splits
            ' into three parts, and the empty third part is skipped by the blank check below.
            Umlauf = Split(dt.Rows(0).Item("MODEL").ToString, ";")
            For I As Integer = 0 To Umlauf.Length - 1
                ControlName = Umlauf(I)
                Dim ControlFind = If(ControlName <> "", Me.Controls.Find(ControlName, True).FirstOrDefault, Nothing)
                If ControlFind IsNot Nothing Then
                    If ControlFind IsNot Nothing Then
                        Dim teditItem As LayoutControlItem = lcMainKopf.GetItemByControl(ControlFind)
                        If teditItem IsNot Nothing Then
                            teditItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.OnlyInCustomization
                        End If
                    End If
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Stores the lookup ID in Tag and builds the display text from the short and long values. The
    ''' short value is left-aligned and padded to 15 characters, and ' [long]' is appended only when
    ''' a long value exists. For example, 'AB' with 'Text' gives 'AB', then 13 spaces, then '
    ''' [Text]'. Short values longer than 15 characters are not cut. An empty ID clears the editor
    ''' even when a short value is given, and the control must be a BaseEdit or the cast throws.
    ''' </summary>
    Private Sub SetValue(pControl As Control, pValueID As String, pValue As String, pValueLong As String)
        pControl.Tag = pValueID
        If pValueID <> "" Then
            Dim temp As String = $"{pValue,-15}{If(pValueLong <> "", $" [{pValueLong}]", "")}"
            CType(pControl, DevExpress.XtraEditors.BaseEdit).EditValue = temp
        Else
            CType(pControl, DevExpress.XtraEditors.BaseEdit).EditValue = ""
        End If
    End Sub

#Region "Layout Manger FELD"


    ''' <summary>
    ''' The three caption buttons differ only in the action string they pass to the layout walk.
    ''' </summary>
    Private Sub bbiCaptionNo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCaptionNo.ItemClick
        DoOnAllControls("nocaption", lcMainKopf)
    End Sub


    Private Sub bbiCaptionTop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCaptionTop.ItemClick
        DoOnAllControls("top", lcMainKopf)
    End Sub

    Private Sub bbiCaptionLeft_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCaptionLeft.ItemClick
        DoOnAllControls("left", lcMainKopf)
    End Sub

    ''' <summary>
    ''' Starts the recursive walk at the layout root; the action string must match a Case in
    ''' DoOnAllControlsItem exactly, including its lower case.
    ''' </summary>
    Public Sub DoOnAllControls(action As String, lc As LayoutControl)
        DoOnAllControlsGroup(action, lc.Root)
    End Sub


    Public Sub DoOnAllControlsGroup(action As String, lg As LayoutControlGroup)
        ' Groups recurse, tabbed groups iterate their pages, and plain layout items go to
        ' DoOnAllControlsItem, so items at any nesting depth are reached.
        For Each item As BaseLayoutItem In lg.Items
            If TypeOf item Is LayoutControlGroup Then
                DoOnAllControlsGroup(action, CType(item, LayoutControlGroup))
            End If
            If TypeOf item Is TabbedControlGroup Then
                DoOnAllControlsTab(action, CType(item, TabbedControlGroup))
            End If
            If TypeOf item Is LayoutControlItem Then
                DoOnAllControlsItem(action, CType(item, LayoutControlItem))
            End If
        Next
    End Sub

    Public Sub DoOnAllControlsTab(action As String, group As TabbedControlGroup)
        For Each lcgroup As LayoutControlGroup In group.TabPages
            DoOnAllControlsGroup(action, lcgroup)
        Next
    End Sub


    ''' <summary>
    ''' Only items hosting a BaseEdit are changed. A Midetor control takes its caption from
    ''' ValueCaption even when that is still Nothing, so a control without a loaded caption ends up
    ''' with no text. Other editors keep their current item text, so repeated clicks give the same
    ''' result.
    ''' </summary>
    Public Shared Sub DoOnAllControlsItem(action As String, item As LayoutControlItem)
        If TypeOf item.Control Is BaseEdit Then
            Dim CurrentControl As Control = item.Control
            Dim bsText As String = item.Text
            If TypeOf CurrentControl Is IMidetorControls Then
                bsText = CType(CurrentControl, IMidetorControls).ValueCaption
            End If

            ' The caption is written back before the Select, so even an unrecognised action string
            ' replaces the text of Midetor items with ValueCaption.
            item.Text = bsText
            Select Case action
                ' Hides the layout caption and moves the text into the editor's own advanced-mode
                ' label instead.
                Case "nocaption"
                    ' AdvancedModeOptions
                    item.TextVisible = False
                    ' Daten Eingabe feld warscheiglich in der control enthalten bei edit_as
                    If TypeOf CurrentControl Is TextEdit Then
                        CType(CurrentControl, TextEdit).Properties.UseAdvancedMode = DefaultBoolean.True
                        CType(CurrentControl, TextEdit).Properties.AdvancedModeOptions.Label = bsText
                    ElseIf TypeOf CurrentControl Is DateEdit Then
                        CType(CurrentControl, DateEdit).Properties.UseAdvancedMode = DefaultBoolean.True
                        CType(CurrentControl, DateEdit).Properties.AdvancedModeOptions.Label = bsText
                    End If
                ' Reverses the no-caption state: advanced mode is turned off and its label
                ' cleared, then the layout caption is shown on the chosen side.
                Case "left", "top"
                    If TypeOf CurrentControl Is TextEdit Then
                        CType(CurrentControl, TextEdit).Properties.UseAdvancedMode = DefaultBoolean.False
                        CType(CurrentControl, TextEdit).Properties.AdvancedModeOptions.Label = ""
                    ElseIf TypeOf CurrentControl Is DateEdit Then
                        CType(CurrentControl, DateEdit).Properties.UseAdvancedMode = DefaultBoolean.False
                        CType(CurrentControl, DateEdit).Properties.AdvancedModeOptions.Label = ""
                    End If
                    If action = "top" Then
                        item.TextLocation = DevExpress.Utils.Locations.Top
                    Else
                        item.TextLocation = DevExpress.Utils.Locations.Left
                    End If
                    item.TextVisible = True
            End Select
        End If
    End Sub

#End Region

#Region "FONT"
    Private Sub bbiFontPlus_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFontPlus.ItemClick
        SetFont(1)
    End Sub
    Private Sub bbiFontMinus_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFontMinus.ItemClick
        SetFont(-1)
    End Sub

    ''' <summary>
    ''' Steps the zoom counter and clamps it to the range 7 to 18 before replacing the default font
    ''' with the same family at that size. At 18, SetFont(1) gives 19, which is clamped back to 18,
    ''' so extra clicks at either limit change nothing. WindowsFormsSettings.DefaultFont is an
    ''' application-wide setting, not limited to this form.
    ''' </summary>
    Public Sub SetFont(zfaktor As Integer)
        fontZoomFactor += zfaktor
        If fontZoomFactor < 7 Then
            fontZoomFactor = 7
        ElseIf fontZoomFactor > 18 Then
            fontZoomFactor = 18
        End If
        WindowsFormsSettings.DefaultFont = New System.Drawing.Font(WindowsFormsSettings.DefaultFont.Name, fontZoomFactor)
    End Sub



#End Region


End Class
