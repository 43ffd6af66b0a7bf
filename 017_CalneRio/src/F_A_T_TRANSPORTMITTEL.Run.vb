'=======================================================================================
'
'   File   : F_A_T_TRANSPORTMITTEL.vb       Version 22.02.2022
'
'   Form to manipulate the database table T_TRANSPORTMITTEL
'
'   Date    Version Aenderung
'   00.00.00 0.0.0
'   13.03.23 0.9.1  Edit G25121
'
'----------------------------------------------------------------------------------------
' Imports ...
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_A_T_TRANSPORTMITTEL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKostenartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Order matters: the read-only flag and gvMem must be set before EnableButtons uses them; the
    ''' dialog blocks until closed, then returns Not bolReadOnly.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        bolReadOnly = pReadOnly

        ' Created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvKostenart)

        C_Loc.LoadFormStrings(Me, True)

        Dim mFormAction As New C_FormAction(Me)
        mFormAction.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, gcKostenart)

        Me.ShowDialog()

        Run = Not bolReadOnly

    End Function

    Private Sub ValueData()

        ' All three group lookups get the same list: only groups with UNZULASSIG = 0, in LDNR
        ' order.
        C_Comm.uchSQL(uchGruppe, " SELECT T_TRANSPORTMITTEL_GR.ID,T_TRANSPORTMITTEL_GR.KURZ,T_TRANSPORTMITTEL_GR.LANG  FROM T_TRANSPORTMITTEL_GR WHERE T_TRANSPORTMITTEL_GR.UNZULASSIG = 0 ORDER BY T_TRANSPORTMITTEL_GR.LDNR")
        C_Comm.uchSQL(uchGruppe2, " SELECT T_TRANSPORTMITTEL_GR.ID,T_TRANSPORTMITTEL_GR.KURZ,T_TRANSPORTMITTEL_GR.LANG  FROM T_TRANSPORTMITTEL_GR WHERE T_TRANSPORTMITTEL_GR.UNZULASSIG = 0 ORDER BY T_TRANSPORTMITTEL_GR.LDNR")
        C_Comm.uchSQL(uchGruppe3, " SELECT T_TRANSPORTMITTEL_GR.ID,T_TRANSPORTMITTEL_GR.KURZ,T_TRANSPORTMITTEL_GR.LANG  FROM T_TRANSPORTMITTEL_GR WHERE T_TRANSPORTMITTEL_GR.UNZULASSIG = 0 ORDER BY T_TRANSPORTMITTEL_GR.LDNR")

    End Sub

    ''' <summary>
    ''' True means browse mode (main group box disabled, toolbar actions on); False means edit mode
    ''' (group box enabled, only Speichern and Abbrechen on).
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Editing needs a writable form and a focused row handle of 0 or more; with pValue True
        ' but handle -1, Bearbeiten stays off.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvKostenart.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvKostenart.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)
        If pValue Then
            gvKostenart.Focus()
        End If

    End Sub

End Class
