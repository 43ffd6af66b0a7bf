' Fills a form's lookup controls, header fields and two grids from the database, all keyed by the
' contract id held in Id_Wpv. ValueData binds each lookup control to a fixed query, and
' RefreshKopf copies one header row from a stored procedure into the form controls. RefreshPlanung
' loads the plan grid from a configurable stored procedure, and RefreshPlanGemarkung loads the
' parcel grid for one plan row. Both grid loaders give known columns a caption, taken either from
' a matching form control or from a localized text, and hide every other column. They can then put
' focus back on a row by its ID.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_Comm_RWCTRY
Imports CalbeTra
Imports CalbeTra.c_format
Imports JalviVia.C_GridDX
Imports ObraBex
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Every query returns ID, short text and long text in that order. Most of them skip rows whose
    ''' UNZULASSIG flag is set, and a NULL flag counts as 0. The HAG and HSG lookups have no such
    ''' filter and load every row.
    ''' </summary>
    Private Sub ValueData()

        ' This query has no ORDER BY, so the database decides the row order, while the other
        ' lookups sort by LDNR.
        uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0) = 0")
        uchSQL(uchWPVKat, "SELECT T_KAT_WPV.ID, T_KAT_WPV.KURZ,T_KAT_WPV.LANG FROM T_KAT_WPV WHERE ISNULL(T_KAT_WPV.UNZULASSIG,0) = 0   ORDER BY T_KAT_WPV.LDNR ")
        uchSQL(uchNutzungsart, " SELECT T_NA.ID, T_NA.KURZ AS NA_KURZ, T_NA.LANG AS NA_LANG FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0) = 0 ORDER BY T_NA.LDNR  ")
        uchSQL(uchMassnahme, " SELECT T_MASSNAHME.ID, T_MASSNAHME.KURZ AS MASS_KURZ, T_MASSNAHME.LANG AS MASS_LANG FROM T_MASSNAHME WHERE ISNULL(T_MASSNAHME.UNZULASSIG,0) = 0 ORDER BY T_MASSNAHME.LDNR  ")
        uchSQL(uchEinheit, " SELECT T_ME.ID, T_ME.KURZ AS ME_KURZ, T_ME.LANG AS ME_LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY T_ME.LDNR  ")
        uchSQL(uchHaGr, " SELECT TSM_HAG_WPV.ID, TSM_HAG_WPV.KURZ AS HAG_KURZ, TSM_HAG_WPV.LANG AS HAG_LANG FROM TSM_HAG_WPV  ORDER BY TSM_HAG_WPV.LDNR  ")
        uchSQL(uchHsGr, " SELECT TSM_HSG_WPV.ID, TSM_HSG_WPV.KURZ AS HSG_KURZ, TSM_HSG_WPV.LANG AS HSG_LANG FROM TSM_HSG_WPV  ORDER BY TSM_HSG_WPV.LDNR  ")
        uchSQL(uchEinschlagsart, " SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ , T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0) = 0 ORDER BY T_EINSCHLAGSART.LDNR  ")
        ' Reads the same table as uchMassnahme, but with unaliased column names.
        uchSQL(uchMass, "SELECT ID,KURZ,LANG FROM T_MASSNAHME WHERE ISNULL(UNZULASSIG,0)=0  ORDER BY LDNR")
        ' The _Nach controls get the same queries as uchEinheit, uchHaGr and uchHsGr, so each pair
        ' offers the same choices.
        uchSQL(uchME_Nach, " SELECT T_ME.ID, T_ME.KURZ AS ME_KURZ, T_ME.LANG AS ME_LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY T_ME.LDNR  ")
        uchSQL(uchHaGr_Nach, " SELECT TSM_HAG_WPV.ID, TSM_HAG_WPV.KURZ AS HAG_KURZ, TSM_HAG_WPV.LANG AS HAG_LANG FROM TSM_HAG_WPV  ORDER BY TSM_HAG_WPV.LDNR  ")
        uchSQL(uchHsGr_Nach, " SELECT TSM_HSG_WPV.ID, TSM_HSG_WPV.KURZ AS HSG_KURZ, TSM_HSG_WPV.LANG AS HSG_LANG FROM TSM_HSG_WPV  ORDER BY TSM_HSG_WPV.LDNR  ")
    End Sub
    ''' <summary>
    ''' Returns the single value in Id_Wpv as it stands.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return Id_Wpv
    End Function

    ''' <summary>
    ''' Reads only the first row of the header procedure. If the procedure returns no row for
    ''' Id_Wpv, Rows(0) throws before any control is changed.
    ''' </summary>
    Private Sub RefreshKopf()

        Dim ListSQLPar As New Collections.Generic.List(Of Microsoft.Data.SqlClient.SqlParameter)
        Dim ParName As String
        Dim Sql As String
        Dim dr As Data.DataRow

        ' Initialisierung

        ParName = "ID_WPV"
        ' The parameter name has to match the procedure's parameter, and the same name is sent to
        ' the plan procedure below.
        ListSQLPar.Add(ParBindInt32(ParName, Id_Wpv))

        Sql = "wfp_WPV_KOPF_SEL"
        dr = Table(Sql, ListSQLPar.ToArray()).Rows(0)

        ' Each lookup control gets its ID, short text and long text from separate result columns.
        uchFWJ.ValueID = dr.Item("ID_T_FWJ").ToString
        uchFWJ.Value = dr.Item("KURZ").ToString
        uchFWJ.ValueLong = dr.Item("LANG").ToString

        uchWaldbesitzer.ValueID = dr.Item("ID_ADR").ToString
        uchWaldbesitzer.Value = dr.Item("WB_NUM").ToString
        uchWaldbesitzer.ValueLong = dr.Item("KURZBEZEICHNUNG").ToString

        uctNummer.Value = dr.Item("NUMMER").ToString
        ucrBemerkung.Value = dr.Item("BEMERKUNG").ToString
        uchWPVKat.ValueID = dr.Item("ID_T_KAT_WPV").ToString
        uchWPVKat.Value = dr.Item("T_KAT_WPV_KURZ").ToString
        uchWPVKat.ValueLong = dr.Item("T_KAT_WPV_LANG").ToString
        ' The dates are passed on as raw objects, without ToString, so a DBNull value reaches the
        ' date controls unconverted.
        ucdLaufzeitbeginn.Value = dr.Item("LAUFZEITBEGINN")
        ucdLaufzeitende.Value = dr.Item("LAUFZEITENDE")
    End Sub

    ''' <summary>
    ''' Reloads the plan grid for Id_Wpv. When SelID is not 0, it focuses the row whose ID column
    ''' shows SelID; when SelID is 0, the grid's default focus is left in place.
    ''' </summary>
    Private Sub RefreshPlanung(ByVal SelID As Integer)
        Dim Lcol As Collection
        Dim Sql As String
        Dim ListSQLPar As New Collections.Generic.List(Of Microsoft.Data.SqlClient.SqlParameter)
        Dim ParName As String
        Dim i As Integer
        Dim fieldname As String
        Dim focusRowHandle As Integer

        ' Initialisierung

        ParName = "ID_WPV" : ListSQLPar.Add(ParBindInt32(ParName, Id_Wpv))

        ' Lcol is indexed by key below. Looking up a key that was not loaded into a VB Collection
        ' throws, so every key used in a Case must appear in this list.
        Lcol = LoadColString(2, "1257,1258,1259,1260", "")

        ' The option SQLspWPVplan can name a different procedure, and an empty value falls back to
        ' the default one. Either procedure has to accept the ID_WPV parameter.
        Sql = C_Optionen.GetText("SQLspWPVplan")
        If Sql = "" Then Sql = "wfp_WPV_PLAN_SEL"
        gcPlanung.DataSource = Table(Sql, ListSQLPar.ToArray())

        With gvPlanung

            ' Any field not named in a Case is hidden, including ID. A new field returned by a
            ' custom procedure therefore stays invisible until it gets its own Case.
            For i = 0 To .Columns.Count - 1
                fieldname = .Columns(i).FieldName

                Select Case fieldname
                    Case "AAA"
                        .Columns(i).Caption = "A3"
                    Case "NA_KURZ"
                        .Columns(i).Caption = uchNutzungsart.ValueCaption
                    Case "MASSNAHME_LANG"
                        .Columns(i).Caption = uchMassnahme.ValueCaption
                    Case "EINSCHLAGSART_KURZ"
                        .Columns(i).Caption = uchEinschlagsart.ValueCaption
                    Case "HAG_KURZ"
                        .Columns(i).Caption = uchHaGr.ValueCaption
                    Case "HSG_KURZ"
                        .Columns(i).Caption = uchHsGr.ValueCaption
                    Case "ME_KURZ"
                        .Columns(i).Caption = uchEinheit.ValueCaption
                    Case "MENGE_PLAN"
                        .Columns(i).Caption = ucnMengePlan.ValueCaption
                        ' The formats fix the number of decimals shown. Quantities get two and
                        ' hectares get four, so 1.23456 hectares shows as 1.2346.
                        gvColumnFormat(.Columns(i), "0.00")
                    Case "MENGE_IST"
                        .Columns(i).Caption = ucnMengeIst.ValueCaption
                        gvColumnFormat(.Columns(i), "0.00")
                    Case "HEKTAR"
                        .Columns(i).Caption = ucnHektar.ValueCaption
                        gvColumnFormat(.Columns(i), "0.0000")
                    Case "ORTSNAME"
                        .Columns(i).Caption = uctOrtname.ValueCaption
                    Case "AUSFUEHRUNG"
                        .Columns(i).Caption = uctAusfuehrung.ValueCaption
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = uctBeschreibung.ValueCaption
                    Case "DATUM_PLAN"
                        .Columns(i).Caption = ucdDatumPlan.ValueCaption
                    Case "DATUM_PLAN_YEAR"
                        ' Year and month captions come from localized texts: plan year is 1260,
                        ' plan month 1259, done year 1258 and done month 1257.
                        .Columns(i).Caption = CType(Lcol("1260"), String)
                    Case "DATUM_PLAN_MONTH"
                        .Columns(i).Caption = CType(Lcol("1259"), String)
                    Case "DATUM_ERLEDIGT"
                        .Columns(i).Caption = ucdDatumErledigt.ValueCaption
                    Case "DATUM_ERLEDIGT_YEAR"
                        .Columns(i).Caption = CType(Lcol("1258"), String)
                    Case "DATUM_ERLEDIGT_MONTH"
                        .Columns(i).Caption = CType(Lcol("1257"), String)
                    Case "JAHR_WIEDERKEHR"
                        .Columns(i).Caption = uccJahrWiederkehr.ValueCaption


                    Case "FREITEXT1"
                        .Columns(i).Caption = uctFreiText1.ValueCaption
                    Case "FREITEXT2"
                        .Columns(i).Caption = uctFreiText2.ValueCaption
                    Case "FREITEXT3"
                        .Columns(i).Caption = uctFreiText3.ValueCaption
                    Case "FREINUM1"
                        .Columns(i).Caption = ucnFreiNum1.ValueCaption
                    Case "FREINUM2"
                        .Columns(i).Caption = ucnFreiNum2.ValueCaption
                    Case "FREINUM3"
                        .Columns(i).Caption = ucnFreiNum3.ValueCaption
                    Case "FREIBIT1"
                        .Columns(i).Caption = uccFreiBit1.ValueCaption
                    Case "FREIBIT2"
                        .Columns(i).Caption = uccFreiBit2.ValueCaption
                    Case "FREIBIT3"
                        .Columns(i).Caption = uccFreiBit3.ValueCaption
                    Case "T_RELTABLE1_KURZ"
                        .Columns(i).Caption = uchRelTable1.ValueCaption
                    Case "T_RELTABLE2_KURZ"
                        .Columns(i).Caption = uchRelTable2.ValueCaption
                    Case "T_RELTABLE3_KURZ"
                        .Columns(i).Caption = uchRelTable3.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select

            Next

        End With

        ' Grouping is cleared and the grid initialized before the lookup, so the search runs over
        ' plain data rows.
        gvPlanung.ClearGrouping()
        gcPlanung.ForceInitialize()
        gvPlanung.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID <> 0 Then
            ' focusRowHandle is still 0 here, so the search starts at the first row. It compares
            ' the ID column's display text with SelID as text; for SelID 42 it looks for "42".
            ' Integer.MinValue is the grid's invalid handle and means no match.
            focusRowHandle = gvPlanung.LocateByDisplayText(focusRowHandle, gvPlanung.Columns("ID"), CStr(SelID))
            If focusRowHandle <> Integer.MinValue Then
                gvPlanung.FocusedRowHandle = focusRowHandle
                ' The handler is called directly with Nothing arguments, so it must not depend on
                ' sender or e. This also runs its work when focus was already on that row and no
                ' change event fired.
                gvPlanung_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the parcel grid for plan row ID_PLAN in the same way as RefreshPlanung. The procedure
    ''' name is fixed here and cannot be changed through an option.
    ''' </summary>
    Private Sub RefreshPlanGemarkung(ByVal ID_PLAN As Integer, ByVal SelID As Integer)
        Dim ListSQLPar As New Collections.Generic.List(Of Microsoft.Data.SqlClient.SqlParameter)
        Dim Lcol As Collection
        Dim ParName As String
        Dim Sql As String
        Dim i As Integer
        Dim fieldname As String
        Dim focusRowHandle As Integer

        ' Initialisierung

        ParName = "ID_WPV_PLAN" : ListSQLPar.Add(ParBindInt32(ParName, ID_PLAN))

        Sql = "wfp_WPV_PLAN_T_GEMARKUNG_SEL"
        gcGem.DataSource = Table(Sql, ListSQLPar.ToArray())

        ' The texts are loaded after the data source is set. Every key used in a Case below must
        ' be in this list, or the Collection lookup throws.
        Lcol = LoadColString(2, "324,325,328,329,619,922,923,924,925,989", "")
        With gvGem

            For i = 0 To .Columns.Count - 1
                fieldname = .Columns(i).FieldName

                Select Case fieldname
                    Case "GEMEINDESCHLUESSEL"
                        .Columns(i).Caption = CType(Lcol("924"), String)
                    Case "GEMEINDE"
                        .Columns(i).Caption = CType(Lcol("619"), String)
                    Case "GEMARKUNGSKENNZAHL"
                        .Columns(i).Caption = CType(Lcol("925"), String)
                    Case "GEMARKUNG"
                        .Columns(i).Caption = CType(Lcol("328"), String)
                    Case "ZAEHLER"
                        .Columns(i).Caption = CType(Lcol("922"), String)
                    Case "NENNER"
                        .Columns(i).Caption = CType(Lcol("923"), String)
                    Case "FLURSTUECK"
                        .Columns(i).Caption = CType(Lcol("329"), String)
                    Case "ORTSNAME"
                        .Columns(i).Caption = CType(Lcol("324"), String)
                    Case "HEKTAR"
                        .Columns(i).Caption = CType(Lcol("325"), String)
                        ' Hectares show four decimals, matching the plan grid's HEKTAR column.
                        gvColumnFormat(.Columns(i), "0.0000")
                    Case Else
                        .Columns(i).Visible = False
                End Select

            Next

        End With

        gvGem.ClearGrouping()
        gcGem.ForceInitialize()
        gvGem.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID <> 0 Then
            ' Same ID search as in the plan grid. Unlike RefreshPlanung, no focus-change handler
            ' is called after the row is focused.
            focusRowHandle = gvGem.LocateByDisplayText(focusRowHandle, gvGem.Columns("ID"), CStr(SelID))
            If focusRowHandle <> Integer.MinValue Then
                gvGem.FocusedRowHandle = focusRowHandle
            End If
        End If

    End Sub

End Class
