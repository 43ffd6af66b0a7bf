' Opens a modal DevExpress ribbon dialog that lists measure entries in a grid and switches between
' a browse mode and an edit mode. Run stores the read-only flag and measure type, builds the grid
' menu helper, loads captions, fills the measure-kind lookup, refreshes the grid and enters browse
' mode. It then blocks in ShowDialog and returns isChange.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra.C_Convert
Imports CalbeTra.C_File
Imports JalviVia
Imports JalviVia.C_GridView_Menu
Imports JalviVia.C_Layout
Imports ValvaLia
Imports ValvaLia.C_FormAction
Imports ValvaLia.C_FormFields
Imports ObraBex.C_FormControls
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_OBRINO_FREI_MEHRFACHAUSWAHL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region " Variables "
#End Region  'Variables


#Region " Public Function "
    Public Function Run(ByVal pReadOnly As Boolean, ByVal pIdMassnahmeTyp As Integer) As Boolean
        Me.isReadOnly = pReadOnly
        Me.IdMassnahmeTyp = pIdMassnahmeTyp
        ' gvMem must exist before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)
        LoadFormStrings(Me, True)
        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()
        ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        ' A nonzero type locks the measure-kind field, while 0 leaves it editable.
        uchMassnahmenart.ValueLock = IdMassnahmeTyp <> 0
        'FORM POSITION'             
        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})

        '----
        Me.ShowDialog()
        '----
        Return (Me.isChange)
    End Function
#End Region  ' Public Function


#Region " Private Function "

    Private Sub ValueData()
        ' Lists only measures whose UNZULASSIG is 0 or NULL, ordered by LDNR, with a NULL STANDART
        ' read as 0.
        uchSQL(uchMassnahmenart, "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM T_OBRINO_MASSNAHMEN WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
    End Sub
   
    ''' <summary>
    ''' True is browse mode, with the group box disabled and Save and Cancel off; False is the
    ''' reverse. Edit and Delete also need a focused row (handle &gt;= 0) and no read-only flag.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not isReadOnly And pValue
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvData.Focus()
    End Sub

#End Region  ' Private Function

End Class
