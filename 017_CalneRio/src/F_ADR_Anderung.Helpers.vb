' Helper routines for the address form: turning cell values into SQL literal text, checking the
' contribution grid for a repeated type, and filling editor controls from database lookups.
' FormatSQLfield converts one value, and GenINSField joins the converted values of named DataRow
' columns in the order given. The RowCountChanged handlers re-run the matching FocusedRowChanged
' handler so detail controls follow their grid. Lookup handlers build a query, open it with
' C_Position.GridHelp and copy the picked record into a control.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Builds "#RRGGBB" from the red, green and blue channels and drops alpha, e.g.
    ''' Color.FromArgb(255, 128, 0) gives "#FF8000". On an exception it returns the text "NULL", not
    ''' Nothing.
    ''' </summary>
    Private Function ColorToHEX(c As Color) As String
        Try
            Return "#" & c.R.ToString("X2") &
               c.G.ToString("X2") &
               c.B.ToString("X2")
        Catch ex As Exception
            Return "NULL"
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the type in uchBeitragTyp already occurs. When bbiNeu.Tag is not "NEW",
    ''' the edited row is in the table and matches itself, so a second match is needed. For a new
    ''' row one match is enough. Example: editing, two rows with the selected type ID makes the
    ''' counter reach 2 and returns True.
    ''' </summary>
    Private Function UniqueBeitrag() As Boolean
        Dim FlagUnique As Boolean = False
        Dim dtBeitrag As DataTable = gcBeitrag.DataSource
        Dim CounterDoubleBeitrag As Integer = 0
        For n = 0 To dtBeitrag.Rows.Count - 1
            If Not bbiNeu.Tag = "NEW" Then
                If dtBeitrag.Rows(n).Item("ID_T_BEITRAGTYP").ToString = uchBeitragTyp.ValueID Then CounterDoubleBeitrag += 1
                If CounterDoubleBeitrag > 1 Then
                    FlagUnique = True
                    Exit For
                End If
            ElseIf dtBeitrag.Rows(n).Item("ID_T_BEITRAGTYP").ToString = uchBeitragTyp.ValueID Then
                FlagUnique = True
                Exit For
            End If
        Next
        Return FlagUnique
    End Function

    ''' <summary>
    ''' Picks the literal by the value's runtime type name. Strings have single quotes doubled
    ''' ("it's" gives 'it''s'), and an empty string gives NULL. Dates are cut to dd.MM.yyyy before
    ''' conversion, so any time part is lost. Decimal commas become dots, so "3,5" gives 3.5.
    ''' Booleans give 1 or 0, DBNull gives NULL, and any type not listed also falls through to NULL.
    ''' </summary>
    Private Function FormatSQLfield(ByVal obj As Object) As String
        Dim strField As String = "NULL"
        Select Case obj.GetType().Name
            Case "String"
                strField = IIf(obj.ToString = "", "NULL", String.Format("'{0}'", Replace(obj, "'", "''")))
            Case "DateTime"
                If obj.ToString = "" Then
                    strField = "NULL"
                Else
                    strField = c_format.TransDate_toSQL(c_format.to_string(obj, "dd.MM.yyyy"))
                End If
            Case "Int32", "Int64"
                strField = IIf(obj.ToString = "", "NULL", obj)
            Case "Decimal", "Double"
                strField = IIf(obj.ToString = "", "NULL", obj.ToString.Replace(",", "."))
            Case "Boolean"
                strField = IIf(obj = True, 1, 0)
            Case "DBNull"
                strField = "NULL"
        End Select
        Return strField
    End Function

    ''' <summary>
    ''' Column names are split on commas without trimming, so "NAME,ORT" works but "NAME, ORT" looks
    ''' up a column " ORT". Example: a row with NAME "A" and ORT "B" yields 'A','B'.
    ''' </summary>
    Private Function GenINSField(ByVal strField As String, ByVal dr As System.Data.DataRow) As String
        Dim SQLField As String = ""
        Dim aField() As String = Split(strField, ",")
        For Z = 0 To aField.Length - 1
            SQLField = SQLField & IIf(SQLField = "", "", ",") & FormatSQLfield(dr.Item(aField(Z)))
        Next
        Return SQLField
    End Function

    Private Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcAdr.Click
        ' A click is ignored while the actions group is visible and saving is enabled, so the
        ' buttons are not re-enabled mid-edit.
        If rpgAktionen.Visible And bbiSpeichern.Enabled Then Exit Sub
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Gives each editor the text of its layout label as its caption.
    ''' </summary>
    Private Sub LoadBeitrageString()
        ucnFixBeitrag.ValueCaption = lcFixBeitrag.Text
        ucnFlache.ValueCaption = lcFlache.Text
        ucnWeitere.ValueCaption = lcWeitere.Text
        uccAngefangene.ValueCaption = lcAngefangene.Text
        ucnFlachenBeitrag.ValueCaption = lcFlachenBeitrag.Text
    End Sub

    Private Sub gvBeitrag_RowCountChanged(sender As Object, e As EventArgs) Handles gvBeitrag.RowCountChanged
        ' GetDataRow returns Nothing when no data row is focused, e.g. an empty grid, so the
        ' refresh is skipped. The focused-row handlers receive Nothing as event args and must not
        ' read them.
        Dim Err = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(Err) Then
            gvBeitrag_FocusedRowChanged(gvBeitrag, Nothing)
        End If
    End Sub

    Private Sub gvGebuhren_RowCountChanged(sender As Object, e As EventArgs) Handles gvGebuhren.RowCountChanged
        Dim Err = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(Err) Then
            gvGebuhren_FocusedRowChanged(gvGebuhren, Nothing)
        End If
    End Sub

    Private Sub gvZert_RowCountChanged(sender As Object, e As EventArgs) Handles gvZert.RowCountChanged
        Dim Err = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(Err) Then
            gvZert_FocusedRowChanged(gvZert, Nothing)
        End If
    End Sub

    Private Sub ucnNettoTage_DoubleClick(sender As Object, e As EventArgs) Handles ucnNettoTage.DoubleClick
        ucnNettoTage_ValuePressCtrl()
    End Sub

    Private Sub uctSymbol_ValuePressCtrl() Handles uctSymbol.ValuePressCtrl
        Const MSG_SYMBOL_SELECTION As String = "3814"
        Dim dlg As New GeoElementSymbolControl
        ' The dialog title comes from the string table by key. The dialog is disposed whether or
        ' not OK was pressed.
        If XtraDialog.Show(dlg, ColString.Item(MSG_SYMBOL_SELECTION), MessageBoxButtons.OKCancel) = DialogResult.OK Then
            uctSymbol.Value = dlg.GetSymbolType
        End If
        dlg.Dispose()
    End Sub

    Private Sub ucnNettoTage_ValuePressCtrl() Handles ucnNettoTage.ValuePressCtrl
        ' Column aliases come from localized text and editor captions inside single-quoted
        ' aliases, so their quotes are doubled. Entries flagged UNZULASSIG are left out, and the
        ' rest are ordered by LDNR.
        Dim StrSQL As String = "SELECT ID, NUMMER, LANG as '" & Replace(ColString.Item("264"), "'", "''") & "', SKONTOTAGE1 as '" & Replace(ucnSkontoTage1.ValueCaption, "'", "''") &
                               "', SKONTO1 as '" & Replace(ucnSkonto1.ValueCaption, "'", "''") & "', SKONTOTAGE2 as '" & Replace(ucnSkontoTage2.ValueCaption, "'", "''") &
                               "', SKONTO2 as '" & Replace(ucnSkonto2.ValueCaption, "'", "''") & "', NETTOTAGE as '" & Replace(ucnNettoTage.ValueCaption, "'", "''") & "'" &
                               " FROM T_NETTOTAGE" &
                               " WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "
        Dim GridID As Integer
        If C_Position.GridHelp(Me, ucnNettoTage.ValueCaption, GridID, StrSQL) Then
            ' The picked ID is kept in Tag. The record is then re-read by that ID, and only
            ' NETTOTAGE is copied, from the first returned row.
            ucnNettoTage.Tag = GridID.ToString
            Dim dtNetto As DataTable = C_Data.Table("SELECT ID, NETTOTAGE,SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2 FROM T_NETTOTAGE WHERE ID = " & GridID)
            ucnNettoTage.Value = dtNetto.Rows(0).Item("NETTOTAGE").ToString
            dtNetto = Nothing
        End If
    End Sub

    Private Sub ucnNettoTage_ValueChanged() Handles ucnNettoTage.ValueChanged
        ' Clears the stored ID whenever the value changes.
        ucnNettoTage.Tag = ""
    End Sub

    Private Sub ucnNettoTageKreditor_DoubleClick(sender As Object, e As EventArgs) Handles ucnNettoTageKreditor.DoubleClick
        ucnNettoTageKreditor_ValuePressCtrl()
    End Sub

    Private Sub ucnNettoTageKreditor_ValuePressCtrl() Handles ucnNettoTageKreditor.ValuePressCtrl
        ' The same lookup as ucnNettoTage, labelled with the creditor-side captions and writing to
        ' the creditor controls.
        Dim StrSQL As String = "SELECT ID, NUMMER, LANG as '" & Replace(ColString.Item("264"), "'", "''") & "', SKONTOTAGE1 as '" & Replace(ucnSkontoTage1Kreditor.ValueCaption, "'", "''") &
                               "', SKONTO1 as '" & Replace(ucnSkonto1Kreditor.ValueCaption, "'", "''") & "', SKONTOTAGE2 as '" & Replace(ucnSkontoTage2Kreditor.ValueCaption, "'", "''") &
                               "', SKONTO2 as '" & Replace(ucnSkonto2Kreditor.ValueCaption, "'", "''") & "', NETTOTAGE as '" & Replace(ucnNettoTageKreditor.ValueCaption, "'", "''") & "'" &
                               " FROM T_NETTOTAGE" &
                               " WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "
        Dim GridID As Integer
        If C_Position.GridHelp(Me, ucnNettoTageKreditor.ValueCaption, GridID, StrSQL) Then
            ucnNettoTageKreditor.Tag = GridID.ToString
            Dim dtNetto As DataTable = C_Data.Table("SELECT ID, NETTOTAGE,SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2 FROM T_NETTOTAGE WHERE ID = " & GridID)
            ucnNettoTageKreditor.Value = dtNetto.Rows(0).Item("NETTOTAGE").ToString
            dtNetto = Nothing
        End If
    End Sub

    Private Sub ucnNettoTageKreditor_ValueChanged() Handles ucnNettoTageKreditor.ValueChanged
        ucnNettoTageKreditor.Tag = ""
    End Sub

    Private Sub uchWahrung_ValueDataSource() Handles uchWahrung.ValueDataSource
        ' _STANDART turns a missing STANDART flag into 0. Only currencies not flagged UNZULASSIG
        ' are listed, ordered by LDNR.
        C_Comm.uchSQL(uchWahrung, "SELECT T_WAEHRUNG.ID, T_WAEHRUNG.KURZ, T_WAEHRUNG.LANG, ISNULL(T_WAEHRUNG.STANDART,0) _STANDART FROM T_WAEHRUNG WHERE ISNULL (T_WAEHRUNG.UNZULASSIG,0) = 0 ORDER BY T_WAEHRUNG.LDNR")
    End Sub

    Private Sub bbiJALVEVIAVersand_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiJALVEVIAVersand.ItemClick
        ' A leading "ADR_" is removed from the category before the prefix is added, e.g.
        ' "ADR_KUNDE" becomes "ADR_FHPVERSAND_KUNDE".
        Dim JALVEVIA_Relation As String = "ADR_FHPVERSAND_" & If(Adr_Categorie.StartsWith("ADR_"), Adr_Categorie.Substring(4), Adr_Categorie)
        Dim dtRelation As DataTable = C_Data.Table("midetor_MODELS_REL_SEL",
                                                   {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                    C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                    C_Data.ParBindNVarCh("RELATION", 70, JALVEVIA_Relation)})

        ' If no profiles are returned for this user and relation, a critical message is shown and
        ' the method ends.
        If dtRelation.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-49", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim StrIDs As String = ""
        Dim StrSQL As String = ""

        With dtRelation
            For i = 0 To .Rows.Count - 1
                ' Each profile becomes a one-row literal SELECT joined with UNION ALL, so GridHelp
                ' can list them without a table. Quotes in names are doubled.
                StrSQL = StrSQL & IIf(StrSQL = "", "", " UNION ALL ") &
                         "SELECT " & .Rows(i).Item("ID").ToString & " ID , " &
                         "'" & .Rows(i).Item("NAME").ToString.Replace("'", "''") & "' as [" & ColString.Item("221") & "] "
            Next
        End With

        If C_Position.GridHelp(Me, bbiJALVEVIAVersand.Caption, StrIDs, StrSQL) Then
            ' Prefixing "0" turns an empty selection into 0, so nothing is sent when the picker
            ' returns no ID.
            If CInt("0" & StrIDs) > 0 Then
                ' The IDs in SelIDs are embedded, with quotes doubled, in a subquery passed along
                ' with the chosen profile ID. A confirmation is shown only when the call returns
                ' True.
                If C_Adr.JalveviaVersandProfillSet(CInt("0" & StrIDs), " SELECT ID FROM Split('" & Replace(SelIDs, "'", "''") & "') ") Then
                    C_MssgBox.Meldung("IN-GL-50", ucMssgBoxTyp.Information, "", "")
                End If
            End If
        End If
    End Sub

    Private Sub uchLanguage_ValueDataSource() Handles uchLanguage.ValueDataSource
        ' The language list query comes from C_Uni.SQL_Language.
        C_Comm.uchSQL(uchLanguage, C_Uni.SQL_Language)
    End Sub
End Class
