' A modal dialog that applies one change across a series of selected contract rows, in either
' quantity mode (VERTRAG_MENGEN) or price mode (VERTRAG_PREIS). Run prepares captions and locks
' according to the mode, reads each selected row's SELEKTION_NG into selectTAG, then blocks in
' ShowDialog and hands bolChange and SelectedIDs back to the caller. Four code-list fields share
' one pattern: typing is normalised against the lookup table in ValueChanged, and Ctrl opens a
' multi-select grid that is preloaded with the current entries. Each checkbox handler locks its
' paired field, and clearing the checkbox also clears the field.
Imports LanviVo.C_Optionen
Imports LanviVo.C_Position
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports CalneRio.C_FormAction
Imports ObraBex
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DorlaVex
Imports WfpLocCore
Imports WfpDAL
Imports LanviVo
Imports CalbeTra

Partial Public Class F_Vertrag_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Read-only view of bolKopieren, so the caller can still read it after Run has returned.
    ''' </summary>
    Public ReadOnly Property bolCopy As Boolean
        Get
            Return bolKopieren
        End Get
    End Property

    ''' <summary>
    ''' SelectedIDs must be a non-empty comma-separated ID list, because it is pasted into an IN
    ''' clause below. The value passes back through the ByRef argument after the dialog closes, and
    ''' the function returns bolChange.
    ''' </summary>
    Function Run(ByRef _SelectedIDs As String, _bolIstMenge As Boolean) As Boolean
        SelectedIDs = _SelectedIDs
        bolIstMenge = _bolIstMenge
        rgMengen.Properties.Items(0).Description = ColString("816")   'Alle
        rgMengen.Properties.Items(1).Description = ColString("817") ' Fortlaufende
        rgMengen.Properties.Items(2).Description = ColString("818") ' Keine
        rgPreis.Properties.Items(0).Description = ColString("816")   'Alle
        rgPreis.Properties.Items(1).Description = ColString("817")   ' Fortlaufende
        rgPreis.Properties.Items(2).Description = ColString("818") ' Keine
        ' The row count in the caption is the number of commas plus one. For example, "12,15,20"
        ' has length 8, and 6 without commas, so 8 - 6 + 1 = 3. An empty string would still show
        ' 1.
        Text = If(bolIstMenge, ColString("798"), ColString("799")) & " " & ColString("811") & StrDup(10, " ") & ColString("822") & " " & Len(SelectedIDs) - Len(SelectedIDs.Replace(",", "")) + 1


        ' One call fetches all four strings, keyed by their numbers as text. Each of the three
        ' date captions is built from its own string plus the shared string "813".
        Dim colStrings As Collection = LoadColString(1, "434,813,1373,1374", "")
        ucdListendatumBis.ValueCaption = colStrings("434") & " " & colStrings("813")
        ucdLosdatumBis.ValueCaption = colStrings("1373") & " " & colStrings("813")
        ucdPolterdatumBis.ValueCaption = colStrings("1374") & " " & colStrings("813")

        Call LoadFormStrings(Me, True)

        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        ' Only the radio group that matches the mode stays editable. The other becomes read-only
        ' and drops out of the tab order, and the active group starts on its first item.
        If bolIstMenge Then
            rgPreis.Properties.ReadOnly = True
            rgPreis.TabStop = False
            rgMengen.SelectedIndex = 0
        Else
            rgMengen.Properties.ReadOnly = True
            rgMengen.TabStop = False
            rgPreis.SelectedIndex = 0
        End If
        ' In quantity mode uccMwst is locked, so that option can only change price rows.
        uccMwst.ValueLock = bolIstMenge

        ' The mode picks the table, so the IDs must belong to that table. Each row's ID and raw
        ' SELEKTION_NG are stored in selectTAG for later use.
        Dim dtbSel As DataTable = C_Data.Table("SELECT ID,SELEKTION_NG FROM " & If(bolIstMenge, "VERTRAG_MENGEN", "VERTRAG_PREIS") & " WHERE ID IN (" & SelectedIDs & ")")
        For index = 0 To dtbSel.Rows.Count - 1
            Call selectTAG.Add(dtbSel.Rows(index).Item("ID").ToString, dtbSel.Rows(index).Item("SELEKTION_NG").ToString)
            ' SELEKTION_NG is split on semicolons before it is tested. If even one row fails
            ' IsQuickSelection, all nine criteria checkboxes are locked for the whole series, and
            ' nothing in the loop unlocks them again.
            Dim strSplBreak() As String = dtbSel.Rows(index).Item("SELEKTION_NG").ToString.Split(";")
            If Not c_vertrag.IsQuickSelection(strSplBreak) Then
                uccHolzart.ValueLock = True
                uccHolzsorte.ValueLock = True
                uccLaenge.ValueLock = True
                uccGkl.ValueLock = True
                uccStkl.ValueLock = True
                uccAbfOrtName.ValueLock = True
                uccListendatumBis.ValueLock = True
                uccLosdatumBis.ValueLock = True
                uccPolterdatumBis.ValueLock = True
            End If
        Next
        dtbSel = Nothing

        ' LoadFormDX runs after the locks and the mode setup.
        Call LoadFormDX(Me)

        ' When this setting equals 1, the update-description option is forced on and the user
        ' cannot switch it off.
        If GetNumber("VERTRAG_POS_BEZ_AKTUAL") = 1 Then
            bciBeziechAktualisieren.Checked = True
            bciBeziechAktualisieren.Enabled = False
        End If

        ' Execution stays here until the form closes, for example through bbiClose. Only then are
        ' bolChange and SelectedIDs read.
        ShowDialog()

        Run = bolChange
        _SelectedIDs = SelectedIDs
    End Function

    ''' <summary>
    ''' Normalises a typed list. Later duplicates are compared trimmed and upper-cased, then each
    ''' remaining entry is replaced by the KURZ stored in T_HOLZART, and unknown or disallowed
    ''' entries are dropped. For example, "ei, Bu, EI" becomes "EI, BU" if the table holds allowed
    ''' rows EI and BU.
    ''' </summary>
    Private Sub uctHa_ValueChanged() Handles uctHolzart.ValueChanged
        If uctHolzart.Value = "" Then Exit Sub
        Dim strHolzart As String = ""
        Dim _Split() As String = Split(uctHolzart.Value, ",")
        ' The outer loop stops one short because the last element has no later entry to compare
        ' with. Duplicates are blanked rather than removed, so the indexes stay valid.
        For i As Integer = 0 To UBound(_Split) - 1
            For ii As Integer = i + 1 To UBound(_Split)
                ' Entries that are already blanked are skipped, so a value repeated three times is
                ' only blanked once per later copy.
                If _Split(i) = "" OrElse _Split(ii) = "" Then Continue For
                If UCase(_Split(i).Replace("'", "''").Trim) = UCase(_Split(ii).Replace("'", "''").Trim) Then
                    _Split(ii) = ""
                End If
            Next
        Next
        For i As Integer = 0 To UBound(_Split)
            If _Split(i) = "" Then Continue For
            ' Doubling single quotes stops an entry from ending the SQL literal early. Only the
            ' first matching row is taken.
            Dim dtbArtikel As DataTable = C_Data.Table("SELECT KURZ FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 AND UPPER(KURZ) =  '" & UCase(_Split(i).Replace("'", "''").Trim) & "'")
            If dtbArtikel.Rows.Count > 0 Then
                strHolzart = strHolzart & IIf(strHolzart = "", "", ", ") & dtbArtikel.Rows(0).Item("KURZ")
            End If
            dtbArtikel = Nothing
        Next
        ' The result is joined with ", ", and an input with no valid entries leaves the field
        ' empty.
        uctHolzart.Value = strHolzart
    End Sub

    ''' <summary>
    ''' Each current KURZ is turned into its ID as the grid's preselection. This lookup does not
    ''' filter on UNZULASSIG, unlike the ValueChanged check.
    ''' </summary>
    Private Sub uctHa_ValuePressCtrl() Handles uctHolzart.ValuePressCtrl
        Dim strSQL As String = "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR"
        Dim strValue As String = ""

        If uctHolzart.Value <> "" Then
            Dim _Split() As String = Split(uctHolzart.Value, ",")
            For i As Integer = 0 To UBound(_Split)
                Dim dtbArtikel As DataTable = C_Data.Table("SELECT ID FROM T_HOLZART WHERE UPPER(KURZ) = '" & UCase(_Split(i).Replace("'", "''").Trim) & "'")
                If dtbArtikel.Rows.Count > 0 Then
                    strValue = strValue & IIf(strValue = "", "", ",") & dtbArtikel.Rows(0).Item("ID")
                End If
                dtbArtikel = Nothing
            Next
        End If

        ' The multiselect flag is set just for this call and reset afterwards, so it does not
        ' carry over to later GridHelp calls.
        C_Position.GridHelpMultiselect = True
        If C_Position.GridHelp(Me, uctHolzart.ValueCaption, strValue, strSQL) Then
            ' After a True result, strValue is used as the ID list of the chosen rows, and the
            ' names are sorted by KURZ.
            strSQL = "SELECT KURZ FROM T_HOLZART WHERE ID IN ( " & strValue & ") ORDER BY KURZ"
            uctHolzart.Value = ""
            Dim dtbArtikel As DataTable = C_Data.Table(strSQL)
            For i As Integer = 0 To dtbArtikel.Rows.Count - 1
                ' No separator is added after the last row, so the field never ends with a
                ' trailing comma.
                uctHolzart.Value &= dtbArtikel.Rows(i).Item("KURZ") & IIf(i = dtbArtikel.Rows.Count - 1, "", ", ")
            Next
            dtbArtikel = Nothing
        End If

        C_Position.GridHelpMultiselect = False
        ' The Enter keystroke is queued to the focused control once the grid has closed.
        SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' Same normalisation as the Holzart field, but against T_HOLZSORTE: it removes duplicates,
    ''' keeps the stored KURZ, and drops entries that are unknown or disallowed.
    ''' </summary>
    Private Sub uctHs_ValueChanged() Handles uctHolzsorte.ValueChanged
        If uctHolzsorte.Value = "" Then Exit Sub
        Dim strHolzsorte As String = ""
        Dim _Split() As String = Split(uctHolzsorte.Value, ",")
        For i As Integer = 0 To UBound(_Split) - 1
            For ii As Integer = i + 1 To UBound(_Split)
                If _Split(i) = "" OrElse _Split(ii) = "" Then Continue For
                If UCase(_Split(i).Replace("'", "''").Trim) = UCase(_Split(ii).Replace("'", "''").Trim) Then
                    _Split(ii) = ""
                End If
            Next
        Next
        For i As Integer = 0 To UBound(_Split)
            If _Split(i) = "" Then Continue For
            Dim dtbArtikel As DataTable = C_Data.Table("SELECT KURZ FROM T_HOLZSORTE WHERE UPPER(KURZ) =  '" & UCase(_Split(i).Replace("'", "''").Trim) & "' AND ISNULL(UNZULASSIG,0)=0")
            If dtbArtikel.Rows.Count > 0 Then
                strHolzsorte = strHolzsorte & IIf(strHolzsorte = "", "", ", ") & dtbArtikel.Rows(0).Item("KURZ")
            End If
            dtbArtikel = Nothing
        Next
        uctHolzsorte.Value = strHolzsorte
    End Sub

    ''' <summary>
    ''' Same grid help as Holzart, against T_HOLZSORTE. The difference is that the chosen names come
    ''' back in LDNR order, which is the grid's listing order, not alphabetically.
    ''' </summary>
    Private Sub uctHs_ValuePressCtrl() Handles uctHolzsorte.ValuePressCtrl
        Dim strSQL As String = "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG  FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0 ORDER BY T_HOLZSORTE.LDNR"
        Dim strValue As String = ""

        If uctHolzsorte.Value <> "" Then
            Dim _Split() As String = Split(uctHolzsorte.Value, ",")
            For i As Integer = 0 To UBound(_Split)
                Dim dtbArtikel As DataTable = C_Data.Table("SELECT ID FROM T_HOLZSORTE WHERE UPPER(KURZ) = '" & UCase(_Split(i).Replace("'", "''").Trim) & "'")
                If dtbArtikel.Rows.Count > 0 Then
                    strValue = strValue & IIf(strValue = "", "", ",") & dtbArtikel.Rows(0).Item("ID")
                End If
                dtbArtikel = Nothing
            Next
        End If

        C_Position.GridHelpMultiselect = True
        If C_Position.GridHelp(Me, uctHolzsorte.ValueCaption, strValue, strSQL) Then
            strSQL = "SELECT KURZ FROM T_HOLZSORTE WHERE ID IN ( " & strValue & ") ORDER BY LDNR"
            uctHolzsorte.Value = ""
            Dim dtbArtikel As DataTable = C_Data.Table(strSQL)
            For i As Integer = 0 To dtbArtikel.Rows.Count - 1
                uctHolzsorte.Value &= dtbArtikel.Rows(i).Item("KURZ") & IIf(i = dtbArtikel.Rows.Count - 1, "", ", ")
            Next
            dtbArtikel = Nothing
        End If

        C_Position.GridHelpMultiselect = False
        SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' Same normalisation against T_GKL: duplicates are blanked, and each remaining entry is
    ''' replaced by the allowed KURZ or dropped.
    ''' </summary>
    Private Sub uctGKL_ValueChanged() Handles uctGkl.ValueChanged
        If uctGkl.Value = "" Then Exit Sub
        Dim strGkl As String = ""
        Dim _Split() As String = Split(uctGkl.Value, ",")
        For i As Integer = 0 To UBound(_Split) - 1
            For ii As Integer = i + 1 To UBound(_Split)
                If _Split(i) = "" OrElse _Split(ii) = "" Then Continue For
                If UCase(_Split(i).Replace("'", "''").Trim) = UCase(_Split(ii).Replace("'", "''").Trim) Then
                    _Split(ii) = ""
                End If
            Next
        Next
        For i As Integer = 0 To UBound(_Split)
            If _Split(i) = "" Then Continue For
            Dim dtbArtikel As DataTable = C_Data.Table("SELECT KURZ FROM T_GKL WHERE UPPER(KURZ) =  '" & UCase(_Split(i).Replace("'", "''").Trim) & "' AND ISNULL(UNZULASSIG,0)=0")
            If dtbArtikel.Rows.Count > 0 Then
                strGkl = strGkl & IIf(strGkl = "", "", ", ") & dtbArtikel.Rows(0).Item("KURZ")
            End If
            dtbArtikel = Nothing
        Next
        uctGkl.Value = strGkl
    End Sub

    Private Sub uctGKL_ValuePressCtrl() Handles uctGkl.ValuePressCtrl
        Dim strSQL As String = "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG  FROM T_GKL WHERE ISNULL(T_GKL.UNZULASSIG,0)=0 ORDER BY T_GKL.LDNR"
        Dim strValue As String = ""

        If uctGkl.Value <> "" Then
            Dim _Split() As String = Split(uctGkl.Value, ",")
            For i As Integer = 0 To UBound(_Split)
                Dim dtbArtikel As DataTable = C_Data.Table("SELECT ID FROM T_GKL WHERE UPPER(KURZ) = '" & UCase(_Split(i).Replace("'", "''").Trim) & "'")
                If dtbArtikel.Rows.Count > 0 Then
                    strValue = strValue & IIf(strValue = "", "", ",") & dtbArtikel.Rows(0).Item("ID")
                End If
                dtbArtikel = Nothing
            Next
        End If


        C_Position.GridHelpMultiselect = True
        If C_Position.GridHelp(Me, uctGkl.ValueCaption, strValue, strSQL) Then

            ' This query has no ORDER BY, so the database decides the order of the returned names.
            strSQL = "SELECT KURZ FROM T_GKL WHERE ID IN ( " & strValue & ") "
            uctGkl.Value = ""

            Dim dtbArtikel As DataTable = C_Data.Table(strSQL)
            For i As Integer = 0 To dtbArtikel.Rows.Count - 1
                uctGkl.Value &= dtbArtikel.Rows(i).Item("KURZ") & IIf(i = dtbArtikel.Rows.Count - 1, "", ", ")
            Next
            dtbArtikel = Nothing
        End If
        C_Position.GridHelpMultiselect = False

        SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' Same normalisation against T_STKL: case-insensitive duplicates are removed, and the stored
    ''' spelling of each allowed code is kept.
    ''' </summary>
    Private Sub uctStkl_ValueChanged() Handles uctStkl.ValueChanged
        If uctStkl.Value = "" Then Exit Sub
        Dim strStKl As String = ""
        Dim _Split() As String = Split(uctStkl.Value, ",")
        For i As Integer = 0 To UBound(_Split) - 1
            For ii As Integer = i + 1 To UBound(_Split)
                If _Split(i) = "" OrElse _Split(ii) = "" Then Continue For
                If UCase(_Split(i).Replace("'", "''").Trim) = UCase(_Split(ii).Replace("'", "''").Trim) Then
                    _Split(ii) = ""
                End If
            Next
        Next
        For i As Integer = 0 To UBound(_Split)
            If _Split(i) = "" Then Continue For
            Dim dtbArtikel As DataTable = C_Data.Table("SELECT KURZ FROM T_STKL WHERE UPPER(KURZ) =  '" & UCase(_Split(i).Replace("'", "''").Trim) & "' AND ISNULL(UNZULASSIG,0)=0")
            If dtbArtikel.Rows.Count > 0 Then
                strStKl = strStKl & IIf(strStKl = "", "", ", ") & dtbArtikel.Rows(0).Item("KURZ")
            End If
            dtbArtikel = Nothing
        Next
        uctStkl.Value = strStKl
    End Sub

    ''' <summary>
    ''' Same grid help against T_STKL, with the result sorted by KURZ like the Holzart field.
    ''' </summary>
    Private Sub uctStkl_ValuePressCtrl() Handles uctStkl.ValuePressCtrl
        Dim strSQL As String = "SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG  FROM T_STKL WHERE ISNULL(T_STKL.UNZULASSIG,0)=0 ORDER BY T_STKL.LDNR"
        Dim strValue As String = ""

        If uctStkl.Value <> "" Then
            Dim _Split() As String = Split(uctStkl.Value, ",")
            For i As Integer = 0 To UBound(_Split)
                Dim dtbArtikel As DataTable = C_Data.Table("SELECT ID FROM T_STKL WHERE UPPER(KURZ) = '" & UCase(_Split(i).Replace("'", "''").Trim) & "'")
                If dtbArtikel.Rows.Count > 0 Then
                    strValue = strValue & IIf(strValue = "", "", ",") & dtbArtikel.Rows(0).Item("ID")
                End If
                dtbArtikel = Nothing
            Next
        End If


        C_Position.GridHelpMultiselect = True
        If C_Position.GridHelp(Me, uctStkl.ValueCaption, strValue, strSQL) Then

            strSQL = "SELECT KURZ FROM T_STKL WHERE ID IN ( " & strValue & ")  ORDER BY KURZ "
            uctStkl.Value = ""

            Dim dtbArtikel As DataTable = C_Data.Table(strSQL)
            For i As Integer = 0 To dtbArtikel.Rows.Count - 1
                uctStkl.Value &= dtbArtikel.Rows(i).Item("KURZ") & IIf(i = dtbArtikel.Rows.Count - 1, "", ", ")
            Next
            dtbArtikel = Nothing
        End If
        C_Position.GridHelpMultiselect = False

        SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' Checking the box unlocks the paired field. Unchecking it locks and empties the field, and
    ''' the ValueChanged handler returns at once on an empty value, so no lookup runs.
    ''' </summary>
    Private Sub uccHolzart_ValueChanged() Handles uccHolzart.ValueChanged

        uctHolzart.ValueLock = Not uccHolzart.ValueChecked
        If uccHolzart.ValueChecked = False Then uctHolzart.Value = ""
    End Sub

    Private Sub uccHolzsorte_ValueChanged() Handles uccHolzsorte.ValueChanged

        uctHolzsorte.ValueLock = Not uccHolzsorte.ValueChecked
        If uccHolzsorte.ValueChecked = False Then uctHolzsorte.Value = ""

    End Sub

    ''' <summary>
    ''' The length range has two fields. "Bis" becomes required only when "Von" has a value, and its
    ''' label turns bold while it is required but empty. For example, Von "4" with Bis "" gives a
    ''' bold label. This is only re-evaluated when the checkbox changes.
    ''' </summary>
    Private Sub uccLaenge_ValueChanged() Handles uccLaenge.ValueChanged

        ucnLaengeVon.ValueLock = Not uccLaenge.ValueChecked
        ucnLaengeBis.ValueLock = Not uccLaenge.ValueChecked
        If uccLaenge.ValueChecked = False Then ucnLaengeVon.Value = ""
        If uccLaenge.ValueChecked = False Then ucnLaengeBis.Value = ""
        ucnLaengeBis.ValueRequired = If(ucnLaengeVon.Value = "", False, True)

        If ucnLaengeBis.ValueRequired = True And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Bold)
        Else
            lcLangeBis.Font = New Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub uccGkl_ValueChanged() Handles uccGkl.ValueChanged

        uctGkl.ValueLock = Not uccGkl.ValueChecked
        If uccGkl.ValueChecked = False Then uctGkl.Value = ""

    End Sub

    ''' <summary>
    ''' Locks or clears the place-name field. This field has no ValueChanged normalisation here.
    ''' </summary>
    Private Sub uccAbfOrtName_ValueChanged() Handles uccAbfOrtName.ValueChanged
        uctAbfOrtName.ValueLock = Not uccAbfOrtName.ValueChecked
        If uccAbfOrtName.ValueChecked = False Then uctAbfOrtName.Value = ""
    End Sub

    Private Sub uccStkl_ValueChanged() Handles uccStkl.ValueChanged

        uctStkl.ValueLock = Not uccStkl.ValueChecked
        If uccStkl.ValueChecked = False Then uctStkl.Value = ""

    End Sub

    ''' <summary>
    ''' Closing ends ShowDialog, so Run continues and reads the result.
    ''' </summary>
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

End Class
