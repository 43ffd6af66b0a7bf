' Confirms the cancellation of one or more invoice headers, given as a comma-separated ID string.
' Run reads their numbers, and the numbers of other invoices that share an ID_HAB row in
' RECH_HOLZ_HAB, into the message. It then shows the dialog modally. The Yes handler may first
' require a storno header edit, whose two results go into alPar. It then writes the cancellation
' remark. Run returns whether Yes completed and hands alPar back by reference.
Imports MidetorLocCore
Imports DorlaVex
Imports LanviVo

Public Class F_VermStornogrund

    ''' <summary>
    ''' Raw ID string from Run. It is filtered through NurIdListe for SQL but split unfiltered in
    ''' the Yes handler.
    ''' </summary>
    Private IDs_KOPF As String
    Private bolCheck As Boolean = False
    Private alPar As ArrayList
    Public Function Run(ByVal pIDsKopf As String, ByRef pAlPar As ArrayList) As Boolean
        IDs_KOPF = pIDsKopf

        C_Loc.LoadFormStrings(Me, True)

        peImg.Image = SystemIcons.Exclamation.ToBitmap
        Dim strNummern As String = ""
        Dim strNummernHaben As String = ""
        ' The leading 0 keeps the IN list valid when no IDs remain, giving IN (0).
        Dim dt As DataTable = C_Data.Table("SELECT NUMMER FROM RECH_KOPF WHERE ID IN (0" & NurIdListe(IDs_KOPF) & ")")
        For i As Integer = 0 To dt.Rows.Count - 1
            strNummern += If(strNummern = "", "", ", ") & dt.Rows(i)("NUMMER").ToString
        Next
        dt = Nothing

        ' The self-join finds headers other than the listed ones that share an ID_HAB with them,
        ' and GROUP BY lists each number once.
        Dim dtM As DataTable = C_Data.Table("SELECT RECH_KOPF.NUMMER " &
                                             " FROM RECH_HOLZ_HAB " &
                                             " INNER JOIN  RECH_HOLZ_HAB R ON R.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND RECH_HOLZ_HAB.ID_RECH_KOPF <>  R.ID_RECH_KOPF" &
                                             " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID=R.ID_RECH_KOPF " &
                                             " WHERE RECH_HOLZ_HAB.ID_RECH_KOPF IN " &
                                             " (0" & NurIdListe(IDs_KOPF) & ")" &
                                             " GROUP BY RECH_KOPF.NUMMER " &
                                             " ")
        For i As Integer = 0 To dtM.Rows.Count - 1
            strNummernHaben += If(strNummernHaben = "", "", ", ") & dtM.Rows(i)("NUMMER").ToString
        Next
        dtM = Nothing

        ' The second message is added only when such invoices exist, after a blank line.
        If strNummernHaben <> "" Then strNummernHaben = C_Loc.MeldungText("IN-RE-06{" & strNummernHaben & "}")

        lcMsgText.Text = C_Loc.MeldungText("SI-GL-13{diese Rechnung}{" & strNummern & "}")
        lcMsgText.Text += If(strNummernHaben = "", "", vbCrLf & vbCrLf) & strNummernHaben
        Me.Text += " SI-GL-13"

        sbYes.Focus()
        ' Both results are reset before the blocking ShowDialog, so values from an earlier call
        ' are not returned.
        alPar = New ArrayList
        bolCheck = False
        Me.ShowDialog()
        pAlPar = alPar
        Return bolCheck
    End Function

    ''' <summary>
    ''' Keeps only digits and commas, so "12, 34a" becomes "12,34".
    ''' </summary>
    Private Shared Function NurIdListe(ByVal pIds As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In Trim(pIds)
            If Char.IsDigit(ch) OrElse ch = ","c Then sb.Append(ch)
        Next
        Return sb.ToString
    End Function

    Private Sub sbYes_Click(sender As Object, e As EventArgs) Handles sbYes.Click
        ' With option value 1, the storno header must be edited and confirmed before the remark is
        ' saved.
        If C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1 Then
            Dim alIdsKopf As New ArrayList
            Dim a() As String = Split(IDs_KOPF, ",")
            For i As Integer = 0 To UBound(a)
                alIdsKopf.Add(a(i))
            Next

            Using formKopf As New DevExpress.XtraEditors.XtraForm With {.StartPosition = Windows.Forms.FormStartPosition.CenterScreen,
                                                                      .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable,
                                                                      .Icon = Me.Icon,
                                                                      .MinimizeBox = False,
                                                                      .MaximizeBox = False}
            Dim ucKopf As New ucKopf_edit With {.IDs = alIdsKopf, .Storno = True}
            ucKopf.Run(0, False, True, False, False)

            formKopf.Controls.Add(ucKopf)
            Dim clmn As Collection = C_Loc.LoadColString(0, "697", "")
            formKopf.Text = clmn("697") & StrDup(10, " ") & Me.Text

            ' ucKopf is the form's only control. The form takes its width and its height plus 170,
            ' and that size becomes the minimum.
            Dim con As Control = formKopf.Controls(0)
            formKopf.Width = con.Width
            formKopf.Height = con.Height + 170
            formKopf.MinimumSize = formKopf.Size
            formKopf.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            con.Dock = DockStyle.Fill
            con = Nothing
            formKopf.ShowDialog()

            ' If the editor is not confirmed, nothing is saved and this dialog stays open with
            ' bolCheck still False.
            If Not ucKopf.IsWeiter Then Exit Sub

            alPar.Add(ucKopf.UpdStornoRECH_KOPF)
            alPar.Add(ucKopf.UpdStornoRECH_FREE)
            End Using
        End If
        ' An empty remark is stored as NULL, and single quotes are doubled.
        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET BEMERKUNG_STORNO =" & If(ucrBemerkungStorno.Value = "", "NULL", "'" & Replace(ucrBemerkungStorno.Value, "'", "''") & "'") & " WHERE ID IN (0" & NurIdListe(IDs_KOPF) & ")")
        bolCheck = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes with False, so Run reports no cancellation.
    ''' </summary>
    Private Sub sbNO_Click(sender As Object, e As EventArgs) Handles sbNO.Click
        bolCheck = False
        Me.Close()
    End Sub

End Class
