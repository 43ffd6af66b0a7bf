' Edits the free fields of one record in LIEFERSCHEIN_FREE, keyed by the id held in Id_Kopf: five
' dates, five texts, five numbers, five check boxes and five lookup references. Init stores the id
' and loads localized captions, and RefreshData then fills every control from one row of a stored
' procedure. SaveData makes sure the free row exists and then writes the control values back.
' RefreshData also sets IdACL, which the five lookup handlers use to filter their choices, so it
' should run before a lookup list is opened.
Imports MidetorNGgen
Imports LanviVo
Imports ObraBex
Imports System.ComponentModel
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports MidetorLocCore
Imports JalviVia

Public Class ucBRIRIVO_ControlsLSCHFrei

#Region " Membervariablen "

    ''' <summary>
    ''' Backing field for Id_Kopf; it is the key passed to the stored procedure and formatted into
    ''' SaveData's insert.
    ''' </summary>
    Private KopfID As Integer
    ''' <summary>
    ''' Starts at the shared default and is replaced by the record's ID_ACL_ORG in RefreshData; any
    ''' lookup opened before RefreshData filters with the default.
    ''' </summary>
    Private IdACL As Integer = LanviVo.C_SharedData.ID_ACL

#End Region


#Region "  Properties  "

    ''' <summary>
    ''' Hidden keeps the designer from writing this value into designer code, so it is only set at
    ''' runtime through Init or SaveData.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Get
            Return KopfID
        End Get
        Set(value As Integer)
            KopfID = value
        End Set
    End Property

#End Region

#Region " Init "

    ''' <summary>
    ''' Stores the id and loads captions only; no data is read until the caller invokes RefreshData.
    ''' </summary>
    Public Sub Init(pIdKopf As Integer)
        Id_Kopf = pIdKopf

        'GUI

        C_Loc.LoadFormStrings(Me, MyBase.Name)

    End Sub
    Public Sub EnableButtons(Value As Boolean)
        ' The argument is negated before it reaches EnabledGroupBoxDX, so a caller's True arrives
        ' there as False.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControlsKopfFrei)

    End Sub

    Public Sub RefreshData()

        Dim tbl As DataTable
        Dim row As DataRow
        ' Name of the stored procedure, which C_Data.Table runs with the parameter array below.
        Dim sql As String = "midetor_BRIRIVO_LIEFERSCHEIN_SEL"
        Dim par() As SqlParameter = {C_Data.ParBindInt32("pID_LIEFERSCHEIN", Id_Kopf)}

        tbl = C_Data.Table(sql, par)
        ' With no matching row, an empty row is added so the reads below still find every column;
        ' each value is then DBNull, so texts become "", check boxes False and IdACL the shared
        ' default.
        If tbl.Rows.Count = 0 Then
            tbl.Rows.Add(tbl.NewRow())
        End If

        ' Only the first row is used, even if the procedure returns more.
        row = tbl.Rows(0)

        '-------------------------------------------
        'Display
        '-------------------------------------------
        IdACL = If(IsDBNull(row("ID_ACL_ORG")), LanviVo.C_SharedData.ID_ACL, row("ID_ACL_ORG"))

        ' The raw value, DBNull included, is handed to the date control as Object rather than
        ' converted.
        ucdFreiDatum1.Value = CType(row("FREIDATUM1"), Object)
        ucdFreiDatum2.Value = CType(row("FREIDATUM2"), Object)
        ucdFreiDatum3.Value = CType(row("FREIDATUM3"), Object)
        ucdFreiDatum4.Value = CType(row("FREIDATUM4"), Object)
        ucdFreiDatum5.Value = CType(row("FREIDATUM5"), Object)
        uctFreiText1.Value = row("FREITEXT1").ToString
        uctFreiText2.Value = row("FREITEXT2").ToString
        uctFreiText3.Value = row("FREITEXT3").ToString
        uctFreiText4.Value = row("FREITEXT4").ToString
        uctFreiText5.Value = row("FREITEXT5").ToString
        ' The number controls receive strings; a DBNull value becomes "" through ToString.
        ucnFreiNum1.Value = row("FREINUM1").ToString
        ucnFreiNum2.Value = row("FREINUM2").ToString
        ucnFreiNum3.Value = row("FREINUM3").ToString
        ucnFreiNum4.Value = row("FREINUM4").ToString
        ucnFreiNum5.Value = row("FREINUM5").ToString
        ' Null check boxes read as unchecked; otherwise the stored value is assigned directly.
        uccFreiBit1.ValueChecked = If(IsDBNull(row("FREIBIT1")), False, row("FREIBIT1"))
        uccFreiBit2.ValueChecked = If(IsDBNull(row("FREIBIT2")), False, row("FREIBIT2"))
        uccFreiBit3.ValueChecked = If(IsDBNull(row("FREIBIT3")), False, row("FREIBIT3"))
        uccFreiBit4.ValueChecked = If(IsDBNull(row("FREIBIT4")), False, row("FREIBIT4"))
        uccFreiBit5.ValueChecked = If(IsDBNull(row("FREIBIT5")), False, row("FREIBIT5"))
        ' Each lookup gets id, short text and long text from the same row; a null id becomes "".
        uchRelTable1.ValueID = row("ID_T_RELTABLE1").ToString
        uchRelTable1.Value = row("T_RELTABLE1_KURZ").ToString
        uchRelTable1.ValueLong = row("T_RELTABLE1_LANG").ToString
        uchRelTable2.ValueID = row("ID_T_RELTABLE2").ToString
        uchRelTable2.Value = row("T_RELTABLE2_KURZ").ToString
        uchRelTable2.ValueLong = row("T_RELTABLE2_LANG").ToString
        uchRelTable3.ValueID = row("ID_T_RELTABLE3").ToString
        uchRelTable3.Value = row("T_RELTABLE3_KURZ").ToString
        uchRelTable3.ValueLong = row("T_RELTABLE3_LANG").ToString
        uchRelTable4.ValueID = row("ID_T_RELTABLE4").ToString
        uchRelTable4.Value = row("T_RELTABLE4_KURZ").ToString
        uchRelTable4.ValueLong = row("T_RELTABLE4_LANG").ToString
        uchRelTable5.ValueID = row("ID_T_RELTABLE5").ToString
        uchRelTable5.Value = row("T_RELTABLE5_KURZ").ToString
        uchRelTable5.ValueLong = row("T_RELTABLE5_LANG").ToString

    End Sub

    ''' <summary>
    ''' Validation is delegated entirely to RequiredCheckDX over the group box; its False is passed
    ''' straight through.
    ''' </summary>
    Public Function CheckData() As Boolean

        If LanviVo.C_Layout.RequiredCheckDX("", gcControlsKopfFrei) = False Then Return False


        Return True

    End Function


    Public Function SaveData() As Boolean

        Dim pID As String

        'Create if not exist
        C_Data.ExecuteSQL(String.Format("INSERT INTO LIEFERSCHEIN_FREE(ID_LIEFERSCHEIN) 
                           SELECT LD.ID 
                           FROM LIEFERSCHEIN LD 
                           LEFT JOIN LIEFERSCHEIN_FREE F ON F.ID_LIEFERSCHEIN = LD.ID 
                           WHERE F.ID_LIEFERSCHEIN IS  NULL AND LD.ID = {0}", Id_Kopf))

        'Save
        pID = CType(Id_Kopf, String)
        ' The insert above adds an empty free row only when LIEFERSCHEIN holds this id and no
        ' LIEFERSCHEIN_FREE row exists yet, so repeated saves do not duplicate it. This call then
        ' writes each listed control into the column paired with it, for the row whose
        ' ID_LIEFERSCHEIN equals pID. If LIEFERSCHEIN lacks the id, the insert adds nothing.
        LanviVo.C_Layout.ExecuteFormatSQL("LIEFERSCHEIN_FREE", "ID_LIEFERSCHEIN", pID,
                                              {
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
                                                  {"FREIBIT5", uccFreiBit5},
                                                  {"ID_T_RELTABLE1", uchRelTable1},
                                                  {"ID_T_RELTABLE2", uchRelTable2},
                                                  {"ID_T_RELTABLE3", uchRelTable3},
                                                  {"ID_T_RELTABLE4", uchRelTable4},
                                                  {"ID_T_RELTABLE5", uchRelTable5}
                                              }
                                              )

        ' pID was built from Id_Kopf, so the round trip gives back the same number, e.g. 42 to
        ' "42" to 42.
        Id_Kopf = CType(pID, Integer)
        ' No path in SaveData returns False.
        Return True

    End Function


    ''' <summary>
    ''' Lists T_RELTABLE rows not flagged UNZULASSIG whose type is configured in EINST_REL_POS for
    ''' module LOGISTIK at position 1. It appends the ACL clause built from IdACL and orders by
    ''' LDNR, and _STANDART is null-coalesced to 0.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        'Sicherstellen, dass nur Datensätze angezeigt werden dürfen, welche das Recht dazu haben

        LanviVo.C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 1) " +
MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) +
" ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same query as the first lookup with position 2, so each lookup shows only the types
    ''' configured for its own slot.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        'Sicherstellen, dass nur Datensätze angezeigt werden dürfen, welche das Recht dazu haben

        LanviVo.C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 2) " +
MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) +
" ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same filter for position 3; the ACL clause again depends on IdACL from RefreshData.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        'Sicherstellen, dass nur Datensätze angezeigt werden dürfen, welche das Recht dazu haben

        LanviVo.C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 3) " +
MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) +
" ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same filter for position 4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        'Sicherstellen, dass nur Datensätze angezeigt werden dürfen, welche das Recht dazu haben

        LanviVo.C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 4) " +
MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) +
" ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same filter for position 5, the last slot; a new slot would need its own handler with the
    ''' next position number.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        'Sicherstellen, dass nur Datensätze angezeigt werden dürfen, welche das Recht dazu haben

        LanviVo.C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 5) " +
MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) +
" ORDER BY T_RELTABLE.LDNR")
    End Sub

#End Region


End Class
