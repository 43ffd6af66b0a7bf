' Shows a list of address candidates in a modal dialog and returns the one the user picks. The
' shared Run method creates the form, shows it over the active form if there is one, and returns
' m_Chosen once the dialog closes. The constructor builds every control in code and fills the list
' in the same order as the candidate list, so a list index maps straight to a candidate. Accepting
' by button, Enter or double click goes through Uebernehmen, while cancelling leaves m_Chosen as
' Nothing.
Imports DevExpress.XtraEditors

''' <summary>
''' Modales Auswahldialog fuer mehrere KI-Adressvorschlaege.
''' Gibt den ausgewaehlten <see cref="CalneRio.C_AdrPrefillResult"/> zurueck (oder Nothing).
''' </summary>
Public Class F_AI_AdrAuswahl

    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "157,921,5349,5368", "")
    Private ReadOnly m_Kandidaten As List(Of CalneRio.C_AdrPrefillResult)
    ''' <summary>
    ''' Stays Nothing unless Uebernehmen runs with a row selected, so Run returns Nothing on cancel
    ''' or close.
    ''' </summary>
    Private m_Chosen As CalneRio.C_AdrPrefillResult

    ''' <summary>Oeffentlicher Entry-Point. Blockiert (modal) bis der User entscheidet.</summary>
    Public Shared Function Run(pKandidaten As List(Of CalneRio.C_AdrPrefillResult)) As CalneRio.C_AdrPrefillResult
        Using frm As New F_AI_AdrAuswahl(pKandidaten)
            Dim owner = Form.ActiveForm
            If owner IsNot Nothing Then
                frm.StartPosition = FormStartPosition.CenterParent
                frm.ShowDialog(owner)
            Else
                frm.ShowDialog()
            End If
            ' Read after ShowDialog returns but before Using disposes the form.
            Return frm.m_Chosen
        End Using
    End Function

    Private Sub New(pKandidaten As List(Of CalneRio.C_AdrPrefillResult))
        m_Kandidaten = pKandidaten
        Me.Text = CStr(ColString("5349"))
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(620, 300)

        Dim lblHint As New LabelControl() With {
            .Text = CStr(ColString("5368")),
            .Location = New Point(12, 10),
            .AutoSizeMode = LabelAutoSizeMode.None,
            .Size = New Size(596, 16)
        }
        Me.Controls.Add(lblHint)

        lbTreffer = New ListBoxControl() With {
            .Location = New Point(12, 34),
            .Size = New Size(596, 216)
        }
        For Each k In m_Kandidaten
            lbTreffer.Items.Add(BuildDisplayText(k))
        Next
        ' Preselecting the first row lets Enter accept at once; with no candidates nothing is
        ' selected.
        If lbTreffer.ItemCount > 0 Then lbTreffer.SelectedIndex = 0
        AddHandler lbTreffer.DoubleClick, Sub() Uebernehmen()
        Me.Controls.Add(lbTreffer)

        btnUebernehmen = New SimpleButton() With {
            .Text = CStr(ColString("921")),
            .Location = New Point(12, 260),
            .Size = New Size(160, 30)
        }
        AddHandler btnUebernehmen.Click, Sub() Uebernehmen()
        Me.Controls.Add(btnUebernehmen)

        Dim btnAbbrechen = New SimpleButton() With {
            .Text = CStr(ColString("157")),
            .Location = New Point(488, 260),
            .Size = New Size(120, 30),
            .DialogResult = DialogResult.Cancel
        }
        Me.Controls.Add(btnAbbrechen)
        Me.CancelButton = btnAbbrechen
        Me.AcceptButton = btnUebernehmen
    End Sub

    Private Shared Function BuildDisplayText(pK As CalneRio.C_AdrPrefillResult) As String
        Dim sTitel = If(pK.Firma <> "", pK.Firma, pK.Name)
        Dim sAdr = pK.Strasse
        ' Trim drops the space when PLZ or Ort is empty, e.g. PLZ "" and Ort "Bern" gives "Bern",
        ' and with no street sAdr becomes just "Bern".
        Dim plzOrt = (pK.PLZ & " " & pK.Ort).Trim
        If plzOrt <> "" Then sAdr = If(sAdr = "", plzOrt, sAdr & ", " & plzOrt)
        If pK.NationIso2 <> "" Then sAdr = sAdr & " (" & pK.NationIso2 & ")"

        Dim sHost = ""
        Dim u As Uri = Nothing
        ' Only an absolute URI in Quelle adds its host in brackets; any other text is left out.
        If pK.Quelle <> "" AndAlso Uri.TryCreate(pK.Quelle, UriKind.Absolute, u) Then
            sHost = "  [" & u.Host & "]"
        End If
        Return sTitel & If(sAdr = "", "", " – " & sAdr) & sHost
    End Function

    Private Sub Uebernehmen()
        ' Guards the empty list, where SelectedIndex is -1.
        If lbTreffer.SelectedIndex >= 0 Then
            m_Chosen = m_Kandidaten(lbTreffer.SelectedIndex)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
