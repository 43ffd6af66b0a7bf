' Shows a modal tile menu and reports which tile the user picked. Run stores the three IDs, sets
' which tiles are enabled from access rights and from a geo-position lookup, and then shows the
' form. After the form closes, Run writes the IDs back through its ByRef parameters and returns
' the action code of the chosen tile. EnableButtons may replace ID_ADR with the address found for
' the geo position, so the caller can get back a different address than it passed in.
Imports WfpLoc
Imports MelriTo
Imports DevExpress.XtraBars.Docking2010
Imports WfpDAL


Public Class F_Main
    Dim ID_ADR As String
    Dim ID_WPV As String
    Dim ID_GEO_POS As String
    ''' <summary>
    ''' Holds the action code "ADR", "WPV", "WO" or "GEM", set by a tile handler. Run never resets
    ''' it, so closing the form without a tile click returns the earlier value, which is Nothing on
    ''' first use.
    ''' </summary>
    Dim selAction As String

    Public Function Run(ByRef _ID_GEO_POS As String, ByRef _ID_ADR As String, ByRef _ID_WPV As String) As String
        C_Loc.LoadFormStrings(Me)
        ID_GEO_POS = _ID_GEO_POS
        ID_ADR = _ID_ADR
        ID_WPV = _ID_WPV
        C_Rights.IsNodeReadOnly("")
        EnableButtons(True)


        Me.Text = Me.Text & "   v.: " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        ' ShowDialog blocks until a tile handler or the user closes the form, so the fields are
        ' copied back only after that.
        Me.ShowDialog()
        _ID_GEO_POS = ID_GEO_POS
        _ID_ADR = ID_ADR
        _ID_WPV = ID_WPV

        Return selAction
    End Function

    Private Sub EnableButtons(ByVal Value As Boolean)

        ' Starts as Value and is cleared when the geo position yields no usable address.
        Dim itemOK As Boolean = Value

        tiGemarkung.Enabled = Not C_Rights.IsNodeReadOnly("TABELLE")
        tiQuasator.Enabled = Not C_Rights.IsNodeReadOnly("TABELLE")
        tiWPV.Enabled = Not C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE")
        tiADR.Enabled = Not C_Rights.IsNodeReadOnly("ADR_WALDB")

        If Not ID_GEO_POS = "" Then

            Dim geoPosId As Long = 0
            ' If parsing fails, geoPosId stays 0. Only the parsed Long goes into the SQL text,
            ' after a literal "0": ID 123 gives "GEO_POSITION.ID =0123", which still compares
            ' equal to 123.
            Long.TryParse(ID_GEO_POS, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, geoPosId)

            Dim dat As DataTable = C_Data.Table(" SELECT " & _
                                                " T_GEMARKUNG_GEO.ID_T_GEMARKUNG , " & _
                                                " T_QUASATOR_GEO.ID_T_QUASATOR ," & _
                                                "T_QUASATOR.ID_ADR_WB AS ADR_WO, " & _
                                                "T_GEMARKUNG.ID_ADR_WB AS ADR_GEM  " & _
                                                "FROM  " & _
                                                "GEO_POSITION  LEFT JOIN  T_GEMARKUNG_GEO ON  " & _
                                                "T_GEMARKUNG_GEO.ID_GEO_POSITION = GEO_POSITION.ID " & _
                                                " LEFT JOIN T_GEMARKUNG   ON T_GEMARKUNG.ID=T_GEMARKUNG_GEO.ID_T_GEMARKUNG " & _
                                                " LEFT JOIN T_QUASATOR_GEO ON T_QUASATOR_GEO.ID_GEO_POSITION = GEO_POSITION.ID " & _
                                                " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = T_QUASATOR_GEO.ID_T_QUASATOR " & _
                                                " WHERE GEO_POSITION.ID =0" & geoPosId.ToString(Globalization.CultureInfo.InvariantCulture))

            ' If no row matches, the tiles keep their rights-based state and ID_ADR is left
            ' unchanged.
            If dat.Rows.Count > 0 Then
                ' The LEFT JOINs yield DBNull, which ToString turns into "". With neither link
                ' there is no address. With only a Gemarkung link, its address is used. With a
                ' Quasator link, with or without a Gemarkung link, the Quasator address is used.
                If dat.Rows(0).Item("ID_T_QUASATOR").ToString = "" And dat.Rows(0).Item("ID_T_GEMARKUNG").ToString = "" Then
                    itemOK = False
                ElseIf dat.Rows(0).Item("ID_T_QUASATOR").ToString = "" And dat.Rows(0).Item("ID_T_GEMARKUNG").ToString <> "" Then
                    If dat.Rows(0).Item("ADR_GEM").ToString = "" Then
                        itemOK = False
                    Else
                        ID_ADR = dat.Rows(0).Item("ADR_GEM").ToString
                    End If
                ElseIf dat.Rows(0).Item("ID_T_QUASATOR").ToString <> "" And dat.Rows(0).Item("ID_T_GEMARKUNG").ToString = "" Then
                    If dat.Rows(0).Item("ADR_WO").ToString = "" Then
                        itemOK = False
                    Else
                        ID_ADR = dat.Rows(0).Item("ADR_WO").ToString
                    End If
                ElseIf dat.Rows(0).Item("ID_T_QUASATOR").ToString <> "" And dat.Rows(0).Item("ID_T_GEMARKUNG").ToString <> "" Then
                    If dat.Rows(0).Item("ADR_WO").ToString = "" Then
                        itemOK = False
                    Else
                        ID_ADR = dat.Rows(0).Item("ADR_WO").ToString
                    End If
                End If

                ' The AND keeps a tile that access rights already disabled switched off.
                tiADR.Enabled = tiADR.Enabled And itemOK

                ' The WPV tile needs only a link to either table, not an address.
                itemOK = Value
                If dat.Rows(0).Item("ID_T_QUASATOR").ToString = "" And dat.Rows(0).Item("ID_T_GEMARKUNG").ToString = "" Then
                    itemOK = False
                End If

                tiWPV.Enabled = tiWPV.Enabled And itemOK
            End If
        Else
            ' Without a geo position, the ADR and WPV tiles depend only on whether the caller
            ' passed those IDs.
            If ID_ADR = "" Then
                tiADR.Enabled = False
            End If
            If ID_WPV = "" Then
                tiWPV.Enabled = False
            End If

        End If
        
    End Sub

    Private Sub tiADR_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tiADR.ItemClick
        ' If the license count is zero, message FE-GL-95 is shown with the license caption, and
        ' the form stays open so another tile can be chosen.
        If C_SharedData.Lizenz("BASIS") = 0 Then
            C_MssgBox.Meldung("FE-GL-95{" & C_SharedData.LizenzCap("BASIS") & "}", ucMssgBoxTyp.UserInfo, "", "")
            Exit Sub
        End If

        selAction = "ADR"
        Me.Close()

    End Sub

    Private Sub tiWPV_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tiWPV.ItemClick
        ' WPV is gated by the "WPF" license, while the other three tiles check "BASIS".
        If C_SharedData.Lizenz("WPF") = 0 Then
            C_MssgBox.Meldung("FE-GL-95{" & C_SharedData.LizenzCap("WPF") & "}", ucMssgBoxTyp.UserInfo, "", "")
            Exit Sub
        End If

        selAction = "WPV"
        Me.Close()

    End Sub

    Private Sub tiQuasator_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tiQuasator.ItemClick

        If C_SharedData.Lizenz("BASIS") = 0 Then
            C_MssgBox.Meldung("FE-GL-95{" & C_SharedData.LizenzCap("BASIS") & "}", ucMssgBoxTyp.UserInfo, "", "")
            Exit Sub
        End If
        selAction = "WO"
        Me.Close()
    End Sub

    Private Sub tiGemarkung_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles tiGemarkung.ItemClick
        If C_SharedData.Lizenz("BASIS") = 0 Then
            C_MssgBox.Meldung("FE-GL-95{" & C_SharedData.LizenzCap("BASIS") & "}", ucMssgBoxTyp.UserInfo, "", "")
            Exit Sub
        End If
        selAction = "GEM"
        Me.Close()
    End Sub

    Private Sub sbInfo_Click(sender As Object, e As EventArgs) Handles sbInfo.Click
        ' The About form is disposed once its Run returns.
        Dim frm As New CalneRio.F_About
        frm.BringToFront()
        frm.TopMost = True
        frm.Run()

        frm.Dispose()
    End Sub
End Class
