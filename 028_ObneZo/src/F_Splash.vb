' Builds the splash form's contents, shown as the version, localized texts, a licensee line from
' licence fields, one of two splash images chosen from the XML config, and a styled loading panel.
' The constructor must call InitializeComponent before setting any label or panel, and it runs
' LanguageText before filling the licensee line.
Imports System.Reflection

Public Class F_Splash
    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        lcVersion.Text = "Version: " & Assembly.GetExecutingAssembly().GetName().Version.ToString()

        LanguageText()

        Dim strLicenseFirma As String = ""
        Dim strLicensePLZFirma As String = ""
        Dim strLicensePLZOrtFirma As String = ""
        Dim strLicenseOrtFirma As String = ""

        Dim clsCommCoreLicence As New LanviVo.C_Licence
        Dim strApplName As String
        strApplName = ""

        clsCommCoreLicence.Lizenz(strApplName, strLicenseFirma, strLicensePLZFirma, strLicenseOrtFirma, strLicensePLZOrtFirma)

        ' When a place is set, it goes in front of the postal-code/place value, with a space only
        ' if that value is non-empty; for example, "Bern" and "3000" give "Bern 3000".
        If strLicenseOrtFirma <> "" Then strLicensePLZOrtFirma = strLicenseOrtFirma & IIf(strLicensePLZOrtFirma = "", "", " ") & strLicensePLZOrtFirma

        ' Each empty part is dropped along with its ", " separator, so a company name alone shows
        ' no trailing commas.
        lcLizenziertInfo.Text = strLicenseFirma & IIf(strLicensePLZFirma = "", "", ", " & strLicensePLZFirma) & IIf(strLicensePLZOrtFirma = "", "", ", " & strLicensePLZOrtFirma)

        ' Default-WFP
        If CyvaTra.C_XML.IniXmlConfigKey("ABIES", "0", LanviVo.C_SharedData.IniFilePath) = "1" Then
            peSplash.Visible = False
            peSplashAbies.Visible = True
        End If

        ' Konfiguration des ProgressPanels
        ppLoading.WaitAnimationType = DevExpress.Utils.Animation.WaitingAnimatorType.Line
        ppLoading.LineAnimationElementType = DevExpress.Utils.Animation.LineAnimationElementType.Ball
        ppLoading.RingAnimationDiameter = 15
        ppLoading.Appearance.ForeColor = Drawing.ColorTranslator.FromHtml("#df690f")
    End Sub

    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        ' Passes every command to the base class unchanged.
        MyBase.ProcessCommand(cmd, arg)
    End Sub
    Private Sub LanguageText()
        Dim strSprache As String = WfpLocCore.C_Loc.Language
        ' Entry "193" of this collection fills lcWFP below.
        Dim colString As Collection = WfpLocCore.C_Loc.LoadColString(2, "193,229,311", "")
        Dim strKurztext As String = " TEXT "

        ' GB and FR read their own column, and any other language keeps " TEXT ".
        If strSprache = "GB" Then
            strKurztext = "TEXT_GB"
        ElseIf strSprache = "FR" Then
            strKurztext = "TEXT_FR"
        End If

        ' The current year is embedded in braces in the message key.
        lcCopyright.Text = WfpLocCore.C_Loc.MeldungText("In-GL-03{" & Now.Year & "}")
        ' Reads the first cell of the first row, so a row for IN-GL-41 is expected.
        lcLizenziertFur.Text = DorlaVex.C_Data.Table("SELECT " & strKurztext & " FROM MELDUNGEN WHERE NUMMER = 'IN-GL-41'").Rows(0)(0).ToString
        lcWFP.Text = colString.Item("193")
    End Sub
    Private Sub lcCopyright_Click(sender As Object, e As EventArgs) Handles lcCopyright.Click
    End Sub

    Private Sub lcFirma_Name_Click(sender As Object, e As EventArgs)
    End Sub

End Class
