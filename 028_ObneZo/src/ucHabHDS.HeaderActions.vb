' Holds the lot lookup, the header toolbar actions and a nested state class for the partial user
' control that edits single lines (HAB rows) of one HAB header. C_ItemHDS reads header-wide
' options once, on construction with the header ID, and then tracks which item, mantle and height
' header belong to the row being shown; LoadData refreshes that state on each change of row. The
' toolbar actions open modal dialogs (cursor order, heights, mantle, quantities), hand them the
' current editor values, and copy results back only where the dialog was opened in edit mode. The
' lot lookup fills uctLosKopf with a lot number and stores the chosen ID in its Tag.
Imports DevExpress.XtraEditors
Imports ObraBex
Imports DorlaVex
Imports LanviVo
Imports ObneZoStartCore
Imports WfpLocCore
Imports LanreTo
Imports WfpNGgen

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Konfigurierbar"

#End Region


#Region "Konfigurierbar"

    ''' <summary>
    ''' Per-header settings (read-only fields filled once in New) plus the state of the currently
    ''' loaded item, which ClearData and LoadData reset.
    ''' </summary>
    Private Class C_ItemHDS
        ''' <summary>
        ''' Number of decimal places for rounding single quantities; an option value of 0 falls back
        ''' to 3.
        ''' </summary>
        Public ReadOnly MengeRundungEinzel As Byte
        ''' <summary>
        ''' Empty string when no T_KLST row has IST_FSTUCK = 1, because the LEFT JOIN from a one-row
        ''' derived table always returns a row and DBNull.ToString is empty.
        ''' </summary>
        Public ReadOnly IdKlstFstuck As String
        ''' <summary>
        ''' Header date as "dd.MM.yyyy", or today's date when DATUM_HAB is NULL; stays Nothing when
        ''' the header row does not exist.
        ''' </summary>
        Public ReadOnly HabDatum As String
        Public ReadOnly AllowEnterLosNeubildung As Boolean
        Public ReadOnly AuftragCopyOnNew As Boolean
        Private IdHabKopf As Integer

        Public ImportRow As Boolean


        Public ID_Mantel As Integer
        'speichern wieviel Stk dieses MAntels in der DB stehen
        Public MantelStuck As Integer
        Public ID_HoehenKopf As Integer
        ''' <summary>
        ''' ID_HDS of the item shown before the last LoadData call.
        ''' </summary>
        Public ID_HDS_Prev As Integer
        Public ID_HDS As Integer

        Public Erfassungsart_EINZELSTAMM_CALC As Boolean
        Public Erfassungsart_TYP As String

        Sub New(pIdHabKopf As Integer)
            Me.IdHabKopf = pIdHabKopf

            AuftragCopyOnNew = C_Optionen.GetNumber("HAB_NEU_AUFTRAG_KOPIE") <> 0

            MengeRundungEinzel = IIf(C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL") = 0, 3, C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL"))

            IdKlstFstuck = C_Data.Table("SELECT T_KLST.ID FROM (SELECT NULL AS ID) A LEFT JOIN T_KLST ON T_KLST.IST_FSTUCK = 1").Rows(0)(0).ToString

            AllowEnterLosNeubildung = C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") > 0

            Dim table = C_Data.Table("SELECT ISNULL(DATUM_HAB,GETDATE()) DATUM_HAB FROM HAB_KOPF WHERE ID=" & pIdHabKopf)
            If table.Rows.Count > 0 Then
                HabDatum = CType(table.Rows(0)("DATUM_HAB"), Date).ToString("dd.MM.yyyy")
            End If
        End Sub

        Public Sub ClearData()
            ImportRow = False
            ID_Mantel = 0
            MantelStuck = 0
            ID_HoehenKopf = 0
            ID_HDS_Prev = 0
            ID_HDS = 0

            Erfassungsart_EINZELSTAMM_CALC = False
            Erfassungsart_TYP = ""
        End Sub

        ''' <summary>
        ''' The previous ID_HDS is saved before ClearData wipes it, so ID_HDS_Prev always names the
        ''' item shown before this call. For IdItem &lt;= 0 (a new, unsaved row) everything stays
        ''' cleared except ID_HDS.
        ''' </summary>
        Public Sub LoadData(IdItem As Integer, row As DataRow)
            Dim prevIdHds = ID_HDS
            Call ClearData()
            ID_HDS = IdItem
            ID_HDS_Prev = prevIdHds
            If IdItem <= 0 Then Return
            Dim table = C_Data.Table("SELECT HAB.ID_HAB_KOPF , HAB.HAB_MANTEL_ID , HAB_HOEHEN_HAB.ID_HAB_HOEHEN_KOPF FROM HAB " &
                                     " LEFT JOIN HAB_HOEHEN_HAB ON HAB_HOEHEN_HAB.ID_HAB = HAB.ID " &
                                     " WHERE HAB.ID = " & IdItem)
            If table.Rows.Count > 0 Then
                ' Prefixing "0" turns a NULL column into "0" and "15" into "015", both of which
                ' convert to integers (0 and 15).
                ID_Mantel = 0 & table.Rows(0)("HAB_MANTEL_ID").ToString
                ID_HoehenKopf = 0 & table.Rows(0)("ID_HAB_HOEHEN_KOPF").ToString
            End If
            MantelStuck = 0
            If ID_Mantel > 0 Then
                ' SUM returns NULL when no rows match; the "0" prefix below then yields 0.
                table = C_Data.Table("SELECT SUM(STK) FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " AND HAB_MANTEL_ID = " & ID_Mantel)
                If table.Rows.Count > 0 Then
                    MantelStuck = 0 & table.Rows(0)(0).ToString
                End If
            End If
        End Sub

        Public Sub LoadErfassungsart(erfassungsartId As String)
            ' Val on "0" & ID maps an empty or non-numeric ID to 0 instead of raising an error; if
            ' no row is found, the fields are reset to False and "".
            Dim table = C_Data.Table("SELECT EINZELSTAMM_CALC,TYP FROM T_ERFASSUNGSART WHERE ID = " & CLng(Val("0" & erfassungsartId)))
            If table.Rows.Count = 0 Then
                Erfassungsart_EINZELSTAMM_CALC = False
                Erfassungsart_TYP = ""
            Else
                Erfassungsart_EINZELSTAMM_CALC = CType(table.Rows(0)("EINZELSTAMM_CALC"), Boolean)
                Erfassungsart_TYP = table.Rows(0)("TYP").ToString
            End If
        End Sub

    End Class

#End Region

#Region "UserEditor"

    ''' <summary>
    ''' Lot lookup (Ctrl in the lot field). Without lot creation it lists the lots already in this
    ''' header; with lot creation it lists lot presets (LOS_VORGABE) plus existing lots that have no
    ''' preset. Preset IDs are negated so the chosen value tells the two sources apart.
    ''' </summary>
    Private Sub uctLosKopf_ValuePressCtrl() Handles uctLosKopf.ValuePressCtrl

        ' With lot creation, the capture type must be known because the preset list is filtered by
        ' the wood grades allowed for it.
        If clItemHDS.AllowEnterLosNeubildung AndAlso uchErfassungsart.Value = "" Then
            C_MssgBox.Meldung("FE-HE-18", ucMssgBoxTyp.Warning, "", "")
            uchErfassungsart.Focus()
            Return
        End If

        '** select von Losen aus aktueller Tabelle
        Dim sql As String =
            "SELECT MIN(HAB_LOS_KOPF.ID) AS ID, HAB_LOS_KOPF.LOSNR INTO #LOS " &
            "FROM HAB_LOS_KOPF " &
            "WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IdHabKopf & " " &
            "GROUP BY HAB_LOS_KOPF.LOSNR"
        C_Data.ExecuteSQL(sql)

        If Not clItemHDS.AllowEnterLosNeubildung Then
            sql = "SELECT ID, LOSNR FROM #LOS ORDER BY LOSNR"
        Else

            ' Localised column captions keyed by text number; they become the column headers of
            ' the lookup grid.
            Dim ColumnCaption = C_Loc.LoadColString(2, "2649,542,491,487,495,499,418,1625,571,515,728,340,949", "")

            Dim [select] As String = "", where As String = ""
            Call C_Selection.MainFromWhere("LOSVORGABE", [select], where, AclID)

            ' The first column carries -ID, for example preset 42 becomes -42; the "ja"/"nein"
            ' column shows whether that lot number already exists in this header.
            sql = "SELECT " &
               "-1*LOS_VORGABE.ID," &
                  "CASE WHEN #LOS.ID IS NULL THEN 'nein' ELSE 'ja' END AS [" & ColumnCaption("2649") & "]," &
                  "LOS_VORGABE.LOSNR AS [" & ColumnCaption("542") & "]," &
                  "T_HOLZSORTE.KURZ AS [" & ColumnCaption("491") & "]," &
                  "T_HOLZART.KURZ AS [" & ColumnCaption("487") & "]," &
                  "T_GKL.KURZ AS [" & ColumnCaption("495") & "]," &
                  "T_STKLVON.KURZ AS [" & ColumnCaption("499") & " " & ColumnCaption("418") & "]," &
                  "T_STKLBIS.KURZ AS [" & ColumnCaption("499") & " " & ColumnCaption("1625") & "]," &
                  "CAST(LOS_VORGABE.LAENGE_VON as numeric(7," & C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & ColumnCaption("571") & " " & ColumnCaption("418") & "]," &
                  "CAST(LOS_VORGABE.LAENGE_BIS as numeric(7," & C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & ColumnCaption("571") & " " & ColumnCaption("1625") & "]," &
                  "T_NA.KURZ AS [" & ColumnCaption("340") & "]," &
                  "T_KALAMITAET.KURZ AS [" & ColumnCaption("949") & "]," &
                  "T_RINDENKENNZ.KURZ AS [" & ColumnCaption("515") & "]," &
                  "ADR.KURZBEZEICHNUNG  AS [" & ColumnCaption("728") & "]," &
                  "LOS_VORGABE.ORDNUNG" &
                 " FROM LOS_VORGABE" &
                    " LEFT JOIN #LOS ON #LOS.LOSNR = LOS_VORGABE.LOSNR" &
                    " LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG" &
                    " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE" &
                    " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART" &
                    " LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL" &
                    " LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON" &
                    " LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS" &
                    " LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET" &
                    " LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA" &
                    " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ" &
                    " LEFT JOIN ADR  ON ADR.ID = LOS_VORGABE.ID_ADR" &
                 " WHERE " & where &
                " AND LOS_VORGABE.ID_T_HOLZSORTE IN (" &
                       "SELECT T_HOLZSORTE.ID" &
                        " FROM T_HOLZSORTE" &
                            " INNER JOIN TSP_ERFASSART_HS ON TSP_ERFASSART_HS.ID_T_HOLZSORTE = T_HOLZSORTE.ID" &
                       " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And TSP_ERFASSART_HS.ID_T_ERFASSUNGSART = " & CLng(Val("0" & uchErfassungsart.ValueID)) & ")" &
              " UNION ALL" &
                   " SELECT #LOS.ID,'ja' AS LOSINHAB,#LOS.LOSNR,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL" &
                   " FROM #LOS" &
                      " LEFT JOIN LOS_VORGABE ON #LOS.LOSNR = LOS_VORGABE.LOSNR AND " & where &
                     " WHERE LOS_VORGABE.ID IS NULL" &
                " ORDER BY 3,ORDNUNG"
        End If

        Dim iValue = 0

        If C_Position.GridHelp(Me.ParentForm, uctLosKopf.ValueCaption, iValue, sql) Then
            ' Negative means a preset: -42 is turned back into preset ID 42 to read its LOSNR. The
            ' Tag keeps the signed value so later code can tell a preset from an existing lot.
            If iValue < 0 Then
                Dim table = C_Data.Table("SELECT LOS_VORGABE.LOSNR FROM LOS_VORGABE WHERE ID = " & (-1 * iValue))
                uctLosKopf.Tag = iValue.ToString
                uctLosKopf.Value = table.Rows(0)(0).ToString
                uctLosKopf.Editor.Tag = ""
            Else
                ' Positive means an existing HAB_LOS_KOPF row.
                Dim table = C_Data.Table("SELECT LOSNR FROM HAB_LOS_KOPF WHERE ID =0" & iValue)
                uctLosKopf.Tag = iValue.ToString
                uctLosKopf.Value = table.Rows(0)(0).ToString
                uctLosKopf.Editor.Tag = ""
            End If
            ' Moves focus to the next field, as if the user had confirmed the entry.
            SendKeys.Send("{TAB}")
        End If

        ' Runs whether or not a lot was picked, so that the next lookup's SELECT ... INTO #LOS can
        ' create the table again.
        C_Data.ExecuteSQL("DROP TABLE #LOS")

    End Sub

    Private Sub sbLosEdit_Click(sender As Object, e As EventArgs) Handles sbLosEdit.Click
        Call GoToLosEdit(uctLosKopf.Tag)
    End Sub

    Private Sub sbPolterEdit_Click(sender As Object, e As EventArgs) Handles sbPolterEdit.Click
        Call GoToPolterEdit(uctPolter.Tag)
    End Sub

#End Region

#Region "Header"

    ''' <summary>
    ''' Both cursor actions open F_HAB_CursFolg on the same dtCursor table, once in "FELDER" mode
    ''' and once in "CURSOR" mode, and always report success.
    ''' </summary>
    Public Function OnActionFolgeFelderClick() As Boolean
        Dim form As New F_HAB_CursFolg
        Call form.Run("FELDER", dtCursor, ColString("642"))
        form.Dispose()
        Return True
    End Function

    Public Function OnActionCursorSteuerungClick() As Boolean
        Dim form As New F_HAB_CursFolg
        Call form.Run("CURSOR", dtCursor, ColString("641"))
        form.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Height capture for the current row; it needs a wood grade, which the dialog receives as an
    ''' integer ID.
    ''' </summary>
    Public Function OnActionHoehenClick() As Boolean

        If uchHolzsorte.ValueID = "" Then
            C_MssgBox.Meldung("FE-HE-13", ucMssgBoxTyp.Warning, "", "")
            uchHolzsorte.Focus()
            Return False
        End If

        ' TOP 0 queries yield empty tables with the right schema and a detached row. They are
        ' built only once, so entries made in the dialog are kept across later openings.
        If drVarHoehen Is Nothing Then
            drVarHoehen = C_Data.Table("SELECT TOP 0 ID,LANG_V,LANG_A_V,LANG_B_V,HOEHE_B_V,LANG_H,LANG_A_H,LANG_B_H,HOEHE_B_H,VOL_C,REDFAKTOR,SEKT_LANG_V,SEKT_LANG_H FROM HAB_HOEHEN_KOPF").NewRow
            dtHoehen = C_Data.Table("SELECT TOP 0 HEIGHT,IST_HINTEN FROM HAB_HOEHEN")
            dtHabHoehen = C_Data.Table("SELECT TOP 0 HAB.ID_T_STKL,HAB_HOEHEN_HAB.STK,HAB_HOEHEN_HAB.ANTEIL ,HAB.KUBATUR, HAB.MENGE  FROM HAB_HOEHEN_HAB INNER JOIN HAB ON HAB.ID = HAB_HOEHEN_HAB.ID_HAB")
        End If

        Dim form As New F_HAB_Hoehen
        ' The dialog asks the control for the conversion factor of a given length through this
        ' handler.
        AddHandler form.OnCalculateUfakt, Sub(laenge As String, ByRef result As String) result = calcUfakt_Hoehen(laenge)
        Call form.Run(Me.ParentForm, drVarHoehen, dtHoehen, dtHabHoehen, CType(uchHolzsorte.ValueID, Integer), Not IsEditMode,
                      ucnLaenge.Value, ucnDm.Value,
                      ucnMenge.Value, ucnUFakt.Value, ucnKubatur.Value)
        form.Dispose()

        ' Only in edit mode can the dialog have changed values, so only then is the quantity
        ' recomputed; the return value tells the caller the same.
        If IsEditMode Then
            Call calcDtMenge()
        End If
        Return IsEditMode
    End Function

    Public Function OnActionMantelClick() As Boolean
        Dim form As New F_HAB_Mantel
        Dim idMantel As String
        ' The dialog works with an empty string for "no mantle", while the field uses 0; the value
        ' is converted both ways around the call.
        idMantel = If(clItemHDS.ID_Mantel = 0, "", clItemHDS.ID_Mantel)
        Dim result = form.run(Not IsEditMode, idMantel, uchErfassungsart.ValueID, clItemHDS.HabDatum, clItemHDS.MantelStuck)
        form.Dispose()
        clItemHDS.ID_Mantel = If(idMantel = "", 0, idMantel)
        Return result
    End Function

    ''' <summary>
    ''' Quantity dialog for the saved item; an unsaved row (Id_HDS &lt;= 0) is rejected with a
    ''' warning.
    ''' </summary>
    Public Function OnActionMengenClick() As Boolean

        If Id_HDS <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warning, "", "")
            Return False
        End If

        ' Brings the conversion factor up to date so the dialog starts from current values.
        If IsEditMode Then Call calcUfakt()

        ' Columns added without a type are String columns, so all editor values are passed as text
        ' in a single row.
        Dim dt = New DataTable
        dt.Columns.Add("NUMMER")
        dt.Columns.Add("ID_T_HOLZART")
        dt.Columns.Add("T_HOLZART_KURZ")
        dt.Columns.Add("T_HOLZART_LANG")
        dt.Columns.Add("ID_T_HOLZSORTE")
        dt.Columns.Add("T_HOLZSORTE_KURZ")
        dt.Columns.Add("T_HOLZSORTE_LANG")
        dt.Columns.Add("ID_T_GKL")
        dt.Columns.Add("T_GKL_KURZ")
        dt.Columns.Add("T_GKL_LANG")
        dt.Columns.Add("ID_T_RINDENKENNZ")
        dt.Columns.Add("T_RINDENKENNZ_KURZ")
        dt.Columns.Add("T_RINDENKENNZ_LANG")
        dt.Columns.Add("TROCKEN")
        dt.Columns.Add("MENGE")
        dt.Columns.Add("LAENGE")
        dt.Columns.Add("KUBATUR")
        dt.Columns.Add("ID_T_ME")
        dt.Columns.Add("T_ME_KURZ")
        dt.Columns.Add("T_ME_LANG")

        dt.Rows.Add(ucnStammNr.Value,
                    uchHolzart.ValueID, uchHolzart.Value, uchHolzart.ValueLong,
                    uchHolzsorte.ValueID, uchHolzsorte.Value, uchHolzsorte.ValueLong,
                    uchGkl.ValueID, uchGkl.Value, uchGkl.ValueLong,
                    uchRindenkennz.ValueID, uchRindenkennz.Value, uchRindenkennz.ValueLong,
                    ucnTrocken.Value,
                    ucnMenge.Value, ucnLaenge.Value, ucnKubatur.Value,
                    uchMe.ValueID, uchMe.Value, uchMe.ValueLong)

        Dim form As New F_HAB_Mengen
        Call form.Run(Id_HDS, Not IsEditMode, dt, cl_Menge)
        form.Dispose()

        ' Only the entry in cl_Menge that matches the row's current unit of measure is written
        ' back to the factor, quantity and manual switch; an unmatched unit leaves these fields
        ' unchanged.
        Select Case uchMe.ValueID
            Case cl_Menge.ATTO.ID.ToString
                tsUFakt.IsOn = cl_Menge.ATTO.Manual
                ucnUFakt.Value = cl_Menge.ATTO.Ufakt
                ucnMenge.Value = cl_Menge.ATTO.Menge
            Case cl_Menge.MWH.ID.ToString
                tsUFakt.IsOn = cl_Menge.MWH.Manual
                ucnUFakt.Value = cl_Menge.MWH.Ufakt
                ucnMenge.Value = cl_Menge.MWH.Menge
            Case cl_Menge.TRANSP.ID.ToString
                tsUFakt.IsOn = cl_Menge.TRANSP.Manual
                ucnUFakt.Value = cl_Menge.TRANSP.Ufakt
                ucnMenge.Value = cl_Menge.TRANSP.Menge
            Case cl_Menge.LUTRO.ID.ToString
                tsUFakt.IsOn = cl_Menge.LUTRO.Manual
                ucnUFakt.Value = cl_Menge.LUTRO.Ufakt
                ucnMenge.Value = cl_Menge.LUTRO.Menge
            Case cl_Menge.RM.ID.ToString
                tsUFakt.IsOn = cl_Menge.RM.Manual
                ucnUFakt.Value = cl_Menge.RM.Ufakt
                ucnMenge.Value = cl_Menge.RM.Menge
            Case cl_Menge.SRM.ID.ToString
                tsUFakt.IsOn = cl_Menge.SRM.Manual
                ucnUFakt.Value = cl_Menge.SRM.Ufakt
                ucnMenge.Value = cl_Menge.SRM.Menge
        End Select

        ' The row counts as manual if any one of the six units was set manually, even one other
        ' than the row's own unit.
        Dim manual = cl_Menge.ATTO.Manual Or cl_Menge.RM.Manual Or cl_Menge.SRM.Manual Or cl_Menge.MWH.Manual Or cl_Menge.TRANSP.Manual Or cl_Menge.LUTRO.Manual

        Call MengeManual(manual)

        Return True

    End Function


#End Region

End Class
