' Shows a modal editor for six quantity categories (RM, SRM, ATTO, LUTRO, MWH, TRANSP) held in a
' c_HAB_UFakt object. Run stores the id and read-only flag, loads localized strings and the custom
' ribbon menu, and passes pDT to RefreshErfassung. It then copies each category's Menge, Ufakt and
' Manual values into the editors and toggle switches. After the dialog closes, it writes the
' edited values back into the same object unless the form is read-only.
Imports DevExpress.XtraEditors.Controls

Imports LanviVo

Imports WfpLocCore.C_Loc

Partial Public Class F_HAB_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHAB_Mengen As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Returns True only when the dialog closes with OK; pCl_Menge is read before showing and
    ''' modified in place afterwards.
    ''' </summary>
    Public Function Run(ByVal pIdHab As Integer, ByVal pReadOnly As Boolean, ByVal pDT As DataTable, ByRef pCl_Menge As c_HAB_UFakt) As Boolean

        Dim bolRtn As Boolean = False

        IdHab = pIdHab

        bolReadOnly = pReadOnly

        LoadFormStrings(Me, True)

        Dim clFormAction = New CalneRio.C_FormAction(Me)

        ' Set special ribbon menu items
        clFormAction.InitCustomActionMenu()

        RefreshErfassung(pDT)

        ucnMengeRM.Value = pCl_Menge.RM.Menge
        ucnMengeSRM.Value = pCl_Menge.SRM.Menge
        ucnMengeAtto.Value = pCl_Menge.ATTO.Menge
        ucnMengeLutro.Value = pCl_Menge.LUTRO.Menge
        ucnMengeMWH.Value = pCl_Menge.MWH.Menge
        ucnMengeTransp.Value = pCl_Menge.TRANSP.Menge

        ucnUFaktRM.Value = pCl_Menge.RM.Ufakt
        ucnUFaktSRM.Value = pCl_Menge.SRM.Ufakt
        ucnUFaktAtto.Value = pCl_Menge.ATTO.Ufakt
        ucnUFaktLutro.Value = pCl_Menge.LUTRO.Ufakt
        ucnUFaktMWH.Value = pCl_Menge.MWH.Ufakt
        ucnUFaktTransp.Value = pCl_Menge.TRANSP.Ufakt

        tsRM.IsOn = pCl_Menge.RM.Manual
        tsSRM.IsOn = pCl_Menge.SRM.Manual
        tsAtto.IsOn = pCl_Menge.ATTO.Manual
        tsLutro.IsOn = pCl_Menge.LUTRO.Manual
        tsMWH.IsOn = pCl_Menge.MWH.Manual
        tsTransp.IsOn = pCl_Menge.TRANSP.Manual

        ' Each lock is the inverse of its Manual switch, so a category with Manual False gets both
        ' its editors locked; for example, tsRM off locks ucnMengeRM and ucnUFaktRM.
        ucnMengeRM.ValueLock = Not tsRM.IsOn
        ucnMengeSRM.ValueLock = Not tsSRM.IsOn
        ucnMengeAtto.ValueLock = Not tsAtto.IsOn
        ucnMengeLutro.ValueLock = Not tsLutro.IsOn
        ucnMengeMWH.ValueLock = Not tsMWH.IsOn
        ucnMengeTransp.ValueLock = Not tsTransp.IsOn

        ucnUFaktRM.ValueLock = Not tsRM.IsOn
        ucnUFaktSRM.ValueLock = Not tsSRM.IsOn
        ucnUFaktAtto.ValueLock = Not tsAtto.IsOn
        ucnUFaktLutro.ValueLock = Not tsLutro.IsOn
        ucnUFaktMWH.ValueLock = Not tsMWH.IsOn
        ucnUFaktTransp.ValueLock = Not tsTransp.IsOn

        Call EnableButtons()

        C_Position.LoadFormDX(Me)

        ' ShowDialog blocks until the form closes, so the write-back below only sees the final
        ' editor values.
        bolRtn = (ShowDialog() = System.Windows.Forms.DialogResult.OK)

        ' The write-back depends only on the read-only flag, not on bolRtn, so edits also reach
        ' pCl_Menge when the dialog result is not OK.
        If bolReadOnly = False Then
            pCl_Menge.RM.Menge = ucnMengeRM.Value
            pCl_Menge.SRM.Menge = ucnMengeSRM.Value
            pCl_Menge.ATTO.Menge = ucnMengeAtto.Value
            pCl_Menge.LUTRO.Menge = ucnMengeLutro.Value
            pCl_Menge.MWH.Menge = ucnMengeMWH.Value
            pCl_Menge.TRANSP.Menge = ucnMengeTransp.Value

            pCl_Menge.RM.Ufakt = ucnUFaktRM.Value
            pCl_Menge.SRM.Ufakt = ucnUFaktSRM.Value
            pCl_Menge.ATTO.Ufakt = ucnUFaktAtto.Value
            pCl_Menge.LUTRO.Ufakt = ucnUFaktLutro.Value
            pCl_Menge.MWH.Ufakt = ucnUFaktMWH.Value
            pCl_Menge.TRANSP.Ufakt = ucnUFaktTransp.Value

            pCl_Menge.RM.Manual = tsRM.IsOn
            pCl_Menge.SRM.Manual = tsSRM.IsOn
            pCl_Menge.ATTO.Manual = tsAtto.IsOn
            pCl_Menge.LUTRO.Manual = tsLutro.IsOn
            pCl_Menge.MWH.Manual = tsMWH.IsOn
            pCl_Menge.TRANSP.Manual = tsTransp.IsOn
        End If

        Return bolRtn

    End Function

End Class '</F_HAB_Mengen>
