''' ---------------------------------------------------------------------------------------
''' <summary>
''' Modaler Dialog für die Prompt-zu-Selektion-Erzeugung.
''' </summary>
''' <remarks>
''' <para>Ablauf:</para>
''' <list type="bullet">
''' <item>User gibt freien Text ein, klickt "Vorschlagen" → AI erzeugt Tokens (async, 60 s Timeout).</item>
''' <item>Tokens kommen in Klartext-Vorschau in meErgebnis.</item>
''' <item>"Übernehmen" → <c>pTokens</c> gesetzt, Dialog schließt (DialogResult=OK).</item>
''' <item>"Speichern" → zusätzlich wird über <c>LanviVo.C_Layout.ExecuteFormatSQL</c> eine
''' Zeile in MODELS angelegt (RELATION="SEL_" + pRelationTag, MODEL=json-array). Kein
''' Geo-Blob. Dialog schließt (DialogResult=OK).</item>
''' </list>
''' </remarks>
''' ---------------------------------------------------------------------------------------
Public Class F_AI_Selektion
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' All eight keys are used in this class, for the title, the labels, the buttons, the name
    ''' prompt and the not-found text.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "157,5319,5351,5352,5353,5354,5355,5356", "")
    Private ReadOnly m_NodeTag As String
    Private ReadOnly m_RelationTag As String
    ''' <summary>
    ''' An empty string means there is no usable suggestion. It is cleared when each request starts
    ''' and set only when a request succeeds, and both Run and CloseWithResult treat empty as
    ''' nothing to return.
    ''' </summary>
    Private m_Tokens As String = ""
    ''' <summary>
    ''' Stays 0 unless saving gets back a numeric id.
    ''' </summary>
    Private m_SavedModelId As Integer = 0
    ''' <summary>
    ''' Prevents re-entry while the awaited request is pending, because the async handler gives
    ''' control back to the message loop.
    ''' </summary>
    Private m_IsRunning As Boolean = False

    Private ReadOnly mePrompt As DevExpress.XtraEditors.MemoEdit
    Private ReadOnly btnVorschlagen As DevExpress.XtraEditors.SimpleButton
    Private ReadOnly meErgebnis As DevExpress.XtraEditors.MemoEdit
    Private ReadOnly btnAnwenden As DevExpress.XtraEditors.SimpleButton
    Private ReadOnly btnSpeichern As DevExpress.XtraEditors.SimpleButton
    Private ReadOnly btnAbbrechen As DevExpress.XtraEditors.SimpleButton

    ''' ---------------------------------------------------------------------------------------
    ''' <summary>
    ''' Öffnet den Selektion-Dialog und liefert Tokens + optional einen Model-Id zurück.
    ''' </summary>
    ''' <param name="pNodeTag">Objekt-Typ-Tag (z.B. "ship") – von Attribute-Suche abhängig.</param>
    ''' <param name="pRelationTag">Relation-Tag des Geo-Feldes (z.B. "F_CALL_GEO"). Wird
    ''' bei Save mit "SEL_"-Prefix als RELATION-Wert in MODELS gespeichert.</param>
    ''' <param name="pTokens">Out: erzeugte Tokens (JSON-Array als String), unverändert bei Abbruch.</param>
    ''' <param name="pSavedModelId">Out: ID des dabei neuangelegten MODELS-Eintrags. 0 bei
    ''' "Übernehmen" oder wenn keine ID zurückkam; unverändert bei Abbruch.</param>
    ''' <returns>True bei "Übernehmen" oder "Speichern", False bei Abbruch.</returns>
    ''' ---------------------------------------------------------------------------------------
    Public Shared Function Run(ByVal pParent As System.Windows.Forms.IWin32Window,
                               ByVal pNodeTag As String, ByVal pRelationTag As String,
                               ByRef pTokens As String, ByRef pSavedModelId As Integer) As Boolean

        Using vDlg As New F_AI_Selektion(pNodeTag, pRelationTag)
            ' Both OK and non-empty tokens are needed. Cancel, Esc and the window's close box
            ' return False and leave both ByRef arguments untouched. The fields are read before
            ' Using disposes the dialog.
            If vDlg.ShowDialog(pParent) = DialogResult.OK AndAlso vDlg.m_Tokens <> "" Then
                pTokens = vDlg.m_Tokens
                pSavedModelId = vDlg.m_SavedModelId
                Return True
            End If
        End Using
        Return False
    End Function

    ''' <summary>
    ''' The constructor is private, so Run is the only way to create and show this dialog.
    ''' </summary>
    Private Sub New(ByVal pNodeTag As String, ByVal pRelationTag As String)
        m_NodeTag = pNodeTag
        m_RelationTag = pRelationTag

        Me.Text = ColString("5319")
        Me.StartPosition = FormStartPosition.CenterParent
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New System.Drawing.Size(560, 330)

        Dim vLbl As New DevExpress.XtraEditors.LabelControl With {.Text = ColString("5351"), .Location = New System.Drawing.Point(12, 12), .AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None, .Size = New System.Drawing.Size(536, 16)}
        Me.Controls.Add(vLbl)

        mePrompt = New DevExpress.XtraEditors.MemoEdit With {.Location = New System.Drawing.Point(12, 34), .Size = New System.Drawing.Size(536, 56)}
        Me.Controls.Add(mePrompt)

        btnVorschlagen = New DevExpress.XtraEditors.SimpleButton With {.Text = ColString("5352"), .Location = New System.Drawing.Point(12, 98), .Size = New System.Drawing.Size(180, 26)}
        AddHandler btnVorschlagen.Click, AddressOf btnVorschlagen_Click
        Me.Controls.Add(btnVorschlagen)

        meErgebnis = New DevExpress.XtraEditors.MemoEdit With {.Location = New System.Drawing.Point(12, 132), .Size = New System.Drawing.Size(536, 140)}
        meErgebnis.Properties.ReadOnly = True
        Me.Controls.Add(meErgebnis)

        btnAnwenden = New DevExpress.XtraEditors.SimpleButton With {.Text = ColString("5353"), .Location = New System.Drawing.Point(12, 284), .Size = New System.Drawing.Size(120, 28), .Enabled = False}
        ' Apply and save stay disabled until a request succeeds; both go through CloseWithResult
        ' and differ only in whether a MODELS row is written.
        AddHandler btnAnwenden.Click, Sub() CloseWithResult(False)
        Me.Controls.Add(btnAnwenden)

        btnSpeichern = New DevExpress.XtraEditors.SimpleButton With {.Text = ColString("5354"), .Location = New System.Drawing.Point(140, 284), .Size = New System.Drawing.Size(250, 28), .Enabled = False}
        AddHandler btnSpeichern.Click, Sub() CloseWithResult(True)
        Me.Controls.Add(btnSpeichern)

        ' Setting DialogResult on the button closes the modal dialog without a handler, and
        ' CancelButton maps Esc to this button.
        btnAbbrechen = New DevExpress.XtraEditors.SimpleButton With {.Text = ColString("157"), .Location = New System.Drawing.Point(428, 284), .Size = New System.Drawing.Size(120, 28), .DialogResult = DialogResult.Cancel}
        Me.Controls.Add(btnAbbrechen)

        Me.CancelButton = btnAbbrechen
        ' The default button is the suggestion request, which sets no DialogResult, so the accept
        ' key never closes the dialog with a result.
        Me.AcceptButton = btnVorschlagen
    End Sub

    ''' ---------------------------------------------------------------------------------------
    ''' <summary>
    ''' Übernehmen bzw. Speichern. Bei Save wird via ExecuteFormatSQL ein neuer MODELS-ID-Datensatz
    ''' erzeugt. RELATION wird mit "SEL_"-Prefix gespeichert; MODEL enthält den json-array-String
    ''' (Klartext), kein Geo-Blob.
    ''' </summary>
    ''' ---------------------------------------------------------------------------------------
    Private Sub CloseWithResult(ByVal saveAsModel As Boolean)

        ' Without tokens there is nothing to apply or save, so the dialog stays open.
        If m_Tokens = "" Then Exit Sub

        If saveAsModel Then
            Dim vArgs As New DevExpress.XtraEditors.XtraInputBoxArgs With {.Caption = ColString("5319"), .Prompt = ColString("5355"), .DefaultButtonIndex = 0, .DefaultResponse = ""}
            Dim vName As String = TryCast(DevExpress.XtraEditors.XtraInputBox.Show(vArgs), String)
            ' A cancelled box or a blank name gives no string or only whitespace, which aborts the
            ' save and keeps the dialog open.
            If String.IsNullOrWhiteSpace(vName) Then Exit Sub

            ' vModelId starts at "0" and is read after the call. RELATION gets the "SEL_" prefix,
            ' so "F_CALL_GEO" becomes "SEL_F_CALL_GEO", and MODEL stores the tokens as plain text.
            Dim vModelId As String = "0"
            LanviVo.C_Layout.ExecuteFormatSQL("MODELS", "ID", vModelId,
                New Object(,) {{"MODEL", m_Tokens}, {"STANDART", 0}, {"NAME", vName.Trim()},
                               {"RELATION", "SEL_" & m_RelationTag},
                               {"ID_USERS", LanviVo.C_SharedData.ID_User},
                               {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                               {"GLOBAL_MODEL", 0}, {"ID_ACL", DBNull.Value}})
            ' A value that is not numeric leaves m_SavedModelId at 0, so the save still closes
            ' with OK.
            If IsNumeric(vModelId) Then m_SavedModelId = CInt(vModelId)
        End If

        ' Run checks this OK result, so it must be set before closing.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Async Sub btnVorschlagen_Click(sender As Object, e As EventArgs)

        If m_IsRunning Then Exit Sub
        If mePrompt.Text.Trim() = "" Then
            mePrompt.Focus()
            Exit Sub
        End If

        m_IsRunning = True
        ' Tokens are cleared and apply/save are disabled first, so an earlier suggestion cannot be
        ' applied after a newer request fails.
        m_Tokens = ""
        btnAnwenden.Enabled = False
        btnSpeichern.Enabled = False
        btnVorschlagen.Enabled = False
        ValvaLia.WaitCursor.Show(Me)
        Try
            ' After 60 seconds the token cancels the request, which ends in the
            ' OperationCanceledException branch below.
            Using vCts As New System.Threading.CancellationTokenSource(TimeSpan.FromSeconds(60))
                Dim vResult As C_AI_Selektion.Result = Await C_AI_Selektion.BuildSelektionAsync(
                    m_NodeTag, mePrompt.Text.Trim(), vCts.Token)

                ' Failure is checked first, then not-found, then success; only success stores
                ' tokens and enables apply/save. Every outcome is written into the result box, so
                ' the dialog stays usable for another try.
                If Not vResult.IsSuccess Then
                    meErgebnis.Text = MidetorLocCore.C_Loc.MeldungText("FE-AI-14{" & vResult.ErrorMessage & "}")
                ElseIf vResult.NotFound Then
                    meErgebnis.Text = ColString("5356")
                Else
                    m_Tokens = vResult.Tokens
                    meErgebnis.Text = vResult.DisplayText
                    btnAnwenden.Enabled = True
                    btnSpeichern.Enabled = True
                End If
            End Using
        Catch ex As OperationCanceledException
            meErgebnis.Text = MidetorLocCore.C_Loc.MeldungText("IN-AI-17")
        Catch ex As Exception
            meErgebnis.Text = MidetorLocCore.C_Loc.MeldungText("FE-AI-14{" & ex.Message & "}")
        Finally
            ValvaLia.WaitCursor.Close()
            btnVorschlagen.Enabled = True
            m_IsRunning = False
        End Try
    End Sub

End Class
