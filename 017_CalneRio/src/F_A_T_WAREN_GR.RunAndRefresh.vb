' Maintains two lookup tables, goods groups and goods units, each on its own tab with a grid plus
' editor controls. Run prepares the form, loads the unit picker and the groups grid, switches to
' browse mode and shows the form modally. EnableButtons toggles between browse mode (True) and
' edit mode (False), and it also drives the grid menu helper created in Run. The New and Edit
' handlers enter edit mode: New marks bbiNeu's Tag as "NEW" and prefills the next free ID, while
' Edit clears that Tag. The Refresh methods rebind a grid, take each column caption from the
' matching editor control, and can refocus a row by ID.
Imports ObraBex
Imports JalviVia
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class F_A_T_WAREN_GR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The order matters: gvMem must exist and bolReadonly must be set before EnableButtons reads
    ''' them. Only the groups grid is filled here; the units grid is filled only when
    ''' RefreshWarenEinh is called.
    ''' </summary>
    Public Sub Run(ByVal pReadOnly As Boolean)
        gvMem = New C_GridView_Menu(gvEinheit)
        Call C_Loc.LoadFormStrings(Me)
        Call New C_FormAction(Me).InitCustomActionMenu()
        bolReadonly = pReadOnly
        Call ValueData()
        ' A value of 0 means no row is located after loading.
        Call RefreshWarenGr(0)
        Call EnableButtons(True)
        ' Runs after the grids are bound and passed the two grid controls; ShowDialog then blocks
        ' until the form closes.
        Call C_Position.LoadFormDX(Me, {gcEinheit, gcGruppe})
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fills the unit picker with units from T_ME that are not flagged UNZULASSIG, ordered by LDNR.
    ''' A NULL flag counts as 0, so such a unit is kept.
    ''' </summary>
    Private Sub ValueData()

        Call C_Comm.uchSQL(uchWarenEinh, " SELECT T_ME.ID, T_ME.KURZ AS ME_KURZ, T_ME.LANG AS ME_LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY T_ME.LDNR  ")

    End Sub
    ''' <summary>
    ''' When pValue is True (browse), the toolbar is active and the editors are locked. When it is
    ''' False (edit), the editor group boxes open and only Save and Cancel work.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)


        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcWEinhei)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcWGruppe)

        bbiNeu.Enabled = Not bolReadonly And pValue
        Select Case xtcWaren.SelectedTabPage.Name
            Case xtpWarenEinh.Name
                ' Editing also needs a focused row with a non-negative handle, so an empty grid
                ' keeps Edit disabled.
                bbiBearbeiten.Enabled = Not bolReadonly And pValue And gvEinheit.FocusedRowHandle >= 0
            Case xtpWarenGr.Name
                bbiBearbeiten.Enabled = Not bolReadonly And pValue And gvGruppe.FocusedRowHandle >= 0

        End Select

        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        ' Delete follows the same rule as Edit, including read-only mode and the need for a
        ' focused row.
        bbiLoschen.Enabled = bbiBearbeiten.Enabled

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        Dim intI As Integer
        ' In edit mode every tab except the current one is disabled, so the user cannot switch
        ' tables mid-edit. Browse mode re-enables all of them.
        For intI = 0 To xtcWaren.TabPages.Count - 1
            If xtcWaren.SelectedTabPageIndex <> intI Then
                xtcWaren.TabPages(intI).PageEnabled = pValue
            End If
        Next

        gvMem.SetValue(pValue)

        ' Focus returns to the active grid only when entering browse mode.
        If pValue Then
            Select Case xtcWaren.SelectedTabPage.Name
                Case xtpWarenEinh.Name
                    gcEinheit.Focus()
                Case xtpWarenGr.Name
                    gcGruppe.Focus()

            End Select
        End If


    End Sub
    ''' <summary>
    ''' Rebinds the units grid and captions each known column from its editor control. Any other
    ''' column is hidden, so a new column from wfp_T_WAREN_EINH_SEL stays invisible until it gets a
    ''' case here.
    ''' </summary>
    Private Sub RefreshWarenEinh(ByVal pSelID As String)
        Dim IntLocate As Integer

        gcEinheit.DataSource = C_Data.Table("wfp_T_WAREN_EINH_SEL")

        With gvEinheit
            For intI As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intI).FieldName

                    Case "ID"
                        .Columns(intI).Caption = ucnIDEinh.ValueCaption

                    Case "NUMMER"
                        .Columns(intI).Caption = uctNummerEinh.ValueCaption

                    Case "KURZ"
                        .Columns(intI).Caption = uctKurzEinh.ValueCaption

                    Case "LANG"
                        .Columns(intI).Caption = uctLangEinh.ValueCaption

                    Case "LDNR"
                        .Columns(intI).Caption = ucnLDNREinh.ValueCaption

                    Case "STANDART"
                        .Columns(intI).Caption = uccStandartEinh.ValueCaption


                    Case "UNZULASSIG"
                        .Columns(intI).Caption = uccUnzulassigEinh.ValueCaption

                    Case "HOLZ"
                        .Columns(intI).Caption = uccHolz.ValueCaption

                    Case "GEWICHT_ATRO"
                        .Columns(intI).Caption = uccGewichAtro.ValueCaption

                    Case "GEWICHT_LUTRO"
                        .Columns(intI).Caption = uccGewichLutro.ValueCaption

                    Case "FM"
                        .Columns(intI).Caption = uccFM.ValueCaption

                    Case "RM"
                        .Columns(intI).Caption = uccRM.ValueCaption

                    Case "STUCK"
                        .Columns(intI).Caption = uccStuck.ValueCaption

                    Case "HSTUCK"
                        .Columns(intI).Caption = uccHStuck.ValueCaption

                    Case "MEMENGE"
                        .Columns(intI).Caption = uccMeMenge.ValueCaption


                    Case "MENGE_DECIMAL"
                        .Columns(intI).Caption = ucnMengeDec.ValueCaption

                    Case "SRM"
                        .Columns(intI).Caption = uccSRM.ValueCaption

                    Case "ENERGIE"
                        .Columns(intI).Caption = uccEnergie.ValueCaption

                    Case Else
                        .Columns(intI).Visible = False

                End Select
            Next

        End With
        Call gvEinheit.ClearGrouping()

        ' Forces the grid to build its rows now, so that the locate below can find them.
        gcEinheit.ForceInitialize()
        gvEinheit.OptionsSelection.EnableAppearanceFocusedCell = False

        ' The search starts from row 0, the default value of IntLocate, and matches the ID
        ' column's display text. Integer.MinValue means no match, and the focus is then left
        ' unchanged.
        If pSelID <> 0 Then
            'Select ID in Grid
            IntLocate = gvEinheit.LocateByDisplayText(IntLocate, gvEinheit.Columns("ID"), pSelID)
            If IntLocate <> Integer.MinValue Then
                gvEinheit.FocusedRowHandle = IntLocate
                ' The focus-changed handler is called directly with Nothing arguments, so it runs
                ' even when the row was already focused and no event fires.
                Call gvEinheit_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Works like RefreshWarenEinh but for groups. The unit column T_ME_KURZ takes its caption from
    ''' the unit picker.
    ''' </summary>
    Private Sub RefreshWarenGr(ByVal pSelID As String)
        Dim IntLocate As Integer

        gcGruppe.DataSource = C_Data.Table("wfp_T_WAREN_GR_SEL")

        With gvGruppe
            For intI As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intI).FieldName

                    Case "ID"
                        .Columns(intI).Caption = ucnID.ValueCaption

                    Case "NUMMER"
                        .Columns(intI).Caption = uctNummer.ValueCaption

                    Case "KURZ"
                        .Columns(intI).Caption = uctKurz.ValueCaption

                    Case "LANG"
                        .Columns(intI).Caption = uctLang.ValueCaption

                    Case "T_ME_KURZ"
                        .Columns(intI).Caption = uchWarenEinh.ValueCaption


                    Case "LDNR"
                        .Columns(intI).Caption = ucnLDNR.ValueCaption

                    Case "STANDART"
                        .Columns(intI).Caption = uccStandart.ValueCaption

                    Case "UNZULASSIG"
                        .Columns(intI).Caption = uccUnzulassig.ValueCaption

                    Case Else
                        .Columns(intI).Visible = False


                End Select
            Next

        End With
        Call gvGruppe.ClearGrouping()

        gcGruppe.ForceInitialize()
        gvGruppe.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            'Select ID in Grid
            IntLocate = gvGruppe.LocateByDisplayText(IntLocate, gvGruppe.Columns("ID"), pSelID)
            If IntLocate <> Integer.MinValue Then
                gvGruppe.FocusedRowHandle = IntLocate
                Call gvGruppe_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only in browse mode (Save disabled) are the button states recomputed for the newly selected
    ''' tab, since Edit depends on that tab's focused row.
    ''' </summary>
    Private Sub xtcWaren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xtcWaren.Click

        'Databrowser Update
        If bbiSpeichern.Enabled = False Then

            Call EnableButtons(True)

        End If


    End Sub
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Call EnableButtons(False)
        ' The "NEW" tag marks the pending edit as an insert; the Edit handler resets it to an
        ' empty string.
        Me.bbiNeu.Tag = "NEW"


        Dim strSQL As String
        Select Case xtcWaren.SelectedTabPage.Name
            Case xtpWarenGr.Name
                ' The proposed ID is the highest existing ID plus one, and ISNULL gives 1 for an
                ' empty table. For example, with IDs 1, 2 and 7 the editor shows 8.
                strSQL = " SELECT  ISNULL(MAX(T_WAREN_GR.ID),0) +1 AS NEW_ID  FROM T_WAREN_GR "
                ucnID.Value = C_Data.Table(strSQL).Rows(0).Item("NEW_ID")
                uctNummer.Value = ""
                uctKurz.Value = ""
                uctLang.Value = ""
                ucnLDNR.Value = ""
                uccUnzulassig.ValueChecked = False
                uccStandart.ValueChecked = False
                ' The picker is cleared in all three of its values: the displayed text, the ID and
                ' the long text.
                uchWarenEinh.Value = ""
                uchWarenEinh.ValueID = ""
                uchWarenEinh.ValueLong = ""


                uctNummer.Focus()
            Case xtpWarenEinh.Name

                ' Uses the same MAX+1 rule for units, read from T_WAREN_EINH.
                strSQL = " SELECT  ISNULL(MAX(T_WAREN_EINH.ID),0) +1 AS NEW_ID  FROM T_WAREN_EINH "
                ucnIDEinh.Value = C_Data.Table(strSQL).Rows(0).Item("NEW_ID")
                uctNummerEinh.Value = ""
                uctKurzEinh.Value = ""
                uctLangEinh.Value = ""
                ucnLDNREinh.Value = ""
                uccUnzulassigEinh.ValueChecked = False
                uccStandartEinh.ValueChecked = False
                ucnMengeDec.Value = ""
                uccFM.ValueChecked = False
                uccHolz.ValueChecked = False
                uccHStuck.ValueChecked = False
                uccStuck.ValueChecked = False
                uccEnergie.ValueChecked = False
                uccMeMenge.ValueChecked = False
                uccRM.ValueChecked = False
                uccSRM.ValueChecked = False
                uccGewichAtro.ValueChecked = False
                uccGewichLutro.ValueChecked = False


                uctNummerEinh.Focus()
        End Select


    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)

        ' An empty tag marks the pending edit as a change to the record shown, so the editor
        ' values are left as they are.
        bbiNeu.Tag = ""

        Select Case xtcWaren.SelectedTabPage.Name
            Case xtpWarenGr.Name
                uctNummer.Focus()
            Case xtpWarenEinh.Name
                uctNummerEinh.Focus()
        End Select



    End Sub


End Class
