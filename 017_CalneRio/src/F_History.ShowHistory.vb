' Builds a field-by-field change log for one record of T_KAT_ADRESS and shows it in the gvZeile
' grid, along with ribbon handlers for export, print preview, closing and filter panel colouring.
' ShowHistory reads the current record and all of its snapshots in T_KAT_ADRESS_HISTORY using the
' same localized column list. It walks the snapshots from newest to oldest, compares each one to
' the next newer state, and writes one row per changed column into a local DataTable bound to
' gcZeile. The export and preview handlers work on whatever gcZeile holds, so they only have
' content after ShowHistory has bound it.
Imports DorlaVex.C_Data
Imports LanreTo
Imports LanviVo.C_SharedData
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports LanviVo.ucMssgBoxTyp
Imports JalviVia.C_GridDX
Imports WfpLocCore.C_Loc


Partial Public Class F_History
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pCode picks the source table and pId the record. Only "T_KAT_ADRESS" is handled; any other
    ''' code leaves strSelect empty, so the grid is never bound.
    ''' </summary>
    Private Sub ShowHistory(ByVal pCode As String, ByVal pId As Integer)

        Dim strSelect As String = ""
        ' Caption keys for the output grid columns. They are repeated in every LoadColString call,
        ' because each call replaces loc as a whole.
        Dim strColumns = "61,3166,3167,3168,3169,3170"

        'Standard mind. columns
        Dim loc = LoadColString(1, strColumns, "")
        ' dt becomes the change log shown in the grid, and dtData holds the current record that
        ' the newest snapshot is compared against.
        Dim dt = New DataTable
        Dim dtData = New DataTable

        dt.Columns.Add(New DataColumn("DATUM", GetType(DateTime)))
        dt.Columns.Add(New DataColumn("UHR", GetType(DateTime)))
        dt.Columns.Add(New DataColumn("NUMMER", GetType(String)))
        dt.Columns.Add(New DataColumn("USERS", GetType(String)))
        ' COL receives the localized alias of the changed column, not its database name, because
        ' both queries alias every column with its caption.
        dt.Columns.Add(New DataColumn("COL", GetType(String)))
        dt.Columns.Add(New DataColumn("OLD", GetType(String)))
        dt.Columns.Add(New DataColumn("NEU", GetType(String)))

        Select Case pCode

            Case "T_KAT_ADRESS"
                ' Reloads loc with the table-specific caption keys appended to strColumns, so the
                ' grid captions used below are still found.
                loc = LoadColString(1, strColumns & ",230,73,263,264,265,71,165,268,237,269,270,1241,1242,1243,431,1246,1247,1248,1250,1251,1252,1253,1419,1832,2668,1249,2913", "")
                ' Caption is loc("230") plus LANG, or KURZ when LANG is null. Rows(0) needs the
                ' record to exist. "0" & pId turns pId 12 into "ID =012", which the database reads
                ' as 12.
                gvZeile.ViewCaption = loc("230") & " " & Table("SELECT ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) NAME FROM T_KAT_ADRESS WHERE ID =0" & pId).Rows(0).Item("NAME").ToString

        End Select

        Select Case pCode
            Case "T_KAT_ADRESS"

                ' String.Format puts "T_KAT_ADRESS" into each {0}, and each column gets its
                ' localized caption as a bracketed alias. The history query repeats this list for
                ' T_KAT_ADRESS_HISTORY, and both lists must keep the same columns in the same
                ' order or the loop compares unrelated values.
                Dim tSetFormat = String.Format(" ,{0}.NUMMER  [" & loc("73") & "]" &
                                                " ,{0}.KURZ [" & loc("263") & "]" &
                                                " ,{0}.LANG [" & loc("264") & "]" &
                                                " ,{0}.LDNR [" & loc("265") & "]" &
                                                " ,{0}.STANDART [" & loc("71") & "]" &
                                                " ,{0}.TYP [" & loc("268") & "]" &
                                                " ,{0}.UNZULASSIG [" & loc("165") & "]" &
                                                " ,T_STEUERART.LANG [" & loc("237") & "]" &
                                                " ,{0}.IST_AUSGANGSRECHNUNG [" & loc("269") & "]" &
                                                " ,{0}.IST_BEARBEITBAR [" & loc("270") & "]" &
                                                " ,{0}.IST_RECHNUNG [" & loc("1241") & "]" &
                                                " ,{0}.BEZEICHNUNG_RECH [" & loc("1242") & "]" &
                                                " ,{0}.BEZEICHNUNG_VERTRAG [" & loc("1249") & "]" &
                                                " ,{0}.UPD_RECH_KUNDE [" & loc("1246") & "]" &
                                                " ,{0}.UPD_RECH_PREIS [" & loc("1247") & "]" &
                                                " ,{0}.UPD_RECH_MWST [" & loc("1248") & "]" &
                                                " ,{0}.IST_WALDBESITZER [" & loc("1250") & "]" &
                                                " ,{0}.ADR_NUMMER_VON [" & loc("1252") & "]" &
                                                " ,{0}.ADR_NUMMER_BIS [" & loc("1253") & "]" &
                                                " ,{0}.BEZEICHNUNG_ANGEBOT [" & loc("1243") & "]" &
                                                " ,{0}.IST_LIEFERANT [" & loc("1251") & "]" &
                                                " ,T_HABART.LANG [" & loc("431") & "]" &
                                                " ,{0}.TEMPLATE_PATH_STANDART [" & loc("1419") & "]" &
                                                " ,{0}.TEMPLATE_PATH_LIEFER_REP_STANDART [" & loc("1832") & "]" &
                                                " ,{0}.IST_VERTRAG_PREIS_SONSTIGE [" & loc("2668") & "]" &
                                                " ,{0}.LANG [" & loc("2913") & "]", "T_KAT_ADRESS")


                ' ID is selected twice so the compared columns start at index 2, matching the
                ' history query where HISTORYDATUM and USERSLANG take indexes 0 and 1; the loop's
                ' j = 2 start depends on this.
                strSelect = " SELECT T_KAT_ADRESS.ID ,T_KAT_ADRESS.ID  " + tSetFormat &
                            " FROM T_KAT_ADRESS  " &
                            " LEFT JOIN T_STEUERART ON T_STEUERART.ID = T_KAT_ADRESS.ID_T_STEUERART " &
                            " LEFT JOIN T_HABART ON T_HABART.ID = T_KAT_ADRESS.ID_T_HABART " &
                            " LEFT JOIN T_KAT_ADRESS_ELD ON T_KAT_ADRESS_ELD.ID = T_KAT_ADRESS.ID_T_KAT_ADRESS_ELD " &
                            " WHERE T_KAT_ADRESS.ID = 0" & pId

                ' dtData is expected to hold one row; its Rows(0) is read as the newest state as
                ' soon as any history row exists.
                dtData = Table(strSelect)

                'Daten muessen schon in der Tabelle drin sein
                strSelect = " SELECT HISTORY.DATUM AS HISTORYDATUM, " &
                                 " ISNULL(USERS.LANG,USERS.KURZ) AS USERSLANG" & String.Format(" ,{0}.NUMMER  [" & loc("73") & "]" &
                                                " ,{0}.KURZ [" & loc("263") & "]" &
                                                " ,{0}.LANG [" & loc("264") & "]" &
                                                " ,{0}.LDNR [" & loc("265") & "]" &
                                                " ,{0}.STANDART [" & loc("71") & "]" &
                                                " ,{0}.TYP [" & loc("268") & "]" &
                                                " ,{0}.UNZULASSIG [" & loc("165") & "]" &
                                                " ,T_STEUERART.LANG [" & loc("237") & "]" &
                                                " ,{0}.IST_AUSGANGSRECHNUNG [" & loc("269") & "]" &
                                                " ,{0}.IST_BEARBEITBAR [" & loc("270") & "]" &
                                                " ,{0}.IST_RECHNUNG [" & loc("1241") & "]" &
                                                " ,{0}.BEZEICHNUNG_RECH [" & loc("1242") & "]" &
                                                " ,{0}.BEZEICHNUNG_VERTRAG [" & loc("1249") & "]" &
                                                " ,{0}.UPD_RECH_KUNDE [" & loc("1246") & "]" &
                                                " ,{0}.UPD_RECH_PREIS [" & loc("1247") & "]" &
                                                " ,{0}.UPD_RECH_MWST [" & loc("1248") & "]" &
                                                " ,{0}.IST_WALDBESITZER [" & loc("1250") & "]" &
                                                " ,{0}.ADR_NUMMER_VON [" & loc("1252") & "]" &
                                                " ,{0}.ADR_NUMMER_BIS [" & loc("1253") & "]" &
                                                " ,{0}.BEZEICHNUNG_ANGEBOT [" & loc("1243") & "]" &
                                                " ,{0}.IST_LIEFERANT [" & loc("1251") & "]" &
                                                " ,T_HABART.LANG [" & loc("431") & "]" &
                                                " ,{0}.TEMPLATE_PATH_STANDART [" & loc("1419") & "]" &
                                                " ,{0}.TEMPLATE_PATH_LIEFER_REP_STANDART [" & loc("1832") & "]" &
                                                " ,{0}.IST_VERTRAG_PREIS_SONSTIGE [" & loc("2668") & "]" &
                                                " ,{0}.LANG [" & loc("2913") & "]", "T_KAT_ADRESS_HISTORY") &
                                 " FROM T_KAT_ADRESS_HISTORY" &
                                 " LEFT JOIN T_STEUERART ON T_STEUERART.ID = T_KAT_ADRESS_HISTORY.ID_T_STEUERART " &
                                 " LEFT JOIN T_HABART ON T_HABART.ID = T_KAT_ADRESS_HISTORY.ID_T_HABART " &
                                 " LEFT JOIN T_KAT_ADRESS_ELD ON T_KAT_ADRESS_ELD.ID = T_KAT_ADRESS_HISTORY.ID_T_KAT_ADRESS_ELD " &
                                 " LEFT JOIN HISTORY ON HISTORY.ID = T_KAT_ADRESS_HISTORY.ID_HISTORY" &
                                 " LEFT JOIN USERS ON USERS.ID = HISTORY.ID_USERS" &
                                 " WHERE T_KAT_ADRESS_HISTORY.ID_T_KAT_ADRESS_ORIG = 0" & pId & " ORDER BY HISTORYDATUM DESC, HISTORY.ID DESC"

        End Select

        ' strSelect is non-empty only for a handled pCode. The history rows come newest first, and
        ' HISTORY.ID DESC orders snapshots that share a timestamp.
        If strSelect <> "" Then
            'Data
            Dim dTable = Table(strSelect)
            ' Because of that order, row i-1 holds the state directly after snapshot i, and the
            ' current record follows row 0.
            For i = 0 To dTable.Rows.Count - 1
                For j = 2 To dTable.Columns.Count - 1
                    Dim strNummer = ""
                    Dim strOld = ""

                    ' For example, with current KURZ "B" and snapshots (newest first) "A", "A": i
                    ' = 0 compares "A" with "B" and logs OLD "A", NEU "B"; i = 1 compares "A" with
                    ' row 0's "A" and logs nothing.
                    If i = 0 Then
                        strOld = Trim(dtData.Rows(0).Item(j).ToString)
                    Else
                        strOld = Trim(dTable.Rows(i - 1).Item(j).ToString)
                    End If

                    ' Comparison is on trimmed text, so DBNull and an empty string count as equal,
                    ' and so do values that differ only by surrounding spaces.
                    If dTable.Rows(i).Item(j).ToString.Trim = strOld Then
                        'Nothing
                    Else

                        ' The snapshot's value goes into OLD and the newer state (strOld) into
                        ' NEU. DATUM and UHR both get HISTORYDATUM and are told apart only by the
                        ' grid formats set below. A snapshot with N changed columns adds N rows.
                        dt.Rows.Add(dTable.Rows(i).Item("HISTORYDATUM"), dTable.Rows(i).Item("HISTORYDATUM"), IIf(strNummer = "", DBNull.Value, strNummer), dTable.Rows(i).Item("USERSLANG").ToString, dTable.Columns(j).ColumnName, dTable.Rows(i).Item(j).ToString.Trim, strOld)

                    End If

                Next
            Next

            dTable = Nothing

            ' Bound only after dt is filled. The grid builds its columns from dt's seven columns,
            ' which the loop below then captions.
            gcZeile.DataSource = dt

            With gvZeile
                ' Listed fields get captions from loc; every other column, including NUMMER, is
                ' hidden.
                For j = 0 To .Columns.Count - 1
                    Select Case .Columns.Item(j).FieldName
                        Case "DATUM"
                            .Columns(j).Caption = loc("3167")
                            gvColumnFormat(.Columns(j), "dd.MM.yyyy")
                        Case "UHR"
                            .Columns(j).Caption = loc("3166")
                            ' Same value as DATUM; only this display format shows the time part.
                            gvColumnFormat(.Columns(j), "hh:mi:ss")

                        Case "USERS"
                            .Columns(j).Caption = loc("61")
                        Case "COL"
                            .Columns(j).Caption = loc("3168")

                        Case "OLD"
                            .Columns(j).Caption = loc("3169")

                        Case "NEU"
                            .Columns(j).Caption = loc("3170")

                        Case Else
                            .Columns(j).Visible = False
                    End Select
                Next

            End With


        End If


    End Sub

    Private Sub F_History_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' LoadFormDX runs once the form is first displayed.
        Call LoadFormDX(Me)

    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick
        Dim strTempPath As String

        ' Removes one trailing backslash, so "Temp\" becomes "Temp" before the path is checked and
        ' passed on.
        strTempPath = PathPrintTemp
        If strTempPath <> "" And Microsoft.VisualBasic.Right(strTempPath, 1) = "\" Then
            strTempPath = Microsoft.VisualBasic.Left(strTempPath, Len(strTempPath) - 1)
        End If

        ' A missing directory raises message FE-GL-47 with the path in braces and stops without
        ' exporting.
        If IO.Directory.Exists(strTempPath) = False Then
            Meldung("FE-GL-47{" & strTempPath & "}", LanviVo.ucMssgBoxTyp.WfpError, "", "")
            Exit Sub
        End If

        ' One handler serves all seven export buttons; e.Item tells ExportTo which format to
        ' write. The file name joins "Export_", the current time to the second and ID_User.
        JalviVia.C_PrintXtra.ExportTo(gcZeile, gvZeile, e.Item, strTempPath, "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss") & "_" & ID_User)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews gcZeile with the form title as heading; the value 1 is passed to DruckPreview
        ' as is.
        JalviVia.C_PrintXtra.DruckPreview(gcZeile, Me.Text, 1)
    End Sub


    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the current cursor position when the group's caption button is
        ' clicked.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closes the form from the ribbon.
        Me.Close()
    End Sub

    Private Sub gvZeile_CustomDrawFilterPanel(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs) Handles gvZeile.CustomDrawFilterPanel
        ' Filter panel text takes the warning colour of the active skin, so it changes along with
        ' the skin.
        e.Appearance.ForeColor = DevExpress.Skins.CommonColors.GetWarningColor(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel)
    End Sub

End Class
