' Loads, validates and saves the free definition fields of one HAB_KOPF record: five relation
' lookups plus five each of date, text, number and check fields, split over two group boxes.
' RefreshData reads the record through a stored procedure and, for a new record (IdHabKopf 0),
' prefills the unlocked relation lookups with configured defaults. It also stores the ACL id that
' the five ValueDataSource handlers use to filter their lists, so RefreshData should run before
' those lists open. CheckData checks the required fields, and SaveData writes every control back
' to HAB_KOPF_DEF and keeps the resulting key.
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports WfpNGgen

Public Class ucControlsHabKopfFree
    Inherits XtraUserControl

    Public Sub New()

        InitializeComponent()

    End Sub

    Public Sub Init()
        ' Applies localized captions to this control under its own name, then marks the required
        ' inputs using the "HAB_LOS_POLTER" setting.
        C_Loc.LoadFormStrings(Me, Me.Name)
        C_Controls.RefreshEingabePlicht(MyBase.Controls, "HAB_LOS_POLTER")
    End Sub

    ''' <summary>
    ''' Both group boxes receive the inverted flag, so they always get the same state.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHABKopfDef_Rel)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHABKopfDef_Frei)
    End Sub
    ''' <summary>
    ''' Set by RefreshData and read by every ValueDataSource handler to build the ACL filter. Until
    ''' RefreshData has run, it keeps the Integer default of 0.
    ''' </summary>
    Dim Id_Acl As Integer
    ''' <summary>
    ''' Fills all controls from the record selected by IdHabKopf and returns the raw row so callers
    ''' can read further columns from it.
    ''' </summary>
    Public Function RefreshData() As DataRow
        Dim lReader As DataRow

        Dim lSQL As String = "wfp_HAB_KOPF_SEL"
        Dim lPars = {
            C_Data.ParBindInt32("ID_KOPF", IdHabKopf)
        }
        ' Takes the first row without checking, so the procedure must return at least one row,
        ' even for IdHabKopf 0, or indexing throws.
        lReader = C_Data.Table(lSQL, lPars).Rows(0)


        ' A new record has no stored ACL yet, so it uses the shared session value. A saved record
        ' uses the one stored on the record.
        If IdHabKopf = 0 Then
            Id_Acl = C_SharedData.ID_ACL
        Else
            ' Prefixing "0" turns a DBNull or empty value into "0", giving 0. A stored "12"
            ' becomes "012", giving 12.
            Id_Acl = CInt("0" & lReader.Item("ID_ACL").ToString)
        End If

        ' Defaults are looked up only for a new record whose lookup is not locked. In every other
        ' case, including a locked lookup on a new record, the values come from the procedure's
        ' row. The query picks the first admissible entry flagged STANDART=1 whose type
        ' EINST_REL_POS assigns to HAB_KOPF position 1, in LDNR order, within the ACL filter.
        If IdHabKopf = 0 AndAlso uchRelTable1.ValueLock = False Then
            Dim lDt As DataTable = C_Data.Table(
            "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
            ' With no matching default, the lookup keeps whatever values it already holds.
            If lDt.Rows.Count > 0 Then
                uchRelTable1.ValueID = lDt.Rows(0).Item("ID").ToString
                uchRelTable1.Value = lDt.Rows(0).Item("KURZ").ToString
                uchRelTable1.ValueLong = lDt.Rows(0).Item("LANG").ToString
            End If
            lDt = Nothing
        Else
            ' DBNull columns become empty strings through ToString, so an unset relation clears
            ' the lookup.
            uchRelTable1.ValueID = lReader.Item("HK_DEF_ID_RELTABLE1").ToString
            uchRelTable1.Value = lReader.Item("T_RELTABLE1_KURZ").ToString
            uchRelTable1.ValueLong = lReader.Item("T_RELTABLE1_LANG").ToString
        End If
        ' Same rule as slot 1, for EINST_REL_POS position 2 and the second lookup.
        If IdHabKopf = 0 AndAlso uchRelTable2.ValueLock = False Then
            Dim lDt As DataTable = C_Data.Table(
            "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
            If lDt.Rows.Count > 0 Then
                uchRelTable2.ValueID = lDt.Rows(0).Item("ID").ToString
                uchRelTable2.Value = lDt.Rows(0).Item("KURZ").ToString
                uchRelTable2.ValueLong = lDt.Rows(0).Item("LANG").ToString
            End If
            lDt = Nothing
        Else
            uchRelTable2.ValueID = lReader.Item("HK_DEF_ID_RELTABLE2").ToString
            uchRelTable2.Value = lReader.Item("T_RELTABLE2_KURZ").ToString
            uchRelTable2.ValueLong = lReader.Item("T_RELTABLE2_LANG").ToString
        End If
        ' Same rule as slot 1, for EINST_REL_POS position 3.
        If IdHabKopf = 0 AndAlso uchRelTable3.ValueLock = False Then
            Dim lDt As DataTable = C_Data.Table(
            "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
            If lDt.Rows.Count > 0 Then
                uchRelTable3.ValueID = lDt.Rows(0).Item("ID").ToString
                uchRelTable3.Value = lDt.Rows(0).Item("KURZ").ToString
                uchRelTable3.ValueLong = lDt.Rows(0).Item("LANG").ToString
            End If
            lDt = Nothing
        Else
            uchRelTable3.ValueID = lReader.Item("HK_DEF_ID_RELTABLE3").ToString
            uchRelTable3.Value = lReader.Item("T_RELTABLE3_KURZ").ToString
            uchRelTable3.ValueLong = lReader.Item("T_RELTABLE3_LANG").ToString
        End If
        ' Same rule as slot 1, for EINST_REL_POS position 4.
        If IdHabKopf = 0 AndAlso uchRelTable4.ValueLock = False Then
            Dim lDt As DataTable = C_Data.Table(
            "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
            If lDt.Rows.Count > 0 Then
                uchRelTable4.ValueID = lDt.Rows(0).Item("ID").ToString
                uchRelTable4.Value = lDt.Rows(0).Item("KURZ").ToString
                uchRelTable4.ValueLong = lDt.Rows(0).Item("LANG").ToString
            End If
            lDt = Nothing
        Else
            uchRelTable4.ValueID = lReader.Item("HK_DEF_ID_RELTABLE4").ToString
            uchRelTable4.Value = lReader.Item("T_RELTABLE4_KURZ").ToString
            uchRelTable4.ValueLong = lReader.Item("T_RELTABLE4_LANG").ToString
        End If
        ' Same rule as slot 1, for EINST_REL_POS position 5.
        If IdHabKopf = 0 AndAlso uchRelTable5.ValueLock = False Then
            Dim lDt As DataTable = C_Data.Table(
            "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
            If lDt.Rows.Count > 0 Then
                uchRelTable5.ValueID = lDt.Rows(0).Item("ID").ToString
                uchRelTable5.Value = lDt.Rows(0).Item("KURZ").ToString
                uchRelTable5.ValueLong = lDt.Rows(0).Item("LANG").ToString
            End If
            lDt = Nothing
        Else
            uchRelTable5.ValueID = lReader.Item("HK_DEF_ID_RELTABLE5").ToString
            uchRelTable5.Value = lReader.Item("T_RELTABLE5_KURZ").ToString
            uchRelTable5.ValueLong = lReader.Item("T_RELTABLE5_LANG").ToString
        End If
        ' Date values are passed as raw objects, so a DBNull reaches the date control unchanged
        ' rather than becoming a string.
        ucdFreiDatum1.Value = lReader.Item("HK_DEF_FREIDATUM1")
        ucdFreiDatum2.Value = lReader.Item("HK_DEF_FREIDATUM2")
        ucdFreiDatum3.Value = lReader.Item("HK_DEF_FREIDATUM3")
        ucdFreiDatum4.Value = lReader.Item("HK_DEF_FREIDATUM4")
        ucdFreiDatum5.Value = lReader.Item("HK_DEF_FREIDATUM5")
        uctFreiText1.Value = lReader.Item("HK_DEF_FREITEXT1").ToString
        uctFreiText2.Value = lReader.Item("HK_DEF_FREITEXT2").ToString
        uctFreiText3.Value = lReader.Item("HK_DEF_FREITEXT3").ToString
        uctFreiText4.Value = lReader.Item("HK_DEF_FREITEXT4").ToString
        uctFreiText5.Value = lReader.Item("HK_DEF_FREITEXT5").ToString
        ' The numeric controls receive the value as a string, and DBNull becomes an empty string.
        ucnFreiNum1.Value = lReader.Item("HK_DEF_FREINUM1").ToString
        ucnFreiNum2.Value = lReader.Item("HK_DEF_FREINUM2").ToString
        ucnFreiNum3.Value = lReader.Item("HK_DEF_FREINUM3").ToString
        ucnFreiNum4.Value = lReader.Item("HK_DEF_FREINUM4").ToString
        ucnFreiNum5.Value = lReader.Item("HK_DEF_FREINUM5").ToString
        ' CBool throws on DBNull, so these five bit columns must come back non-null from the
        ' procedure.
        uccFreiBit1.ValueChecked = CBool(lReader.Item("HK_DEF_FREIBIT1"))
        uccFreiBit2.ValueChecked = CBool(lReader.Item("HK_DEF_FREIBIT2"))
        uccFreiBit3.ValueChecked = CBool(lReader.Item("HK_DEF_FREIBIT3"))
        uccFreiBit4.ValueChecked = CBool(lReader.Item("HK_DEF_FREIBIT4"))
        uccFreiBit5.ValueChecked = CBool(lReader.Item("HK_DEF_FREIBIT5"))
        Return lReader
    End Function

    ''' <summary>
    ''' Returns False as soon as the relation group fails its required check, so the free-field
    ''' group is checked only after the first one passes.
    ''' </summary>
    Public Function CheckData() As Boolean

        If Not LanviVo.C_Layout.RequiredCheckDX("", gcHABKopfDef_Rel) Then
            Return False
        End If
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcHABKopfDef_Frei) Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Saves the record and returns its key, which is also kept in IdHabKopf.
    ''' </summary>
    Public Function SaveData() As Integer
        Dim IdValue As String = CStr(Me.IdHabKopf)
        ' Each pair maps a HAB_KOPF_DEF column to the control whose value is written there, keyed
        ' by ID_HAB_KOPF = IdValue.
        LanviVo.C_Layout.ExecuteFormatSQL("HAB_KOPF_DEF", "ID_HAB_KOPF", IdValue, {
            {"ID_T_RELTABLE1", uchRelTable1},
            {"ID_T_RELTABLE2", uchRelTable2},
            {"ID_T_RELTABLE3", uchRelTable3},
            {"ID_T_RELTABLE4 ", uchRelTable4},
            {"ID_T_RELTABLE5", uchRelTable5},
            {"FREIDATUM1", ucdFreiDatum1},
            {"FREIDATUM2", ucdFreiDatum2},
            {"FREIDATUM3", ucdFreiDatum3},
            {"FREIDATUM4", ucdFreiDatum4},
            {"FREIDATUM5", ucdFreiDatum5},
            {"FREITEXT1", uctFreiText1},
            {"FREITEXT2", uctFreiText2},
            {"FREITEXT3", uctFreiText3},
            {"FREITEXT4", uctFreiText4},
            {"FREITEXT5", uctFreiText5},
            {"FREINUM1", ucnFreiNum1},
            {"FREINUM2", ucnFreiNum2},
            {"FREINUM3", ucnFreiNum3},
            {"FREINUM4", ucnFreiNum4},
            {"FREINUM5", ucnFreiNum5},
            {"FREIBIT1", uccFreiBit1},
            {"FREIBIT2", uccFreiBit2},
            {"FREIBIT3", uccFreiBit3},
            {"FREIBIT4", uccFreiBit4},
            {"FREIBIT5", uccFreiBit5}
        })


        ' The key is re-read from IdValue after the call, so whatever IdValue holds then becomes
        ' the current record id used by later RefreshData calls.
        Me.IdHabKopf = CInt(IdValue)
        Return Me.IdHabKopf
    End Function

    ''' <summary>
    ''' Hidden from designer serialization, so the designer never writes a value for it into the
    ''' generated code. A value of 0 selects the new-record path in RefreshData.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer

    ''' <summary>
    ''' Supplies the full pick list when the first lookup requests data. Unlike the default query in
    ''' RefreshData, it lists every admissible entry, not only STANDART=1 ones, and adds
    ''' BESCHREIBUNG and a _STANDART flag where NULL reads as 0. It uses position 1 and the Id_Acl
    ''' from the last RefreshData.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
    End Sub

    ''' <summary>
    ''' Same list rule as the first lookup, for EINST_REL_POS position 2.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
    End Sub
    ''' <summary>
    ''' Same list rule as the first lookup, for EINST_REL_POS position 3.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
    End Sub
    ''' <summary>
    ''' Same list rule as the first lookup, for EINST_REL_POS position 4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
    End Sub
    ''' <summary>
    ''' Same list rule as the first lookup, for EINST_REL_POS position 5. Each handler's position
    ''' must match the one RefreshData uses for that lookup's defaults.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
             & " FROM T_RELTABLE" _
             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", Id_Acl) _
             & " ORDER BY T_RELTABLE.LDNR"
            )
    End Sub
End Class
