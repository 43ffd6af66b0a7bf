' Keeps four comma-separated code filter fields in step with their lookup tables, and manages a
' from/to length pair, a free selection and a generated description. Each code field follows one
' pattern. A Ctrl key press turns the typed codes into an ID list, opens
' LanviVo.C_Position.GridHelp in multiselect mode with that list as the preselection, and writes
' the chosen rows back as codes. For uctHolzsorte, uctGkl and uctStkl, a value change also drops
' duplicate entries and entries not found among permitted table rows. The two length fields make
' each other required when filled, and the to-label turns bold while a required to-value is empty.
Imports DevExpress.CodeParser
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraPrinting.Native
Imports System.Linq
Imports JalviVia.C_CtrlCommDx
Imports CalbeTra.C_ProgErr

Partial Public Class ucVertragMengen_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Looks up each typed code by trimmed, upper-cased KURZ to build the preselection. For
    ''' example, "FI, KI" splits into "FI" and " KI", both match, and the list becomes something
    ''' like "3,7". After GridHelp returns True, strIDListe is treated as the selected ID set, and
    ''' the field is rebuilt from it.
    ''' </summary>
    Private Sub uctHa_ValuePressCtrl() Handles uctHolzart.ValuePressCtrl
        Dim strTable As String = "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " _
                               & " FROM T_HOLZART" _
                               & " WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0" _
                               & " ORDER BY" _
                               & " T_HOLZART.LDNR"

        Dim strTmp1() As String
        Dim i As Integer

        Dim dt As DataTable
        Dim strIDListe As String = ""

        ' An empty field leaves strIDListe as "", so the dialog opens with nothing preselected.
        ' Codes without a matching row are skipped silently.
        If uctHolzart.Value <> "" Then
            strTmp1 = Split(uctHolzart.Value, ",")
            For i = 0 To UBound(strTmp1)
                dt = DorlaVex.C_Data.Table("SELECT ID FROM T_HOLZART WHERE UPPER(KURZ) = '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    ' The comma goes in only between IDs, so the list never starts or ends with a
                    ' separator.
                    strIDListe &= IIf(strIDListe = "", "", ",") & dt.Rows(0).Item("ID")
                End If
                dt = Nothing
            Next
        End If

        ' GridHelpMultiselect is shared state on C_Position. It is switched on only around this
        ' dialog call and reset afterwards whatever the dialog returns, so other GridHelp callers
        ' keep single selection.
        LanviVo.C_Position.GridHelpMultiselect = True
        If LanviVo.C_Position.GridHelp(Me.ParentForm, uctHolzart.ValueCaption, strIDListe, strTable) = True Then
            ' The field is rebuilt in KURZ order, not in the order the rows were picked. The last
            ' row gets no ", ", so rows A, B, C give "A, B, C".
            strTable = "SELECT KURZ FROM T_HOLZART WHERE ID IN ( " & strIDListe & ") ORDER BY KURZ"
            uctHolzart.Value = ""
            dt = DorlaVex.C_Data.Table(strTable)
            For i = 0 To dt.Rows.Count - 1
                uctHolzart.Value &= dt.Rows(i).Item("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            ' Focus first, then DoEvents, so the focus change is processed before the simulated
            ' Enter key is sent. The field therefore handles Enter with its new value.
            uctHolzart.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        LanviVo.C_Position.GridHelpMultiselect = False
    End Sub
    ''' <summary>
    ''' Normalises the field in two passes. First, later duplicates are blanked by pairwise
    ''' comparison. Then each remaining code is looked up among permitted rows (UNZULASSIG null or
    ''' 0) and rewritten in the table's own KURZ spelling, joined with ", ". For example, "ab, AB
    ''' ,x" blanks " AB " as a duplicate of "ab"; if "x" has no permitted row, the result is just
    ''' the stored KURZ for AB. An empty field is left untouched.
    ''' </summary>
    Private Sub uctHs_ValueChanged() Handles uctHolzsorte.ValueChanged
        If uctHolzsorte.Value <> "" Then
            Dim strTmp As String = ""
            Dim strTmp1() As String
            Dim i, j As Integer
            Dim dt As DataTable

            strTmp1 = Split(uctHolzsorte.Value, ",")                            'Doppelte Holzsorten entfernen
            For i = 0 To UBound(strTmp1) - 1
                For j = i + 1 To UBound(strTmp1)
                    ' Skips blanks, whether they came from the input (e.g. "A,,B") or were blanked
                    ' as duplicates in an earlier step.
                    If strTmp1(i) = "" Or strTmp1(j) = "" Then Continue For
                    ' Compares with the same escaping, upper-casing and trimming as the lookup
                    ' query, so "a" and " A" count as the same code.
                    If UCase(strTmp1(i).Replace("'", "''").Trim) = UCase(strTmp1(j).Replace("'", "''").Trim) Then strTmp1(j) = ""
                Next
            Next

            For i = 0 To UBound(strTmp1)                                        'Holzsorten zusammenstellen
                If strTmp1(i) = "" Then Continue For
                dt = DorlaVex.C_Data.Table("SELECT KURZ FROM T_HOLZSORTE WHERE UPPER(KURZ) = " _
                                                & " '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'" _
                                                & " AND ISNULL(UNZULASSIG,0)=0")
                If dt.Rows.Count > 0 Then
                    ' Uses the database value, not the typed text, so case and spacing come out in
                    ' the stored form.
                    strTmp = strTmp & IIf(strTmp = "", "", ", ") & dt.Rows(0).Item("KURZ")
                End If
                dt = Nothing
            Next
            ' The rebuilt string is already deduplicated and valid, so normalising it again gives
            ' the same text.
            uctHolzsorte.Value = strTmp
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the uctHolzart Ctrl handler, but against T_HOLZSORTE.
    ''' </summary>
    Private Sub uctHs_ValuePressCtrl() Handles uctHolzsorte.ValuePressCtrl
        Dim strTable As String = "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " _
                               & " FROM T_HOLZSORTE" _
                               & " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0" _
                               & " ORDER BY" _
                               & " T_HOLZSORTE.LDNR"

        Dim strTmp1() As String
        Dim i As Integer

        Dim dt As DataTable
        Dim strIDListe As String = ""

        If uctHolzsorte.Value <> "" Then
            strTmp1 = Split(uctHolzsorte.Value, ",")
            For i = 0 To UBound(strTmp1)
                dt = DorlaVex.C_Data.Table("SELECT ID FROM T_HOLZSORTE WHERE UPPER(KURZ) = '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    strIDListe = strIDListe & IIf(strIDListe = "", "", ",") & dt.Rows(0).Item("ID")
                End If
                dt = Nothing
            Next
        End If

        LanviVo.C_Position.GridHelpMultiselect = True
        If LanviVo.C_Position.GridHelp(Me.ParentForm, uctHolzsorte.ValueCaption, strIDListe, strTable) = True Then
            ' The read-back is ordered by LDNR, the same order the dialog lists rows in, rather
            ' than alphabetically.
            strTable = "SELECT KURZ FROM T_HOLZSORTE WHERE ID IN ( " & strIDListe & ") ORDER BY LDNR"
            uctHolzsorte.Value = ""
            dt = DorlaVex.C_Data.Table(strTable)
            For i = 0 To dt.Rows.Count - 1
                uctHolzsorte.Value = uctHolzsorte.Value & dt.Rows(i).Item("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            uctHolzsorte.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        LanviVo.C_Position.GridHelpMultiselect = False
    End Sub
    ''' <summary>
    ''' Same two-pass normalisation as uctHs_ValueChanged, applied to T_GKL.
    ''' </summary>
    Private Sub uctGKL_ValueChanged() Handles uctGkl.ValueChanged
        If uctGkl.Value <> "" Then
            Dim strTmp As String = ""
            Dim strTmp1() As String
            Dim i, j As Integer
            Dim dt As DataTable

            strTmp1 = Split(uctGkl.Value, ",")                            'Doppelte GKL's entfernen
            For i = 0 To UBound(strTmp1) - 1
                For j = i + 1 To UBound(strTmp1)
                    If strTmp1(i) = "" Or strTmp1(j) = "" Then Continue For
                    If UCase(strTmp1(i).Replace("'", "''").Trim) = UCase(strTmp1(j).Replace("'", "''").Trim) Then strTmp1(j) = ""
                Next
            Next

            For i = 0 To UBound(strTmp1)                                  'GKL's zusammenstellen
                If strTmp1(i) = "" Then Continue For
                dt = DorlaVex.C_Data.Table("SELECT KURZ FROM T_GKL WHERE UPPER(KURZ) = " _
                                                & " '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'" _
                                                & " AND ISNULL(UNZULASSIG,0)=0")
                If dt.Rows.Count > 0 Then
                    strTmp = strTmp & IIf(strTmp = "", "", ", ") & dt.Rows(0).Item("KURZ")
                End If
                dt = Nothing
            Next
            uctGkl.Value = strTmp
        End If
    End Sub
    ''' <summary>
    ''' Same Ctrl-press flow as the other code fields, against T_GKL.
    ''' </summary>
    Private Sub uctGKL_ValuePressCtrl() Handles uctGkl.ValuePressCtrl
        Dim strTable As String = "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " _
                               & " FROM T_GKL" _
                               & " WHERE ISNULL(T_GKL.UNZULASSIG,0)=0" _
                               & " ORDER BY" _
                               & " T_GKL.LDNR"

        Dim strTmp1() As String
        Dim i As Integer

        Dim dt As DataTable
        Dim strIDListe As String = ""

        If uctGkl.Value <> "" Then
            strTmp1 = Split(uctGkl.Value, ",")
            For i = 0 To UBound(strTmp1)
                dt = DorlaVex.C_Data.Table("SELECT ID FROM T_GKL WHERE UPPER(KURZ) = '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    strIDListe = strIDListe & IIf(strIDListe = "", "", ",") & dt.Rows(0).Item("ID")
                End If
                dt = Nothing
            Next
        End If

        LanviVo.C_Position.GridHelpMultiselect = True
        If LanviVo.C_Position.GridHelp(Me.ParentForm, uctGkl.ValueCaption, strIDListe, strTable) = True Then
            ' This query has no ORDER BY, so the rebuilt codes follow whatever row order the
            ' database returns.
            strTable = "SELECT KURZ FROM T_GKL WHERE ID IN ( " & strIDListe & ") "
            uctGkl.Value = ""
            dt = DorlaVex.C_Data.Table(strTable)
            For i = 0 To dt.Rows.Count - 1
                uctGkl.Value = uctGkl.Value & dt.Rows(i).Item("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            uctGkl.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        LanviVo.C_Position.GridHelpMultiselect = False
    End Sub
    ''' <summary>
    ''' Same two-pass normalisation as uctHs_ValueChanged, applied to T_STKL.
    ''' </summary>
    Private Sub uctStkl_ValueChanged() Handles uctStkl.ValueChanged
        If uctStkl.Value <> "" Then
            Dim strTmp As String = ""
            Dim strTmp1() As String
            Dim i, j As Integer
            Dim dt As DataTable

            strTmp1 = Split(uctStkl.Value, ",")                            'Doppelte STKL's entfernen
            For i = 0 To UBound(strTmp1) - 1
                For j = i + 1 To UBound(strTmp1)
                    If strTmp1(i) = "" Or strTmp1(j) = "" Then Continue For
                    If UCase(strTmp1(i).Replace("'", "''").Trim) = UCase(strTmp1(j).Replace("'", "''").Trim) Then strTmp1(j) = ""
                Next
            Next

            For i = 0 To UBound(strTmp1)                                  'STKL's zusammenstellen
                If strTmp1(i) = "" Then Continue For
                dt = DorlaVex.C_Data.Table("SELECT KURZ FROM T_STKL WHERE UPPER(KURZ) = " _
                                                & " '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'" _
                                                & " AND ISNULL(UNZULASSIG,0)=0")
                If dt.Rows.Count > 0 Then
                    strTmp = strTmp & IIf(strTmp = "", "", ", ") & dt.Rows(0).Item("KURZ")
                End If
                dt = Nothing
            Next
            uctStkl.Value = strTmp
        End If
    End Sub
    ''' <summary>
    ''' Same Ctrl-press flow as the other code fields, against T_STKL. Its read-back is sorted by
    ''' KURZ.
    ''' </summary>
    Private Sub uctStkl_ValuePressCtrl() Handles uctStkl.ValuePressCtrl
        Dim strTable As String = "SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG " _
                               & " FROM T_STKL" _
                               & " WHERE ISNULL(T_STKL.UNZULASSIG,0)=0" _
                               & " ORDER BY" _
                               & " T_STKL.LDNR"

        Dim strTmp1() As String
        Dim i As Integer

        Dim dt As DataTable
        Dim strIDListe As String = ""

        If uctStkl.Value <> "" Then
            strTmp1 = Split(uctStkl.Value, ",")
            For i = 0 To UBound(strTmp1)
                dt = DorlaVex.C_Data.Table("SELECT ID FROM T_STKL WHERE UPPER(KURZ) = '" & UCase(strTmp1(i).Replace("'", "''").Trim) & "'")
                If dt.Rows.Count > 0 Then
                    strIDListe = strIDListe & IIf(strIDListe = "", "", ",") & dt.Rows(0).Item("ID")
                End If
                dt = Nothing
            Next
        End If

        LanviVo.C_Position.GridHelpMultiselect = True
        If LanviVo.C_Position.GridHelp(Me.ParentForm, uctStkl.ValueCaption, strIDListe, strTable) = True Then
            strTable = "SELECT KURZ FROM T_STKL WHERE ID IN ( " & strIDListe & ") " & " ORDER BY KURZ "
            uctStkl.Value = ""
            dt = DorlaVex.C_Data.Table(strTable)
            For i = 0 To dt.Rows.Count - 1
                uctStkl.Value = uctStkl.Value & dt.Rows(i).Item("KURZ") & IIf(i = dt.Rows.Count - 1, "", ", ")
            Next
            dt = Nothing
            uctStkl.Focus()
            Application.DoEvents()
            SendKeys.Send("{ENTER}")
        End If
        LanviVo.C_Position.GridHelpMultiselect = False
    End Sub
    ''' <summary>
    ''' Opens the free selection dialog; the dialog is read-only when the control is read-only or
    ''' saving is disabled. After a True result, the selection checkbox shows whether selectTag
    ''' holds any non-blank text.
    ''' </summary>
    Private Sub sbSelektion_Click(sender As System.Object, e As System.EventArgs) Handles sbSelektion.Click
        Dim myFrm As New CalneRio.F_Selection

        If myFrm.Run("RECH_HDS", "SEL_VERTRAG_MENGEN", -1, selectTag, bolReadOnly Or Not bbiSpeichern.Enabled) = True Then
            uccSelektion.ValueChecked = (Trim(selectTag) <> "")

            ' A confirmed selection replaces every individual filter, so all code, length and
            ' place fields are cleared.
            uctHolzart.Value = ""
            uctHolzsorte.Value = ""
            uctGkl.Value = ""
            uctStkl.Value = ""
            ucnLaengeVon.Value = ""
            ucnLaengeBis.Value = ""
            uctAbfOrtName.Value = ""

            ' Both length fields are now empty, so their required flags depend only on
            ' defaultBisPflicht and defaultVonPflicht. The to-label is bold exactly when the
            ' to-value is required.
            ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "") Or defaultBisPflicht
            If ucnLaengeBis.ValueRequired And Not ucnLaengeBis.Value <> "" Then
                lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
            Else
                lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
            End If
            ucnLaengeVon.ValueRequired = (ucnLaengeBis.Value <> "") Or defaultVonPflicht
        End If
        ' The dialog is disposed whether or not it was confirmed.
        myFrm.Dispose()
        ' uccAllAus can stay checked only while a selection is active.
        If uccAllAus.ValueChecked AndAlso Not uccSelektion.ValueChecked Then uccAllAus.ValueChecked = False
    End Sub
    ''' <summary>
    ''' Loads localised captions for the control before building its custom action menu.
    ''' </summary>
    Private Sub ucVertragMengen_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim obj = New CalneRio.C_FormAction(Me)
        obj.InitCustomActionMenu()
    End Sub

    ''' <summary>
    ''' When the from-length changes, the to-length becomes required, and an empty to-length is
    ''' prefilled with the same value. For example, entering 4 with an empty to-field sets it to 4.
    ''' </summary>
    Private Sub ucnLaengeVon_ValueChanged() Handles ucnLaengeVon.ValueChanged
        ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "") Or defaultBisPflicht
        ' This only clears the bold style. Bolding a required, empty to-label is done in
        ' ucnLaengeBis_ValueChanged and sbSelektion_Click.
        If Not (ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "") Then lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        If ucnLaengeBis.Value = "" Then ucnLaengeBis.Value = ucnLaengeVon.Value
    End Sub

    ''' <summary>
    ''' Bolds the to-label while it is required but empty. A filled to-length in turn makes the
    ''' from-length required, unless defaultVonPflicht already does.
    ''' </summary>
    Private Sub ucnLaengeBis_ValueChanged() Handles ucnLaengeBis.ValueChanged
        If ucnLaengeBis.ValueRequired And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
        Else
            lcLangeBis.Font = New Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If
        ucnLaengeVon.ValueRequired = (ucnLaengeBis.Value <> "") Or defaultVonPflicht
    End Sub

    ''' <summary>
    ''' Enter in the to-length moves straight to the save button.
    ''' </summary>
    Private Sub ucnLaengebis_ValuePressEnter() Handles ucnLaengeBis.ValuePressEnter
        ValvaLia.C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub

    ''' <summary>
    ''' Tab in either direction behaves like Enter and jumps to the save button.
    ''' </summary>
    Private Sub ucnLaengebis_ValuePressTab(forward As Boolean) Handles ucnLaengeBis.ValuePressTab
        ValvaLia.C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub

    ''' <summary>
    ''' Rewrites the description only when it is empty or option VERTRAG_POS_BEZ_AKTUAL equals 1,
    ''' and only if at least one filter field has a value. Non-empty parts are joined with "/", and
    ''' lengths get an "m" suffix. The to-length joins with " - " after a from-length and with "/"
    ''' otherwise. For example, Holzart "FI", Gkl "B", lengths 4 and 6 give "FI/B/4m - 6m"; Holzart
    ''' "FI" with only a to-length of 6 gives "FI/6m".
    ''' </summary>
    Private Sub AutoGenerateBezeichnung()
        If uctBezeichnung.Value = "" Or LanviVo.C_Optionen.GetNumber("VERTRAG_POS_BEZ_AKTUAL") = 1 Then
            If uctHolzart.Value <> "" Or uctHolzsorte.Value <> "" Or uctGkl.Value <> "" _
                Or uctStkl.Value <> "" Or ucnLaengeVon.Value <> "" Or ucnLaengeBis.Value <> "" Then
                uctBezeichnung.Value = uctHolzart.Value
                uctBezeichnung.Value = uctBezeichnung.Value & (IIf(uctHolzsorte.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctHolzsorte.Value))
                uctBezeichnung.Value = uctBezeichnung.Value & (IIf(uctGkl.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctGkl.Value))
                uctBezeichnung.Value = uctBezeichnung.Value & (IIf(uctStkl.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & uctStkl.Value))
                uctBezeichnung.Value = uctBezeichnung.Value & (IIf(ucnLaengeVon.Value = "", "", IIf(uctBezeichnung.Value = "", "", "/") & ucnLaengeVon.Value & "m"))
                uctBezeichnung.Value = uctBezeichnung.Value & (IIf(ucnLaengeBis.Value = "", "", IIf(uctBezeichnung.Value = "", "", IIf(ucnLaengeVon.Value = "", "/", " - ")) & ucnLaengeBis.Value & "m"))
                ' Cut to the field's maximum length, so long code lists are truncated rather than
                ' rejected.
                uctBezeichnung.Value = Strings.Left(uctBezeichnung.Value, uctBezeichnung.ValueMaxLenght)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-click acts as the edit button only when that button is enabled and always visible.
    ''' The mouse position is hit-tested so that clicks on headers or empty grid space do nothing.
    ''' </summary>
    Private Sub gvMengen_DoubleClick(sender As Object, e As EventArgs) Handles gvMengen.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim Information As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Information = view.CalcHitInfo(pt)

            If Information.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    Private Sub gvMengen_RowCountChanged(sender As Object, e As EventArgs) Handles gvMengen.RowCountChanged
        ' Re-runs the focused-row handler when the row count changes and the focused handle still
        ' maps to a data row, so dependent state follows additions and deletions. sender is used
        ' late-bound here.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvMengen_FocusedRowChanged(gvMengen, Nothing)
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' Closes the hosting form. The control's direct parent must be an XtraForm, or the cast
        ' fails.
        CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
    End Sub

    Private Sub uctAbfOrtName_ValueChanged() Handles uctAbfOrtName.ValueChanged

    End Sub
End Class
