' Keeps a registry of editable goods-catalogue fields and drives a bulk change of them for the
' records listed in SelIDs. FillFields fills arlFields with one Object array per field: the editor
' control (or, for price categories, a caption string), a Nothing slot, a key, and a numeric ID.
' Special_ComboTypFill turns that registry into a ModuleConfig of ID/caption columns. LockFields
' uses arlUnlockFileds, which holds numeric IDs, to enable the chosen fields and lock the rest.
' The ribbon buttons clear everything, preview the statements from GenUpdSQL, or run them after a
' confirmation.
Imports LanviVo
Imports System.ComponentModel

Partial Public Class F_Warenkatalog_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Builds one column per registered field, pairing its numeric ID (element 3) with a caption
    ''' taken from the entry. The caption is ValueCaption for the ObraBex editors, Value.name for
    ''' checked-list items, the tooltip for colour pickers, the first item's Description for radio
    ''' groups, and the string itself for price entries. An entry of any other type shows an error
    ''' box and gets no column, and the loop goes on.
    ''' </summary>
    Private Function Special_ComboTypFill() As CalbeTra.ModuleConfig
        Dim mc As New CalbeTra.ModuleConfig
        mc.ModuleTag = "WAREN"

        For i As Integer = 0 To arlFields.Count - 1
            ' Matching is on the exact runtime type name, so a subclass of a listed control falls
            ' to Case Else.
            Select Case arlFields(i)(0).GetType.FullName
                Case "ObraBex.ucText", "ObraBex.ucRTF", "ObraBex.ucHelp", "ObraBex.ucDate", "ObraBex.ucCheckbox", "ObraBex.ucNumber"
                    mc.AddColumn(New CalbeTra.ModuleConfigColumn(arlFields(i)(3), arlFields(i)(0).ValueCaption))
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    mc.AddColumn(New CalbeTra.ModuleConfigColumn(arlFields(i)(3), CType(arlFields(i)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value.name))
                Case "DevExpress.XtraEditors.ColorPickEdit"
                    mc.AddColumn(New CalbeTra.ModuleConfigColumn(arlFields(i)(3), CType(arlFields(i)(0), DevExpress.XtraEditors.ColorPickEdit).ToolTip))
                Case "DevExpress.XtraEditors.RadioGroup"
                    mc.AddColumn(New CalbeTra.ModuleConfigColumn(arlFields(i)(3), arlFields(i)(0).Properties.Items(0).Description))
                Case "System.String"
                    mc.AddColumn(New CalbeTra.ModuleConfigColumn(arlFields(i)(3), arlFields(i)(0)))
                Case Else
                    MsgBox("ERROR")
            End Select
        Next

        Return mc
    End Function

    ''' <summary>
    ''' Locks every field whose key is not in arlUnlockFileds and, with bolClear, also resets its
    ''' value. unlockCells is rebuilt from scratch here, and locked price cells are emptied.
    ''' </summary>
    Private Sub LockFields(bolClear As Boolean)
        unlockCells = New ArrayList

        For i As Integer = 0 To arlFields.Count - 1
            ' A field is unlocked only when its numeric ID (element 3), not its key, appears in
            ' arlUnlockFileds; for example, 11 in that list enables uctBezeichnung.
            Dim bolLock As Boolean = arlUnlockFileds.IndexOf(arlFields(i)(3)) = -1
            ' ColorPickEdit is tested with TypeOf before the name-based Select, so it and any
            ' derived type are handled here, while the Select below needs exact type names.
            If TypeOf arlFields(i)(0) Is DevExpress.XtraEditors.ColorPickEdit Then
                With CType(arlFields(i)(0), DevExpress.XtraEditors.ColorPickEdit)
                    .Enabled = Not bolLock
                    If bolClear = True Then
                        .EditValue = Nothing
                    End If
                End With
            Else
                Select Case arlFields(i)(0).GetType.FullName
                    Case "ObraBex.ucText"
                        With CType(arlFields(i)(0), ObraBex.ucText)
                            .ValueLock = bolLock
                            If bolClear = True Then
                                .Value = ""
                            End If
                        End With
                    Case "ObraBex.ucNumber"
                        With CType(arlFields(i)(0), ObraBex.ucNumber)
                            .ValueLock = bolLock
                            If bolClear = True Then
                                .Value = ""
                            End If
                        End With
                    Case "ObraBex.ucRTF"
                        With CType(arlFields(i)(0), ObraBex.ucRTF)
                            .ValueLock = bolLock
                            If bolClear = True Then
                                .Value = ""
                            End If
                        End With
                    Case "ObraBex.ucHelp"
                        With CType(arlFields(i)(0), ObraBex.ucHelp)
                            .ValueLock = bolLock
                            If bolClear = True Then
                                .Value = ""
                            End If
                        End With
                    Case "ObraBex.ucDate"
                        With CType(arlFields(i)(0), ObraBex.ucDate)
                            .ValueLock = bolLock
                            If bolClear = True Then
                                .Value = ""
                            End If
                        End With
                    Case "ObraBex.ucCheckbox"
                        With CType(arlFields(i)(0), ObraBex.ucCheckbox)
                            .ValueLock = bolLock
                            If bolClear = True Then
                                ' The checkbox editor is cleared through ValueChecked rather than
                                ' Value.
                                .ValueChecked = False
                            End If
                        End With
                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        With CType(arlFields(i)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem)
                            .Enabled = Not bolLock
                            If bolClear = True Then
                                ' False converts to 0, which is CheckState.Unchecked.
                                .CheckState = False
                            End If
                        End With
                    Case "DevExpress.XtraEditors.RadioGroup"
                        With CType(arlFields(i)(0), DevExpress.XtraEditors.RadioGroup)
                            .Enabled = Not bolLock
                            If bolClear = True Then
                                ' Clearing selects the first option rather than leaving no
                                ' selection.
                                .SelectedIndex = 0
                            End If
                        End With
                    Case "System.String"
                        ' Price entries carry keys such as "E7" or "V7" in element 2; only the
                        ' keys of unlocked entries are collected in unlockCells.
                        If bolLock = False Then
                            unlockCells.Add(arlFields(i)(2).ToString)
                        End If

                        ' Without bolClear a price entry only contributes to unlockCells, and the
                        ' grid values stay as they are.
                        If bolClear = False Then
                            Continue For
                        End If

                        ' With bolClear every row's six price columns are nulled, whether this
                        ' entry is locked or not, so a full clear resets all price values.
                        With abgvEinhPreise
                            For j As Integer = 0 To .RowCount - 1
                                .SetRowCellValue(j, "EINKAUF_PERC", DBNull.Value)
                                .SetRowCellValue(j, "EINKAUF_ABSL", DBNull.Value)
                                .SetRowCellValue(j, "EINKAUF_WERT", DBNull.Value)
                                .SetRowCellValue(j, "VERKAUF_PERC", DBNull.Value)
                                .SetRowCellValue(j, "VERKAUF_ABSL", DBNull.Value)
                                .SetRowCellValue(j, "VERKAUF_WERT", DBNull.Value)
                            Next
                        End With
                    Case Else
                        MsgBox("ERROR")
                End Select
            End If
        Next

        ' A locked price cell keeps no value, also in a row the grid has not drawn yet.
        For j As Integer = 0 To abgvEinhPreise.RowCount - 1
            ' This pass runs after the field loop has rebuilt unlockCells, and it runs whether or
            ' not bolClear is set.
            For Each col As String In {"EINKAUF_PERC", "EINKAUF_ABSL", "EINKAUF_WERT", "VERKAUF_PERC", "VERKAUF_ABSL", "VERKAUF_WERT"}
                If Not IsEdit(j, col) Then abgvEinhPreise.SetRowCellValue(j, col, DBNull.Value)
            Next
        Next
    End Sub

    Private Sub bbiLoschenAlles_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick
        ' Clears every value and reapplies the lock state from the current arlUnlockFileds.
        LockFields(True)
    End Sub

    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick
        ' The statements from GenUpdSQL are only shown here, never executed.
        Dim arl As ArrayList = GenUpdSQL()
        Dim s As String = ""
        For i As Integer = 0 To arl.Count - 1
            ' Each statement is followed by a newline, and every one after the first is also
            ' preceded by one, so statements A and B give "A", newline, newline, "B", newline.
            s = s & IIf(s = "", "", vbNewLine) & arl(i) & vbNewLine
        Next

        ' An empty list leaves s empty, so the notice "Keine Felder." is shown instead.
        If s = "" Then s = "Keine Felder."
        LanviVo.C_MssgBox.ucMssgBox(s, LanviVo.ucMssgBoxTyp.Information, "", "")
    End Sub

    Private Sub FillFields()
        ' Each entry is {editor, Nothing, key, ID}. arlUnlockFileds and the ModuleConfig columns
        ' refer to fields by ID, so two entries with the same ID would be locked and unlocked
        ' together. Entries are appended, so calling FillFields twice registers every field twice.
        arlFields.Add(New Object() {uctKurz, Nothing, "WARENKATALOG.KURZ", 3})
        arlFields.Add(New Object() {uctLang, Nothing, "WARENKATALOG.LANG", 4})
        arlFields.Add(New Object() {uchWarenGr, Nothing, "WARENKATALOG.ID_T_WAREN_GR", 10})
        arlFields.Add(New Object() {uctBezeichnung, Nothing, "WARENKATALOG.BEZEICHNUNG", 11})
        arlFields.Add(New Object() {uchLieferant, Nothing, "WARENKATALOG.ID_ADR_LIEF", 51})
        arlFields.Add(New Object() {ucrBemerkung, Nothing, "WARENKATALOG.BEMERKUNG", 12})
        arlFields.Add(New Object() {ucrBeschreibung, Nothing, "WARENKATALOG.BESCHREIBUNG", 67})

        arlFields.Add(New Object() {uchKunde, Nothing, "WARENKATALOG.ID_ADR_KU", 68})
        arlFields.Add(New Object() {uchKostenTraeger, Nothing, "WARENKATALOG.ID_T_KLR_KOSTENTRAEGER", 50})

        arlFields.Add(New Object() {uchTaetigKeit, Nothing, "WARENKATALOG.ID_T_KLR_TAETIGKEIT", 65})
        arlFields.Add(New Object() {uchKostenArt, Nothing, "WARENKATALOG.ID_T_KLR_KOSTENART", 53})
        arlFields.Add(New Object() {uchErlosArt, Nothing, "WARENKATALOG.ID_T_KLR_ERLOSART", 55})
        arlFields.Add(New Object() {uchKontoErlos, Nothing, "WARENKATALOG.ID_T_KONTO_ERLOS", 57})
        arlFields.Add(New Object() {uchKontoAufwand, Nothing, "WARENKATALOG.ID_T_KONTO_AUFWAND", 59})

        arlFields.Add(New Object() {uccFaktura, Nothing, "WARENKATALOG.FAKTURA", 15})
        arlFields.Add(New Object() {uccUnzulassig, Nothing, "WARENKATALOG.UNZULASSIG", 16})
        arlFields.Add(New Object() {uchACLorg, Nothing, "WARENKATALOG.ID_ACL_ORG", 62})
        arlFields.Add(New Object() {uchQuasator, Nothing, "WARENKATALOG.ID_T_QUASATOR", 64})
        arlFields.Add(New Object() {uchAdrKat, Nothing, "WARENKATALOG.ID_T_KAT_ADRESS", 70})

        arlFields.Add(New Object() {uctFreitext1, Nothing, "WARENKATALOG.FREITEXT1", 34})
        arlFields.Add(New Object() {uctFreitext2, Nothing, "WARENKATALOG.FREITEXT2", 35})
        arlFields.Add(New Object() {uctFreitext3, Nothing, "WARENKATALOG.FREITEXT3", 36})
        arlFields.Add(New Object() {uctFreitext4, Nothing, "WARENKATALOG.FREITEXT4", 37})
        arlFields.Add(New Object() {uctFreitext5, Nothing, "WARENKATALOG.FREITEXT5", 38})
        arlFields.Add(New Object() {ucnFreinummer1, Nothing, "WARENKATALOG.FREINUM1", 39})
        arlFields.Add(New Object() {ucnFreinummer2, Nothing, "WARENKATALOG.FREINUM2", 40})
        arlFields.Add(New Object() {ucdFreiDatum1, Nothing, "WARENKATALOG.FREIDATUM1", 45})
        arlFields.Add(New Object() {ucdFreiDatum2, Nothing, "WARENKATALOG.FREIDATUM2", 46})
        arlFields.Add(New Object() {uccFreiBit1, Nothing, "WARENKATALOG.FREIBIT1", 41})
        arlFields.Add(New Object() {uccFreiBit2, Nothing, "WARENKATALOG.FREIBIT2", 42})
        arlFields.Add(New Object() {uccFreiBit3, Nothing, "WARENKATALOG.FREIBIT3", 43})
        arlFields.Add(New Object() {uccFreiBit4, Nothing, "WARENKATALOG.FREIBIT4", 44})


        arlFields.Add(New Object() {uchEinheit, Nothing, "WARENKATALOG.ID_T_ME", 33})
        arlFields.Add(New Object() {uchMwst, Nothing, "WARENKATALOG.ID_T_MWST", 13})

        arlFields.Add(New Object() {uccAbschlagszahlung, Nothing, "WARENKATALOG.IST_ABSCHLAGSZAHLUNG", 61})
        arlFields.Add(New Object() {uccMWST_Satz_Erzwingen, Nothing, "WARENKATALOG.IST_MWST_SATZ_ERZWINGEN", 72})
        arlFields.Add(New Object() {uchKommastellen, Nothing, "WARENKATALOG.KOMMASTELLEN", 73})
        arlFields.Add(New Object() {rgNettoBrutto, Nothing, "WARENKATALOG.IST_NETTO", 74})

        arlFields.Add(New Object() {ucGewicht_Brutto, Nothing, "WARENKATALOG.GEWICHT_BRUTTO", 47})
        arlFields.Add(New Object() {ucGewicht_Tara, Nothing, "WARENKATALOG.GEWICHT_TARA", 48})
        arlFields.Add(New Object() {ucGewicht_Netto, Nothing, "WARENKATALOG.GEWICHT_NETTO", 49})

        ' Only price categories with UNZULASSIG null or 0 are read, in LDNR order, and that order
        ' fixes the IDs the entries below receive.
        Dim tblTyp As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_PREISE.ID,T_KAT_PREISE.LANG FROM T_KAT_PREISE " & _
                                                          "WHERE ISNULL(T_KAT_PREISE.UNZULASSIG, 0) = 0 " & _
                                                          "ORDER BY LDNR")

        ' Price entries get IDs from 1001 upward, above those of the fixed fields.
        Dim n As Integer = 1000
        For i As Integer = 0 To tblTyp.Rows.Count - 1
            n = n + 1
            ' Each category yields two string entries, an "E" key and then a "V" key with the
            ' category ID. For categories 7 and 9 this gives E7 as 1001, V7 as 1002, E9 as 1003
            ' and V9 as 1004. The caption joins the ColString text 1773 or 1774 with the
            ' category's LANG name.
            arlFields.Add(New Object() {ColString.Item("1773") & " " & tblTyp.Rows(i).Item("LANG").ToString, Nothing, "E" & tblTyp.Rows(i).Item("ID").ToString, n})
            n = n + 1
            arlFields.Add(New Object() {ColString.Item("1774") & " " & tblTyp.Rows(i).Item("LANG").ToString, Nothing, "V" & tblTyp.Rows(i).Item("ID").ToString, n})
        Next

        tblTyp = Nothing
    End Sub

    Private Sub bbiAnderung_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAnderung.ItemClick
        ' The number of selected records is the count of comma-separated parts of SelIDs, so
        ' "3,8,12" gives 3, and it is passed in braces with the message code. Answering No stops
        ' before any SQL is built.
        If C_MssgBox.Meldung("SI-G1-15{" & Split(SelIDs, ",").Length & "}", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then Exit Sub

        Dim arl As ArrayList = GenUpdSQL()
        ' Statements run one by one in list order, each through C_Data.ExecuteSQL.
        For i As Integer = 0 To arl.Count - 1
            DorlaVex.C_Data.ExecuteSQL(arl(i))
        Next

        ' bolChange is set only when at least one statement ran; an empty list leaves it
        ' untouched, though the completion message still appears.
        If arl.Count > 0 Then
            bolChange = True
        End If
        C_MssgBox.Meldung("IN-G1-23{" & Split(SelIDs, ",").Length & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
    End Sub
End Class
