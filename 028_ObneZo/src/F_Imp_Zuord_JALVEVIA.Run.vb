' Sets up and shows this form modally, then hands the selected model id back to the caller through
' the ByRef parameter. Before the dialog opens it stores pKuUID in KuUID, loads localized strings
' and view captions, passes the incoming id to InitModelle and fixes the grid column widths.
Imports MidetorLOCCORE.C_Loc
Imports LanviVo.C_DsString
Imports CalneRio.C_FormAction
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanreTo.C_O365Api
Imports LanreTo.C_Pub
Imports DevExpress.Utils.Menu
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities.Collections

Partial Public Class F_Imp_Zuord_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run(ByRef pIdModelsByRef As Integer, pKuUID As String)
        KuUID = pKuUID
        LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        gvHA.ViewCaption = ColString("487") 'Hängeordner
        gvGKL.ViewCaption = ColString("495") 'Geschäftskorrespondenz
        gvSTKL.ViewCaption = ColString("499") 'Steuerkorrespondenz
        gvME.ViewCaption = ColString("723") 'Mandantenempfang

        InitModelle(pIdModelsByRef)

        gvSTKL.Columns(0).Width = 48 'ID
        gvSTKL.Columns(1).Width = 48 'JALVEVIA ID
        gvSTKL.Columns(2).Width = 48 'Kanzleiname 1
        gvSTKL.Columns(3).Width = 48 'Kanzleiname 2
        gvSTKL.Columns(4).Width = 68 'IBAN

        gvHSsage.Columns(0).Width = 48 'ID
        gvHSsage.Columns(1).Width = 48 'Sage ID
        gvHSsage.Columns(2).Width = 48 'Kanzlei ID

        gvHSind.Columns(0).Width = 48 'ID
        gvHSind.Columns(1).Width = 48 'JALVEVIA ID
        gvHSind.Columns(2).Width = 48 'Modell Name
        gvHSind.Columns(3).Width = 48 'Kanzlei ID

        bolLoad = False

        ' ShowDialog blocks until the form closes, so the next line reads bsiModelle as the user
        ' left it.
        ShowDialog()

        ' A numeric Name such as "12" yields 12 and anything else yields 0; IIf returns Object,
        ' which is converted to Integer on assignment.
        pIdModelsByRef = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)

    End Sub

End Class
