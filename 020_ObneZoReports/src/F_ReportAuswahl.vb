' Lists report templates (.repx) from the print template folder and opens the chosen one in the
' DevExpress ribbon report designer, after copying it to a .BAK file next to it. Run fills the
' list and shows the form modally. The edit handler loads the layout, makes the backup, and opens
' the designer with the SQL wizard's connection service replaced. When the designer closes,
' RefreshData runs again. Because a .BAK file hides its template unless show-all is checked, a
' template that was just edited drops out of the default list.
Imports LanviVo.C_SharedData
Imports CalbeTra
Imports System.ComponentModel.Design
Imports DevExpress.DataAccess.Wizard.Services
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.Extensions
Imports DevExpress.XtraReports.UserDesigner
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports System.IO

Public Class F_ReportAuswahl
    ''' <summary>
    ''' Sets the DevExpress report storage root to the template folder and registers the storage
    ''' extension globally before any designer is opened; each new instance of the form registers it
    ''' again.
    ''' </summary>
    Sub New()
        InitializeComponent()
        DevExpress.XtraReports.Configuration.Settings.Default.StorageOptions.RootDirectory = MelriTo.C_SharedData.PathPrintTempLates

        ReportStorageExtension.RegisterExtensionGlobal(New ReportExtension())
    End Sub

    ''' <summary>
    ''' Strings are localized and the list is filled before the saved form position is applied;
    ''' ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Run()
        WfpLoc.C_Loc.LoadFormStrings(Me)

        RefreshData()
        MelriTo.C_Position.LoadFormDX(Me)
        Me.ShowDialog()
    End Sub


    ''' <summary>
    ''' Builds a two-column table where the full path is the list value and the file name is the
    ''' displayed text. If the folder is missing, an error is shown and the previous data source
    ''' stays in place.
    ''' </summary>
    Public Sub RefreshData()
        Dim aDatenTabelle As DataTable = New DataTable
        aDatenTabelle.Columns.Add("FILE_PATH")
        aDatenTabelle.Columns.Add("FILE_NAME")


        If Not Directory.Exists(PathPrintTempLates) Then
            MelriTo.C_MssgBox.Meldung("FE-GL-47{Report Vorlage}", MelriTo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim dir = New DirectoryInfo(PathPrintTempLates)
        Dim aFile As FileInfo

        For Each aFile In dir.GetFiles("*.repx")
            ' Templates in the newer XML format are never listed here.
            If (CylaRa.C_Reports.IsNewXmlTemplate(aFile.FullName)) Then
                Continue For
            End If
            Dim C_Path As String = aFile.FullName
            Dim sPathBak As String = Path.ChangeExtension(C_Path, ".BAK")
            ' Example: with show-all unchecked, Rechnung.repx is hidden when Rechnung.BAK exists,
            ' because ChangeExtension gives the same .BAK path that BackupReport writes.
            If bciShowAll.Checked = False AndAlso File.Exists(sPathBak) Then
                Continue For
            End If
            Dim aReportRow = aDatenTabelle.NewRow()
            aReportRow("FILE_PATH") = C_Path
            aReportRow("FILE_NAME") = aFile.Name
            aDatenTabelle.Rows.Add(aReportRow)
        Next

        lcReports.DataSource = aDatenTabelle
        lcReports.DisplayMember = "FILE_NAME"
        lcReports.ValueMember = "FILE_PATH"
    End Sub


    ''' <summary>
    ''' Overwrites any earlier backup, so after a successful copy the .BAK holds the layout from
    ''' just before the latest edit session. An IOException does not stop the designer from opening.
    ''' </summary>
    Private Sub BackupReport(ByVal sourceFilePath As String)
        ' Bestimme den Pfad für das BAK-File, das gleiche Verzeichnis, nur mit der Endung .bak
        Dim backupFilePath As String = Path.ChangeExtension(sourceFilePath, ".BAK")

        ' Kopiere die Datei und überschreibe sie, wenn sie bereits existiert
        Try
            File.Copy(sourceFilePath, backupFilePath, True)
        Catch ex As IO.IOException
        End Try
    End Sub

    Private Sub bciShowAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciShowAll.ItemClick
        ' The wait cursor is used only while the form is on screen.
        If Me.Visible Then RalraRix.WaitCursor.Show(Me)
        RefreshData()
        If Me.Visible Then RalraRix.WaitCursor.Close()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Both the index check and the value check lead to the same message and exit before
        ' anything is loaded.
        If lcReports.SelectedIndex < 0 Then
            MelriTo.C_MssgBox.Meldung("FE-GL-50", MelriTo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If lcReports.GetItemValue(lcReports.SelectedIndex) Is Nothing Then
            MelriTo.C_MssgBox.Meldung("FE-GL-50", MelriTo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim sTemplate As String = lcReports.GetItemValue(lcReports.SelectedIndex).ToString()
        Dim xtraReport As XtraReport = New DevExpress.XtraReports.UI.XtraReport()


        RalraRix.WaitCursor.Show(Me)
        ' LoadLayout runs first, so a template that fails to load is neither backed up nor opened.
        ' The wait cursor must be closed here because the designer's Shown handler never runs in
        ' that case.
        Try
            xtraReport.LoadLayout(sTemplate)
            BackupReport(sTemplate)
        Catch ex As Exception
            RalraRix.WaitCursor.Close()
            MelriTo.C_MssgBox.ucMssgBox("Report Fehler" & vbCrLf & ex.Message, MelriTo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End Try

        Dim formDesigner = New XRDesignRibbonForm()

        formDesigner.Activate()
        ' The wait cursor opened before loading stays up until the designer window actually
        ' appears.
        AddHandler formDesigner.Shown, Sub()
                                           RalraRix.WaitCursor.Close()
                                       End Sub

        Dim DesignController = formDesigner.DesignMdiController
        ' Runs on every design panel load. It enables custom SQL and swaps in
        ' CustomConnectionProviderService, so the data source wizard builds its connections from
        ' the application's connection string.
        AddHandler DesignController.DesignPanelLoaded, Sub(s As Object, eArg As DevExpress.XtraReports.UserDesigner.DesignerLoadedEventArgs)
                                                           ' This lines of code overrides the DataSource Wizard's standard connection name.  
                                                           DesignController.SqlWizardSettings.EnableCustomSql = True
                                                           ReplaceService(eArg.DesignerHost, GetType(IConnectionProviderService), New CustomConnectionProviderService())
                                                       End Sub


        formDesigner.OpenReport(xtraReport)
        ' The designer is modal. After it is disposed, the list is refreshed so that the new .BAK
        ' takes effect.
        formDesigner.ShowDialog()
        formDesigner.Dispose()
        RefreshData()
    End Sub

    ''' <summary>
    ''' Any existing registration is removed before adding, so the container ends up with the new
    ''' instance rather than a duplicate registration.
    ''' </summary>
    Private Sub ReplaceService(ByVal container As IServiceContainer, ByVal serviceType As Type, ByVal serviceInstance As Object)
        If container.GetService(serviceType) IsNot Nothing Then
            container.RemoveService(serviceType)
        End If
        container.AddService(serviceType, serviceInstance)
    End Sub

    Friend Class CustomConnectionProviderService
        Implements IConnectionProviderService

        ''' <summary>
        ''' Whatever name is requested, the connection keeps that name but takes its parameters from
        ''' getConnString.
        ''' </summary>
        Public Function LoadConnection(ByVal connectionName As String) As SqlDataConnection Implements IConnectionProviderService.LoadConnection
            Dim connString As String = getConnString() ' An expression used to form a connection string.
            Dim cpp As CustomStringConnectionParameters = New CustomStringConnectionParameters(connString)

            Return New SqlDataConnection(connectionName, cpp)

        End Function

        ''' <summary>
        ''' Prepends defaults only when a key is absent. Example: "Data Source=srv;Initial
        ''' Catalog=db" becomes "Encrypt=false;XpoProvider=MSSqlServer;Data Source=srv;Initial
        ''' Catalog=db". IndexOf is case-sensitive here.
        ''' </summary>
        Private Function getConnString()
            Dim ConnString = WfpDAL.C_ConnStr.ConnStr

            If ConnString.IndexOf("XpoProvider") < 0 Then
                ConnString = "XpoProvider=MSSqlServer;" & ConnString
            End If

            If ConnString.IndexOf("Encrypt") < 0 Then
                ConnString = "Encrypt=false;" & ConnString
            End If

            Return ConnString
        End Function
    End Class

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
End Class
