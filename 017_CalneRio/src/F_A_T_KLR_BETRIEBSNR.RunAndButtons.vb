' Sets up and modally shows a dialog for browsing and editing T_KLR_BETRIEBSNR rows in a grid. Run
' stores the read-only flag, fills the lookup fields through ValueData, loads the grid, switches
' to browse mode with EnableButtons, restores the saved layout and only then calls ShowDialog.
' EnableButtons flips every button between browse mode (True) and edit mode (False).
Imports ObraBex
Imports LanviVo
Imports WfpLocCore
Imports JalviVia
Imports GalleZa
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia.C_Layout
Imports LanviVo.C_Comm
Partial Public Class F_A_T_KLR_BETRIEBSNR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcBetribsNrDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvBetribsNr)
        C_Loc.LoadFormStrings(Me, True)
        Dim AF As New C_FormAction(Me)
        AF.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcBetribsNr})
        ShowDialog()

        ' Gives the inverse of bolReadOnly as it stands once the dialog has closed.
        Return Not (bolReadOnly)
    End Function

    Private Sub ValueData()

        uchSQL(uchKLRGruppe, " SELECT T_KLR_GRUPPE.ID,T_KLR_GRUPPE.NUMMER,T_KLR_GRUPPE.LANG  FROM T_KLR_GRUPPE  INNER JOIN T_KLR_TABELLE ON T_KLR_TABELLE.ID = T_KLR_GRUPPE.ID_T_KLR_TABELLE AND T_KLR_TABELLE.TABELLE ='T_KLR_BETRIEBSNR' WHERE T_KLR_GRUPPE.UNZULASSIG = 0 ORDER BY T_KLR_GRUPPE.LDNR")
        uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_USER, ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
    End Sub
    Private Sub EnableButtons(ByVal Value As Boolean)

        ' The edit fields are locked in browse mode and editable in edit mode.
        EnabledGroupBoxDX(Not (Value), gcMain)

        bbiNeu.Enabled = Not (bolReadOnly) And Value
        ' A negative FocusedRowHandle means no data row is focused, for example when the grid is
        ' empty, so Edit stays off.
        bbiBearbeiten.Enabled = Not (bolReadOnly) And Value And gvBetribsNr.FocusedRowHandle >= 0
        ' Save and Cancel mirror the other buttons and are usable only while editing.
        bbiSpeichern.Enabled = Not (Value)
        bbiAbbrechen.Enabled = Not (Value)
        bbiLoschen.Enabled = Not (bolReadOnly) And Value And gvBetribsNr.FocusedRowHandle >= 0
        bbiClose.Enabled = Value

        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        gvMem.SetValue(Value)

        If Value Then
            gvBetribsNr.Focus()
        End If

    End Sub

End Class
