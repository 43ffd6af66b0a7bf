' Edits the free fields of one transport order header: five dates, texts, numbers, checkboxes and
' five lookup fields from T_RELTABLE. Init stores the header id and loads localized strings.
' RefreshData reads the record through a stored procedure, fills the editors and takes over the
' record's ACL id. CheckData validates required editors in the group box, and SaveData makes sure
' a TRANSPORTAUFTRAG_FREE row exists before writing the editor values back. RefreshData should run
' before any lookup list opens, because the lookup queries filter by the ACL id it sets.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports Microsoft.Data.SqlClient

Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Public Class ucBRIRIVO_ControlsTAFrei
    ''' <summary>
    ''' Backing field for Id_Kopf; the header id that keys the stored procedure read, the insert and
    ''' the save.
    ''' </summary>
    Dim KopfID As Integer

    ''' <summary>
    ''' Starts with the shared default ACL id and is replaced on each RefreshData; every lookup
    ''' query builds its ACL filter from this value.
    ''' </summary>
    Dim IdACL As Integer = C_SharedData.ID_ACL


    ''' <summary>
    ''' Hidden from designer serialization so a header id set at runtime is never written into the
    ''' form's designer code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Get
            Return KopfID
        End Get
        Set(ByVal value As Integer)
            KopfID = value
        End Set
    End Property


    ''' <summary>
    ''' Call this first: RefreshData and SaveData both key on Id_Kopf. Localized strings are loaded
    ''' using the control's own name.
    ''' </summary>
    Public Sub Init(ByVal pIdKopf As Integer)
        Me.Id_Kopf = pIdKopf
        C_Loc.LoadFormStrings(Me, Me.Name, True)
    End Sub

    ''' <summary>
    ''' The flag is inverted before it reaches EnabledGroupBoxDX, so passing True sends False for
    ''' the whole group box; keep the inversion in mind when changing callers.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControlsKopfFrei)
    End Sub



    Public Sub RefreshData()

        '// Daten anzeigen
        Dim vrows As DataTable
        Dim vrow As DataRow
        Dim vSQL As String

        ' A single parameter carries the header id to the stored procedure.
        Dim vPara(0) As SqlParameter
        vSQL = "midetor_BRIRIVO_TRANSPORTAUFTRAG_SEL"
        vPara(0) = C_Data.ParBindInt32("pID_TRANSPORTAUFTRAG", Id_Kopf)

        vrows = C_Data.Table(vSQL, vPara)

        ' With no stored record yet, a blank row is added so the editors below receive DBNull
        ' values and come up empty instead of Rows(0) throwing.
        If vrows.Rows.Count = 0 Then
            vrows.Rows.Add(vrows.NewRow)
        End If

        vrow = vrows.Rows(0)

        '// ACL
        IdACL = If(IsDBNull(vrow!ID_ACL_ORG), LanviVo.C_SharedData.ID_ACL, vrow!ID_ACL_ORG)

        'Freitext
        ucdFreiDatum1.Value = vrow!FREIDATUM1
        ' Date editors get the raw column value, DBNull included. The text and number editors
        ' below use ToString, which turns DBNull into an empty string.
        ucdFreiDatum2.Value = vrow!FREIDATUM2
        ucdFreiDatum3.Value = vrow!FREIDATUM3
        ucdFreiDatum4.Value = vrow!FREIDATUM4
        ucdFreiDatum5.Value = vrow!FREIDATUM5

        uctFreiText1.Value = vrow!FREITEXT1.ToString
        uctFreiText2.Value = vrow!FREITEXT2.ToString
        uctFreiText3.Value = vrow!FREITEXT3.ToString
        uctFreiText4.Value = vrow!FREITEXT4.ToString
        uctFreiText5.Value = vrow!FREITEXT5.ToString

        ' Numbers reach their editors as strings, so a null column shows as an empty field rather
        ' than zero.
        ucnFreiNum1.Value = vrow!FREINUM1.ToString
        ucnFreiNum2.Value = vrow!FREINUM2.ToString
        ucnFreiNum3.Value = vrow!FREINUM3.ToString
        ucnFreiNum4.Value = vrow!FREINUM4.ToString
        ucnFreiNum5.Value = vrow!FREINUM5.ToString

        ' Checkboxes need a Boolean, so DBNull maps to False; otherwise the stored bit value is
        ' used.
        uccFreiBit1.ValueChecked = If(IsDBNull(vrow!FREIBIT1), False, vrow!FREIBIT1)
        uccFreiBit2.ValueChecked = If(IsDBNull(vrow!FREIBIT2), False, vrow!FREIBIT2)
        uccFreiBit3.ValueChecked = If(IsDBNull(vrow!FREIBIT3), False, vrow!FREIBIT3)
        uccFreiBit4.ValueChecked = If(IsDBNull(vrow!FREIBIT4), False, vrow!FREIBIT4)
        uccFreiBit5.ValueChecked = If(IsDBNull(vrow!FREIBIT5), False, vrow!FREIBIT5)

        '// Reltable für Freitextfelder
        uchRelTable1.ValueID = vrow!ID_T_RELTABLE1.ToString
        ' Each lookup gets its id plus short and long text from the same row, so it can show its
        ' text without querying T_RELTABLE.
        uchRelTable1.Value = vrow!T_RELTABLE1_KURZ.ToString
        uchRelTable1.ValueLong = vrow!T_RELTABLE1_LANG.ToString

        uchRelTable2.ValueID = vrow!ID_T_RELTABLE2.ToString
        uchRelTable2.Value = vrow!T_RELTABLE2_KURZ.ToString
        uchRelTable2.ValueLong = vrow!T_RELTABLE2_LANG.ToString

        uchRelTable3.ValueID = vrow!ID_T_RELTABLE3.ToString
        uchRelTable3.Value = vrow!T_RELTABLE3_KURZ.ToString
        uchRelTable3.ValueLong = vrow!T_RELTABLE3_LANG.ToString

        uchRelTable4.ValueID = vrow!ID_T_RELTABLE4.ToString
        uchRelTable4.Value = vrow!T_RELTABLE4_KURZ.ToString
        uchRelTable4.ValueLong = vrow!T_RELTABLE4_LANG.ToString

        uchRelTable5.ValueID = vrow!ID_T_RELTABLE5.ToString
        uchRelTable5.Value = vrow!T_RELTABLE5_KURZ.ToString
        uchRelTable5.ValueLong = vrow!T_RELTABLE5_LANG.ToString

    End Sub

    ''' <summary>
    ''' Returns False as soon as the required-field check on the group box fails, and True
    ''' otherwise.
    ''' </summary>
    Public Function CheckData() As Boolean

        If Not C_Layout.RequiredCheckDX("", gcControlsKopfFrei) Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Saves in two steps: create the free-field row if it is missing, then write all editor values
    ''' into it.
    ''' </summary>
    Public Function SaveData() As Boolean

        '// Figur Freitext anlegen sofern noch nicht vorhanden
        Dim vSQLInSupply = String.Format("INSERT INTO TRANSPORTAUFTRAG_FREE(ID_TRANSPORTAUFTRAG) 
                           SELECT LD.ID 
                           FROM TRANSPORTAUFTRAG LD 
                           LEFT JOIN TRANSPORTAUFTRAG_FREE F ON F.ID_TRANSPORTAUFTRAG = LD.ID 
                           WHERE F.ID_TRANSPORTAUFTRAG IS  NULL AND LD.ID = {0}", Id_Kopf)

        ' The LEFT JOIN with IS NULL inserts only when the order exists in TRANSPORTAUFTRAG and
        ' has no free row yet. Repeated saves therefore never duplicate the row, and an id unknown
        ' in TRANSPORTAUFTRAG inserts nothing.
        C_Data.ExecuteSQL(vSQLInSupply)


        Dim vSQL = "TRANSPORTAUFTRAG_FREE"
        Dim vIDName = "ID_TRANSPORTAUFTRAG"
        ' The integer id is passed on as a string, for example 42 becomes "42".
        Dim vID As String = Id_Kopf

        ' Each pair maps a column to the editor holding its value. Lookups map only to their ID
        ' column, so their short and long texts are not written here.
        Dim vData(,) = {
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

        ' Writes the column/editor pairs into TRANSPORTAUFTRAG_FREE for the row whose
        ' ID_TRANSPORTAUFTRAG equals vID.
        C_Layout.ExecuteFormatSQL(vSQL, vIDName, vID, vData)

        Id_Kopf = vID


        ' Returns True on every path through this method; errors from the SQL calls are not caught
        ' here and reach the caller.
        Return True

    End Function

#Region "Vorbelegungen Reltable"


    ''' <summary>
    ''' Fills lookup 1 with T_RELTABLE entries not marked UNZULASSIG, whose type EINST_REL_POS
    ''' assigns to module LOGISTIK, position 1. The ACL clause from IdACL is appended before ORDER
    ''' BY LDNR. _STANDART returns the default flag, with NULL read as 0.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, " &
                               "T_RELTABLE.KURZ, " &
                               "T_RELTABLE.LANG, " &
                               "T_RELTABLE.BESCHREIBUNG , " &
                               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                               "FROM T_RELTABLE " &
                               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 1) " &
                               MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) &
                               " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as lookup 1, but restricted to types configured for position 2.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, " &
                               "T_RELTABLE.KURZ, " &
                               "T_RELTABLE.LANG , " &
                               "T_RELTABLE.BESCHREIBUNG , " &
                               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                               "FROM T_RELTABLE " &
                               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 2) " &
                               MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) &
                               " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same query, restricted to types configured for position 3.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, " &
                               "T_RELTABLE.KURZ, " &
                               "T_RELTABLE.LANG , " &
                               "T_RELTABLE.BESCHREIBUNG , " &
                               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                               "FROM T_RELTABLE " &
                               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 3) " &
                               MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) &
                               " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same query, restricted to types configured for position 4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, " &
                               "T_RELTABLE.KURZ, " &
                               "T_RELTABLE.LANG , " &
                               "T_RELTABLE.BESCHREIBUNG, " &
                               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                               "FROM T_RELTABLE " &
                               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 4) " &
                               MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) &
                               " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same query, restricted to types configured for position 5; the POS value always equals the
    ''' field number.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, " &
                               "T_RELTABLE.KURZ, " &
                               "T_RELTABLE.LANG , " &
                               "T_RELTABLE.BESCHREIBUNG , " &
                               "ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                               "FROM T_RELTABLE " &
                               "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                               "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 5) " &
                               MidetorNGgen.C_Selection.ACL("T_RELTABLE", IdACL) &
                               " ORDER BY T_RELTABLE.LDNR")


    End Sub


#End Region


End Class
