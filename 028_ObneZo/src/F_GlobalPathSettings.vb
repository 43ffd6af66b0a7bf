' Edits the program's global folder paths. Run restores the saved window position and localized
' strings, then shows the form modally. Load copies each option text from C_Optionen into a path
' control, and OK writes every value back under the same key. Closing stores the window position
' again.
Imports LanviVo
Imports CalbeTra
Public Class F_GlobalPathSettings

    Private Sub F_GlobalPathSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Public Sub Run(bolReadOnly As Boolean)

        LanviVo.C_Position.LoadFormDX(Me)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        ' Read-only mode only disables OK, so no option is ever written back, while the fields
        ' themselves stay editable.
        btnOK.Enabled = Not bolReadOnly

        ' Load runs inside ShowDialog, so the fields are filled after position and strings are
        ' applied.
        Me.ShowDialog()

    End Sub

    Private Sub F_GlobalPathSettings_Load(sender As Object, e As EventArgs) Handles Me.Load

        ucPathAusdruckeTemp.Value = C_Optionen.GetText("AUSDRUCK_TEMP")

        UcPathAdresseDokumenten.Value = C_Optionen.GetText("ADR_DOKUMENTEN")
        ucPathTemplates.Value = C_Optionen.GetText("PFAD_TEMPLATES")
        ucPathObneZoPortServices.Value = C_Optionen.GetText("WFPNGPORTAL_SERVICES_XML")
        ucPathWPV_Import.Value = C_Optionen.GetText("WPV_IMPORT")
        ucPathWPV_Export.Value = C_Optionen.GetText("WPV_EXPORT")
        ucPathADR_Import.Value = C_Optionen.GetText("ADR_IMPORT")
        ucPathADR_Export.Value = C_Optionen.GetText("ADR_EXPORT")
        ucPathADR_ExportCsv.Value = C_Optionen.GetText("ADR_EXPORT_CSV")

    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        C_Optionen.SetText("AUSDRUCK_TEMP", ucPathAusdruckeTemp.Value)
        ' The option keeps the raw text, but the shared print path gets the
        ' c_format.PathEnviroVariables result.
        C_SharedData.PathPrintTemp = c_format.PathEnviroVariables(ucPathAusdruckeTemp.Value)

        C_Optionen.SetText("ADR_DOKUMENTEN", UcPathAdresseDokumenten.Value)
        C_Optionen.SetText("PFAD_TEMPLATES", ucPathTemplates.Value)

        C_Optionen.SetText("WFPNGPORTAL_SERVICES_XML", ucPathObneZoPortServices.Value)

        C_Optionen.SetText("WPV_IMPORT", ucPathWPV_Import.Value)
        C_Optionen.SetText("WPV_EXPORT", ucPathWPV_Export.Value)
        C_Optionen.SetText("ADR_IMPORT", ucPathADR_Import.Value)
        C_Optionen.SetText("ADR_EXPORT", ucPathADR_Export.Value)
        C_Optionen.SetText("ADR_EXPORT_CSV", ucPathADR_ExportCsv.Value)

    End Sub
End Class
