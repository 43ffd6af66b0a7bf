' Partial ribbon-form code that clears grid filters, keeps the alert window's position per user,
' exports or mails selected contracts as XML, and builds the drop-down for bbiAufgabe. The alert
' position lives in one MODELS row per user with RELATION 'ALERTMAIN': closing writes it and the
' next load reads it back. Export and mail start the same way. GetSelectedIDs supplies a
' comma-separated ID list, the first ID's NUMMER names a temp file, and C_Vertrag_XML.Gen writes
' that file before it is moved or handed to the mail class.
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports System.Drawing.Drawing2D
Imports ValvaLia
Imports ObraBex.F_Main_Base
Imports DevExpress.XtraBars
Imports DevExpress.XtraSpreadsheet.Forms
Imports CalbeTra
Imports OpenAI
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.XtraPdfViewer
Imports DevExpress.AIIntegration.Blazor.Chat
Imports DevExpress.AIIntegration.RichEditDocumentServer.Native
Imports DevExpress.AIIntegration.WinForms.RichEditChat
Imports MidetorLocCore
Imports DorlaVex
Imports LanviVo

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiGridFilterClear_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGridFilterClear.ItemClick
        ' Column filters and the find-panel text are separate filters, so both are cleared to show
        ' every row again.
        gvMain.ClearColumnsFilter()
        gvMain.FindFilterText = ""
    End Sub

    Private Sub alertMain_FormClosing(sender As Object, e As DevExpress.XtraBars.Alerter.AlertFormClosingEventArgs) Handles alertMain.FormClosing
        ' Whether a row already exists for this user decides between INSERT and UPDATE, so each
        ' user keeps a single stored position. The model text is "X;Y", e.g. a form at (120, 340)
        ' is saved as "120;340".
        Dim dtModel As DataTable = C_Data.Table("SELECT ID FROM MODELS WHERE RELATION = 'ALERTMAIN' AND ID_USERS = " & C_SharedData.ID_User)

        If dtModel.Rows.Count = 0 Then
            C_Data.ExecuteSQL("INSERT INTO MODELS (NAME,RELATION,MODEL,ID_USERS) VALUES ('Standard','ALERTMAIN','" & e.AlertForm.Location.X & ";" & e.AlertForm.Location.Y & "'," & C_SharedData.ID_User & ")")
        Else
            C_Data.ExecuteSQL("UPDATE MODELS SET MODEL = '" & e.AlertForm.Location.X & ";" & e.AlertForm.Location.Y & "' WHERE ID = " & dtModel.Rows(0)("ID"))
        End If

        dtModel = Nothing
    End Sub

    Private Sub alertMain_FormLoad(sender As Object, e As DevExpress.XtraBars.Alerter.AlertFormLoadEventArgs) Handles alertMain.FormLoad
        Dim dtModel As DataTable = C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'ALERTMAIN' AND ID_USERS = " & C_SharedData.ID_User)

        If dtModel.Rows.Count > 0 Then
            ' "120;340" splits into "120" and "340", which are converted implicitly when passed to
            ' New Point.
            Dim arrDaten() As String = Split(dtModel.Rows(0)("MODEL"), ";")

            ' Manual start position is needed, or the Location set next is not used for placement.
            e.AlertForm.StartPosition = FormStartPosition.Manual
            e.AlertForm.Location = New Point(arrDaten(0), arrDaten(1))
        End If

        dtModel = Nothing
    End Sub

    Private Sub bbiVertrageExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrageExport.ItemClick
        Dim IDs As String = GetSelectedIDs()

        ' An empty list means no rows are selected, so the error message is shown and nothing is
        ' generated.
        If IDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim idArray() As String = Split(IDs, ",")
        ' The name becomes "Vertrag_<NUMMER>_<yyyyMMdd>T<HHmmss>.xml". Only the first selected ID
        ' supplies NUMMER, even when several contracts go into one file.
        Dim tmpPath As String = IO.Path.Combine(
            IO.Path.GetTempPath(),
            "Vertrag_" & C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & idArray(0)).Rows(0)(0).ToString & "_" &
            c_format.to_string(Now.Date, "yyyyMMdd") & "T" & c_format.to_string(Now, "HHmmss") & ".xml")
        Dim xmml As New C_Vertrag_XML()

        ' When Gen returns False, no folder dialog appears and nothing else happens.
        If xmml.Gen(IDs, tmpPath) Then
            Dim folder As String = ""

            Using fbd As New DevExpress.XtraEditors.XtraFolderBrowserDialog
                If fbd.ShowDialog = DialogResult.OK Then
                    folder = fbd.SelectedPath
                End If
            End Using

            ' A cancelled dialog leaves folder empty, so the temp file is deleted; otherwise it is
            ' moved and keeps its generated name.
            If folder = "" Then
                IO.File.Delete(tmpPath)
            Else
                IO.File.Move(tmpPath, IO.Path.Combine(folder, IO.Path.GetFileName(tmpPath)))
            End If
        End If
    End Sub

    Private Sub bbiVertrageMail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrageMail.ItemClick
        Dim IDs As String = GetSelectedIDs()

        If IDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim idArray() As String = Split(IDs, ",")
        Dim tmpPath As String = IO.Path.Combine(
            IO.Path.GetTempPath(),
            "Vertrag_" & C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & idArray(0)).Rows(0)(0).ToString & "_" &
            c_format.to_string(Now.Date, "yyyyMMdd") & "T" & c_format.to_string(Now, "HHmmss") & ".xml")
        Dim xmml As New C_Vertrag_XML()

        If xmml.Gen(IDs, tmpPath) Then
            Dim template As String = ""
            ' Only the first returned row sets the template. Because of the LEFT JOIN, TYP can be
            ' empty, giving "HOLZVERTRAGE_", and with no rows the template stays "".
            Dim dtJoin As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.TYP  FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  VERTRAG_KOPF.ID_T_KAT_ADRESS  WHERE VERTRAG_KOPF.ID IN (" & IDs & ")")

            If dtJoin.Rows.Count > 0 Then
                template = "HOLZVERTRAGE_" & dtJoin.Rows(0)("TYP").ToString
            End If

            dtJoin = Nothing

            Dim nMail As CalneRio.c_eMail

            ' With no template found, the name passed is just "_EMAIL".
            nMail = New CalneRio.c_eMail(0, template & "_EMAIL")
            nMail.ShowEmail(tmpPath, "")
        End If
    End Sub

    ''' <summary>
    ''' Builds the bbiAufgabe drop-down menu. "NEW" is always added, and "MODULE" only when
    ''' C_Aufgabe.AllowModule accepts the tree node selected at call time. Both items share
    ''' bbiAufgabe_ItemClick, which can tell them apart by Tag. Each call assigns a new menu.
    ''' </summary>
    Private Sub InitAufgabeButton()
        Dim strings As Collection = C_Loc.LoadColString(0, "4561,4562", "")
        Dim mnu As New DevExpress.XtraBars.PopupMenu(Me.components)
        Dim actSelNode As String = tlSelNodeKey()

        mnu.Ribbon = Me.rcMain

        'NEU
        Dim bar As DevExpress.XtraBars.BarItem =
                New DevExpress.XtraBars.BarButtonItem(Me.rcMain.Manager, strings("4561"))

        ' Both items take their icon from bbiBearbeitenQuick.
        bar.ImageOptions.SvgImage = bbiBearbeitenQuick.ImageOptions.SvgImage
        bar.Tag = "NEW"
        AddHandler bar.ItemClick, AddressOf bbiAufgabe_ItemClick
        mnu.ItemLinks.Add(bar)

        If C_Aufgabe.AllowModule(actSelNode) Then
            'MODULE
            bar = New DevExpress.XtraBars.BarButtonItem(Me.rcMain.Manager, strings("4562"))
            bar.ImageOptions.SvgImage = bbiBearbeitenQuick.ImageOptions.SvgImage
            bar.Tag = "MODULE"
            AddHandler bar.ItemClick, AddressOf bbiAufgabe_ItemClick

            mnu.ItemLinks.Add(bar)
        End If

        bbiAufgabe.DropDownControl = mnu
    End Sub

End Class
