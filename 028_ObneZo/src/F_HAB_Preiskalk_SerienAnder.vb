' Applies a bulk unit-price change to the HAB_RECH_DATA rows of the HAB records matched by a
' caller-supplied condition, limited to one address category and one HAB type. Run stores the
' header id and that condition, sets the captions and shows the dialog modally. The radio group
' picks percentage, absolute or fixed-value mode and unlocks only the matching input. On the
' series-change button, absolute and fixed modes first create missing rate rows, then one UPDATE
' sets PREIS_EINH, skipping HABs listed in #PREIS_RECH. The category and type lookups narrow each
' other through HAB_KOPF_KAT_ADRESS_HABART.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Public Class F_HAB_Preiskalk_SerienAnder

#Region "Declaration"

    ''' <summary>
    ''' Inserted verbatim after WHERE in both statements, so it must be a complete boolean SQL
    ''' condition that can refer to HAB.
    ''' </summary>
    Dim SelectedIDs As String
    Dim IdHabKopf As Integer
    ''' <summary>
    ''' Set only after the UPDATE has run, and returned by Run.
    ''' </summary>
    Dim bolChange As Boolean = False

    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "798,799,811,816,817,818,822", "")

#End Region

    ''' <summary>
    ''' Blocks at ShowDialog until the form closes; returns True only if a price update was
    ''' executed.
    ''' </summary>
    Public Function Run(ByVal pIdHabKopf As Integer, ByVal pSelIDs As String) As Boolean

        SelectedIDs = pSelIDs
        IdHabKopf = pIdHabKopf

        'Texte in Radiogruppe einfügen
        CType(Me.rgPreis.Properties.Items(0), DevExpress.XtraEditors.Controls.RadioGroupItem).Description = ColString.Item("816").ToString
        CType(Me.rgPreis.Properties.Items(1), DevExpress.XtraEditors.Controls.RadioGroupItem).Description = ColString.Item("817").ToString
        CType(Me.rgPreis.Properties.Items(2), DevExpress.XtraEditors.Controls.RadioGroupItem).Description = ColString.Item("818").ToString

        Me.Text = ColString.Item("811").ToString

        ' Beschriftung herstellen
        Call C_Loc.LoadFormStrings(Me, True)

        ' Menü anpassen
        Dim objCFA As New CalneRio.C_FormAction(Me)
        Call objCFA.InitCustomActionMenu()

        ' Formularposition
        Call C_Position.LoadFormDX(Me)

        ' ---------------------------------------------------

        Me.ShowDialog()

        Return bolChange

    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Call Me.Close()
    End Sub

    Private Sub rgPreis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rgPreis.SelectedIndexChanged
        ' Leaves only the input for the chosen mode unlocked and clears all three, so a value
        ' typed for another mode is never applied.
        Me.ucnPreisProzentual.ValueLock = (rgPreis.SelectedIndex <> 0)
        Me.ucnPreisAbsolut.ValueLock = (rgPreis.SelectedIndex <> 1)
        Me.ucnPreisFixwert.ValueLock = (rgPreis.SelectedIndex <> 2)
        Me.ucnPreisProzentual.Value = ""
        Me.ucnPreisAbsolut.Value = ""
        Me.ucnPreisFixwert.Value = ""
    End Sub

    Private Sub bbiSerienAnderung_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienanderung.ItemClick


        ' Nothing happens unless the required-field check on gcFilter passes.
        If C_Layout.RequiredCheckDX("", Me.gcFilter) = True Then
            Dim sqlstring As String = ""
            Dim sqlstring_preis_rech As String = ""

            ' Absolute and fixed modes first create a rate row for each matching HAB that has none
            ' for the category, so the later INNER JOIN update reaches it. Percentage mode skips
            ' this because a missing or zero price stays 0.
            Select Case rgPreis.SelectedIndex
                Case 1, 2
                    ' The two anti-joins insert a row only where neither an existing rate row nor
                    ' a #PREIS_RECH entry is found.
                    sqlstring_preis_rech = "INSERT INTO HAB_RECH_DATA" &
                    " (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG)" & Chr(13) & Chr(10) &
                    "SELECT HAB.ID," & Me.uchKategorie.ValueID & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User &
                    " FROM HAB LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND" &
                    " HAB_RECH_DATA.ID_T_KAT_ADRESS = " & Me.uchKategorie.ValueID &
                    " LEFT JOIN #PREIS_RECH R ON R.ID_HAB = HAB.ID AND R.ID_T_KAT_ADRESS = " & Me.uchKategorie.ValueID &
                    " WHERE " & Me.SelectedIDs & " AND R.ID_HAB IS NULL AND HAB_RECH_DATA.ID_HAB IS NULL" &
                    " AND HAB.ID_T_HABART = " & Me.uchHabart.ValueID
                    Call C_Data.ExecuteSQL(sqlstring_preis_rech)
            End Select

            Select Case rgPreis.SelectedIndex
                Case 0 'Prozentuale Preisänderung
                    ' Example: price 10.00 and input "5,5" become 10 + 10 * (5.5) / 100 = 10.55. A
                    ' null or 0 price stays 0, and results are clamped to ±99999999.99.
                    If ucnPreisProzentual.Value <> "" Then
                        sqlstring =
                        "HAB_RECH_DATA.PREIS_EINH = " &
                        "(CASE" &
                            " WHEN ISNULL(HAB_RECH_DATA.PREIS_EINH,0) = 0" &
                            " THEN 0" &
                            " WHEN HAB_RECH_DATA.PREIS_EINH + HAB_RECH_DATA.PREIS_EINH * " &
                            "(" & ucnPreisProzentual.Value.Replace(",", ".") & ")/ 100 >" &
                            " 99999999.99 THEN 99999999.99" &
                            " WHEN HAB_RECH_DATA.PREIS_EINH + HAB_RECH_DATA.PREIS_EINH * " &
                            "(" & ucnPreisProzentual.Value.Replace(",", ".") & ")/ 100 <" &
                            " -99999999.99 THEN -99999999.99" &
                            " ELSE HAB_RECH_DATA.PREIS_EINH + HAB_RECH_DATA.PREIS_EINH * " &
                            "(" & ucnPreisProzentual.Value.Replace(",", ".") & ")/ 100" &
                        " END)"
                    End If

                Case 1 'Absolute Preisänderung
                    ' A null price counts as 0, so null with input "-3" becomes -3. The result is
                    ' clamped to the same ±99999999.99 range.
                    If ucnPreisAbsolut.Value <> "" Then
                        sqlstring =
                        "HAB_RECH_DATA.PREIS_EINH = " &
                        " (CASE" &
                            " WHEN ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + " & ucnPreisAbsolut.Value.Replace(",", ".") & " >" &
                            " 99999999.99 THEN 99999999.99" &
                            " WHEN ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + (" & ucnPreisAbsolut.Value.Replace(",", ".") & ") <" &
                            " -99999999.99 THEN -99999999.99" &
                            " ELSE ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + (" & ucnPreisAbsolut.Value.Replace(",", ".") & ")" &
                        " END)"
                    End If

                Case 2 'Fixwert
                    ' Fixed mode always builds an assignment, and an empty input sets the price to
                    ' 0.
                    sqlstring = "HAB_RECH_DATA.PREIS_EINH = " & IIf(ucnPreisFixwert.Value = "", "0", ucnPreisFixwert.Value).ToString.Replace(",", ".")

            End Select


            If sqlstring <> "" Then

                ' The INNER JOIN limits the update to existing rows for the chosen category. HABs
                ' in #PREIS_RECH are excluded, just as they are in the insert.
                sqlstring = "UPDATE HAB_RECH_DATA SET " & sqlstring & " FROM " & "HAB_RECH_DATA INNER JOIN HAB ON" &
                " HAB.ID = HAB_RECH_DATA.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & Me.uchKategorie.ValueID &
                " LEFT JOIN #PREIS_RECH R ON R.ID_HAB = HAB.ID AND R.ID_T_KAT_ADRESS = " & Me.uchKategorie.ValueID &
                " WHERE " & Me.SelectedIDs & " AND R.ID_HAB IS NULL" &
                " AND HAB.ID_T_HABART = " & Me.uchHabart.ValueID

                Call C_Data.ExecuteSQL(sqlstring)

                bolChange = True
                C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")

                Me.Close()
            Else
                ' Reached when the percentage or absolute input is empty. Focus then moves to that
                ' input.
                C_MssgBox.Meldung("FE-GL-36", ucMssgBoxTyp.Critical, "", "")
                Select Case rgPreis.SelectedIndex
                    Case 0
                        Me.ucnPreisProzentual.Focus()
                    Case 1
                        Me.ucnPreisAbsolut.Focus()
                    Case 2
                        Me.ucnPreisFixwert.Focus()
                End Select

            End If

        End If

    End Sub

    Private Sub F_Vertrag_SerienAnderung_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saves the form position on every close, which pairs with LoadFormDX in Run.
        Call C_Position.SaveFormDX(Me)
    End Sub

    ' **************************************************************
    ' *** AdrKat / Habart -----------------------------------------
    ' **************************************************************

    Private Sub uchHabart_ValueChanged() Handles uchHabart.ValueChanged
        ' The category list depends on the chosen type, so the current category is checked again.
        Call Me.uchKategorie.ValueCheck()
    End Sub

    Private Sub uchHabart_ValueDataSource() Handles uchHabart.ValueDataSource
        Dim sqlstring As String
        ' Offers only types linked to the header. Once a category is chosen, only types combined
        ' with that category are offered.
        sqlstring =
            "SELECT ID,LANG FROM T_HABART WHERE ID IN (SELECT ID_T_HABART FROM HAB_KOPF_KAT_ADRESS_HABART WHERE ID_HAB_KOPF = " & Me.IdHabKopf _
            & IIf(Me.uchKategorie.ValueID = "", "", " AND ID_T_KAT_ADRESS = " & Me.uchKategorie.ValueID) _
            & ")" _
            & " ORDER BY LDNR"
        Call C_Comm.uchSQL(Me.uchHabart, sqlstring)
    End Sub

    Private Sub uchAdrKat_ValueDataSource() Handles uchKategorie.ValueDataSource
        Dim sqlstring As String
        sqlstring =
            "SELECT ID,LANG FROM T_KAT_ADRESS WHERE ID IN (SELECT ID_T_KAT_ADRESS FROM HAB_KOPF_KAT_ADRESS_HABART WHERE ID_HAB_KOPF = " & Me.IdHabKopf _
            & IIf(Me.uchHabart.ValueID = "", "", " AND ID_T_HABART = " & Me.uchHabart.ValueID) _
            & ")" _
            & " ORDER BY LDNR"
        Call C_Comm.uchSQL(Me.uchKategorie, sqlstring)
    End Sub

    Private Sub uchAdrKat_ValueChanged() Handles uchKategorie.ValueChanged
        ' Mirrors the type handler: the type list depends on the category, so the current type is
        ' checked again.
        Call Me.uchHabart.ValueCheck()
    End Sub

End Class
