' Shows the relation-table form modally, either as a selection helper or as a read-only or
' editable list. RunHelp sets the help-mode fields, looks up the relation table type for the
' module and position, and locks three input controls. It then calls the private Run and copies
' the chosen ID back into its ByRef argument. Run loads strings and data, restores the saved grid
' layout and shows the dialog.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports JalviVia
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports MidetorLocCore
Imports DorlaVex.C_DALFehler

Partial Public Class F_A_T_RELTABLE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcReltableDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function RunHelp(ByRef pValueIdByRef As String, ByVal pCaption As String, ByVal pModul As String, ByVal pPosID As Integer, ByVal pIdACL As Integer) As Boolean

        bolReadOnly = False
        bolHelp = True
        formCaption = pCaption
        ' Prefixing "0" turns an empty ID into 0, while "12" becomes "012" and so 12.
        selectedValueID = CInt("0" & pValueIdByRef)
        formTag = pPosID & "_" & pModul
        IdACL = pIdACL

        ' Quotes in the module are doubled, and the position gets a leading zero, so 7 is sent as
        ' "07".
        Dim DTThemeacColor As System.Data.DataTable = C_Data.Table("SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = '" & Replace(pModul, "'", "''") & "' AND POS = 0" & pPosID)
        If DTThemeacColor.Rows.Count > 0 Then
            IdT_ReltableTyp = CInt("0" & DTThemeacColor.Rows(0)("ID_T_RELTABLE_TYP").ToString)
        End If

        DTThemeacColor = Nothing
        ' Without a type, the form is never shown and the caller gets False.
        If IdT_ReltableTyp = 0 Then
            RunHelp = False
            Exit Function
        End If

        uccStandart.ValueLock = True
        uchReltableTyp.ValueLock = True
        uchACL.ValueLock = True

        Run()

        ' The ByRef value is only overwritten after a selection, so the caller keeps its old value
        ' on cancel.
        If istAusWahl Then pValueIdByRef = selectedValueID

        RunHelp = istAusWahl

    End Function

    Public Function Run(ByVal plReadOnly As Boolean) As Boolean
        bolReadOnly = plReadOnly
        Return Run()
    End Function

    Private Function Run() As Boolean
        Me.gvMem = New C_GridView_Menu(Me.gvReltable)
        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()

        ValueData()
        RefreshGrid(selectedValueID)

        EnableButtons(True)

        'Wenn bolHelp = True, dann den Namen und den Titel übernehmen
        If bolHelp Then
            'Wenn formTag nicht leer, dann den Namen übernehmen
            If formTag <> "" Then Me.Name = Me.Name & If(formTag = "", "", "_" & formTag)
            'Wenn formCaption nicht leer, dann den Title übernehmen
            If formCaption <> "" Then Me.Text = formCaption
        End If

        ' A False result means no stored layout was applied, so columns are sized to their
        ' content.
        If C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcReltable}) = False Then
            Me.gvReltable.BestFitColumns()
        End If

        ' These settings come after the layout restore, so a saved layout cannot turn them back
        ' off.
        If bolHelp Then
            'Die Suchleiste immer aktiv sein lassen
            Me.gvReltable.OptionsFind.AlwaysVisible = True
            Me.gvReltable.OptionsView.ShowAutoFilterRow = True
            Me.gvReltable.OptionsCustomization.AllowGroup = False
            Me.gvReltable.OptionsView.ShowGroupPanel = False
            Me.gvReltable.OptionsMenu.EnableGroupRowMenu = False
            Me.gvReltable.OptionsMenu.EnableGroupPanelMenu = False
        End If
        Me.ShowDialog()
        ' The result depends only on the read-only flag, not on how the dialog was closed.
        Return Not bolReadOnly
    End Function

End Class
