' Prepares and shows a modal grid form, switching its toolbar between browse and edit modes. Run
' sets the read-only flag and language-specific table names, creates the grid menu helper, fills
' the type lookup and grid, enters browse mode, then blocks on ShowDialog.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra
Imports CalbeTra.C_Uni
Imports CalneRio.C_Uni
Imports JalviVia
Imports JalviVia.C_Layout
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc

Partial Public Class F_A_EINST_REL_POS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcEinstRelPosDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Function Run(ByVal _bolReadOnly As Boolean) As Boolean

        bolReadOnly = _bolReadOnly


        ' If no language entry is found, tableCTT and tableString keep their previous values.
        Dim liste As MyList = getLanguagebyKey(MidetorLocCore.C_Loc.Language)
        If liste IsNot Nothing Then
            tableCTT = "CONTROLS_TOOLTIP" + liste.TagParent
            tableString = "STRINGS" + liste.TagParent
        End If

        ' gvMem must exist before EnableButtons, which calls its SetValue.
        gvMem = New C_GridView_Menu(gvEinstRelPos)

        LoadFormStrings(Me, True)

        Dim FormAction As New C_FormAction(Me)

        FormAction.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        FillHelpText()


        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcEinstRelPos})

        ShowDialog()

        ' Read after the dialog closes, so it reflects the flag's final value.
        Return Not bolReadOnly

    End Function

    Private Sub ValueData()

        ' Null UNZULASSIG counts as 0, so only types not flagged are listed, ordered by LDNR.
        uchSQL(uchReltableTyp, "SELECT T_RELTABLE_TYP.ID, T_RELTABLE_TYP.KURZ,T_RELTABLE_TYP.LANG " +
                      " FROM T_RELTABLE_TYP" +
                      " WHERE ISNULL(T_RELTABLE_TYP.UNZULASSIG,0)=0" +
                      " ORDER BY T_RELTABLE_TYP.LDNR")

    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)

        ' The group box is editable only in edit mode (Value False).
        EnabledGroupBoxDX(Not Value, gcMain)


        ' Editing needs write access, browse mode and a focused data row; a negative handle means
        ' no data row.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvEinstRelPos.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        gvMem.SetValue(Value)

        If Value Then
            gvEinstRelPos.Focus()
        End If

    End Sub

End Class
