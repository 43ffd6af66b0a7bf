' Shows a PDF from a temporary file whose path is passed to the constructor, with a bar along the
' bottom holding save, print and close buttons. The constructor lays out the viewer and the button
' panel, wires the three buttons and then loads the file into the viewer. Saving copies the
' temporary file to a path the user picks and opens that copy, while printing uses the document
' already loaded in the viewer. The temporary path is the state every handler shares: it is read
' when loading and saving, and the form deletes the file when it closes, so the caller gives up
' ownership of it.
Imports System.IO
Imports DevExpress.XtraPdfViewer
Imports ObraBex

''' ---------------------------------------------------------------------------------------
''' <summary>
''' Einfaches Fenster zur Anzeige eines PDF-Dokuments aus einer temporären Datei mit Save/Print/Close.
''' </summary>
''' <remarks>
''' Die temporäre Datei wird beim Schließen des Fensters gelöscht.
''' </remarks>
''' ---------------------------------------------------------------------------------------
Public Class F_AI_Pdf
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Localized texts for the four keys the constructor reads for the window caption and the three
    ''' button labels.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "12,219,2002,5358", "")
    Private ReadOnly m_Viewer As New PdfViewer
    Private ReadOnly m_Panel As New DevExpress.XtraEditors.PanelControl
    Private ReadOnly m_BtnSave As New DevExpress.XtraEditors.SimpleButton
    Private ReadOnly m_BtnPrint As New DevExpress.XtraEditors.SimpleButton
    Private ReadOnly m_BtnClose As New DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Path of the PDF this form owns; OnFormClosed deletes the file at this path.
    ''' </summary>
    Private ReadOnly m_TempFile As String

    Public Sub New(ByVal pTempFile As String)

        m_TempFile = pTempFile

        Me.Text = ColString("5358")
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New System.Drawing.Size(900, 780)
        Me.MinimumSize = New System.Drawing.Size(500, 400)

        m_Panel.Dock = DockStyle.Bottom
        m_Panel.Height = 40
        m_Panel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default

        m_BtnSave.Text = ColString("219")
        m_BtnSave.Width = 150
        m_BtnSave.Location = New System.Drawing.Point(8, 7)
        AddHandler m_BtnSave.Click, AddressOf OnSave

        m_BtnPrint.Text = ColString("2002")
        m_BtnPrint.Width = 110
        m_BtnPrint.Location = New System.Drawing.Point(166, 7)
        AddHandler m_BtnPrint.Click, AddressOf OnPrintClick

        m_BtnClose.Text = ColString("12")
        m_BtnClose.Width = 110
        m_BtnClose.Location = New System.Drawing.Point(284, 7)
        AddHandler m_BtnClose.Click, Sub(a, b) Me.Close()

        m_Panel.Controls.AddRange(New Control() {m_BtnSave, m_BtnPrint, m_BtnClose})

        m_Viewer.Dock = DockStyle.Fill
        ' The fill viewer is added before the bottom panel so the panel takes its strip first and
        ' the viewer fills what is left; swapping the two Add calls would let the viewer reach
        ' under the panel.
        Me.Controls.Add(m_Viewer)
        Me.Controls.Add(m_Panel)

        ' Loading comes last, after layout; a missing or unreadable file is not caught here, so
        ' the failure goes to whoever constructs the form.
        m_Viewer.LoadDocument(m_TempFile)
    End Sub

    ''' ---------------------------------------------------------------------------------------
    ''' <summary>
    ''' Dialog "Speichern unter", Kopie des Temp-Files und Öffnen der gespeicherten Datei.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------
    Private Sub OnSave(ByVal sender As Object, ByVal e As EventArgs)

        Using vSaveDialog As New SaveFileDialog
            vSaveDialog.Filter = "PDF (*.pdf)|*.pdf"
            vSaveDialog.DefaultExt = "pdf"
            ' The proposed name carries a local time stamp down to the second, so saves made in
            ' different seconds get different names.
            vSaveDialog.FileName = $"KI_Chat_{Date.Now:yyyyMMdd_HHmmss}.pdf"
            If vSaveDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            Try
                ' The file is copied, not moved, because the viewer still has it loaded and
                ' OnFormClosed deletes it later; overwrite is allowed because the dialog has
                ' already asked about replacing an existing file.
                File.Copy(m_TempFile, vSaveDialog.FileName, True)
                JalviVia.C_PrintXtra.OpenFile(vSaveDialog.FileName)
            Catch ex As Exception
                ' A failed copy or a failed open both land here and show the exception text inside
                ' the message.
                LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            End Try
        End Using
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' Prints the document held in the viewer, not the file on disk, so it still works
            ' after the user has saved a copy.
            m_Viewer.Print()
        Catch ex As Exception
            LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
        End Try
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        ' The base runs first, then the viewer closes its document before the delete, so the
        ' viewer is no longer using the file when it is removed.
        MyBase.OnFormClosed(e)
        Try
            m_Viewer.CloseDocument()
            ' Errors are swallowed, so a locked or missing temporary file cannot disturb closing
            ' the form.
            If File.Exists(m_TempFile) Then File.Delete(m_TempFile)
        Catch ex As Exception
            '' temp-Fehler ignorieren
        End Try
    End Sub
End Class
