' A user control that loads, checks and saves one record's free fields, keyed by Id_Kopf. It holds
' five each of dates, texts, numbers and checkboxes, plus five lookup references. Init sets the
' key and loads localized strings. RefreshData then reads the record through a stored procedure,
' and SaveData makes sure a BEREITSMELDUNG_FREE row exists before writing every control back to
' it. RefreshData also sets IdACL, which the five lookup handlers later use to filter the choices
' they offer, so lookup lists opened before a refresh use the shared default.
Imports System.ComponentModel
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore

Public Class ucBRIRIVO_ControlsBMFrei
    Private KopfID As Integer
    ''' <summary>
    ''' Starts as the shared default ACL. RefreshData replaces it with the record's ID_ACL_ORG when
    ''' that column is not null.
    ''' </summary>
    Private IdACL As Integer = C_SharedData.ID_ACL

    '----------------------------------------------------------------------------------------
    ' Properties
    '----------------------------------------------------------------------------------------

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf() As Integer
        Get
            Return Me.KopfID
        End Get
        Set(ByVal value As Integer)
            Me.KopfID = value
        End Set
    End Property

    '----------------------------------------------------------------------------------------
    ' Methods
    '----------------------------------------------------------------------------------------

    Public Sub Init(ByVal pIdKopf As Integer)
        ' Only stores the key and loads strings, without reading data. RefreshData and SaveData
        ' both depend on Id_Kopf, so call Init before either of them.
        Me.Id_Kopf = pIdKopf

        C_Loc.LoadFormStrings(Me, NameOf(ucBRIRIVO_ControlsBMFrei))
    End Sub

    Public Sub EnableButtons(ByVal Value As Boolean)
        ' The flag is passed inverted, so Value here has the opposite sense of the helper's first
        ' argument.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, Me.gcControlsKopfFrei)
    End Sub

#Region "Refresh"
    Public Sub RefreshData()
        Dim sql As String = "wfp_BRIRIVO_BEREITSMELDUNG_SEL"
        ' The stored procedure's pID_BEREITSMELDUNG parameter takes the header key.
        Dim pars() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindInt32("pID_BEREITSMELDUNG", Id_Kopf)}
        Dim dt As DataTable, dr As DataRow

        dt = C_Data.Table(sql, pars)
        ' When nothing is found, a blank row is added so that Rows(0) exists. Every column below
        ' then reads as DBNull, which leaves texts, numbers and lookups as empty strings and
        ' checkboxes False.
        If dt.Rows.Count = 0 Then dt.Rows.Add(dt.NewRow)
        dr = dt.Rows(0)

        ' Prefers the record's own ACL and falls back to the shared one. The value decides which
        ' entries the lookup queries below return.
        IdACL = If(IsDBNull(dr("ID_ACL_ORG")), C_SharedData.ID_ACL, dr("ID_ACL_ORG"))

        ' Freie Felder
        ucdFreiDatum1.Value = dr("FREIDATUM1")
        ucdFreiDatum2.Value = dr("FREIDATUM2")
        ucdFreiDatum3.Value = dr("FREIDATUM3")
        ucdFreiDatum4.Value = dr("FREIDATUM4")
        ucdFreiDatum5.Value = dr("FREIDATUM5")

        uctFreiText1.Value = dr("FREITEXT1").ToString()
        uctFreiText2.Value = dr("FREITEXT2").ToString()
        uctFreiText3.Value = dr("FREITEXT3").ToString()
        uctFreiText4.Value = dr("FREITEXT4").ToString()
        uctFreiText5.Value = dr("FREITEXT5").ToString()

        ' Numbers are handed over as strings; DBNull becomes an empty string.
        ucnFreiNum1.Value = dr("FREINUM1").ToString()
        ucnFreiNum2.Value = dr("FREINUM2").ToString()
        ucnFreiNum3.Value = dr("FREINUM3").ToString()
        ucnFreiNum4.Value = dr("FREINUM4").ToString()
        ucnFreiNum5.Value = dr("FREINUM5").ToString()

        ' Bit columns may be null, and null is shown as unchecked.
        uccFreiBit1.ValueChecked = If(IsDBNull(dr("FREIBIT1")), False, dr("FREIBIT1"))
        uccFreiBit2.ValueChecked = If(IsDBNull(dr("FREIBIT2")), False, dr("FREIBIT2"))
        uccFreiBit3.ValueChecked = If(IsDBNull(dr("FREIBIT3")), False, dr("FREIBIT3"))
        uccFreiBit4.ValueChecked = If(IsDBNull(dr("FREIBIT4")), False, dr("FREIBIT4"))
        uccFreiBit5.ValueChecked = If(IsDBNull(dr("FREIBIT5")), False, dr("FREIBIT5"))

        ' Each lookup receives its ID plus short and long text. Only the ID column is written back
        ' by SaveData.
        uchRelTable1.ValueID = dr("ID_T_RELTABLE1").ToString()
        uchRelTable1.Value = dr("T_RELTABLE1_KURZ").ToString()
        uchRelTable1.ValueLong = dr("T_RELTABLE1_LANG").ToString()
        uchRelTable2.ValueID = dr("ID_T_RELTABLE2").ToString()
        uchRelTable2.Value = dr("T_RELTABLE2_KURZ").ToString()
        uchRelTable2.ValueLong = dr("T_RELTABLE2_LANG").ToString()
        uchRelTable3.ValueID = dr("ID_T_RELTABLE3").ToString()
        uchRelTable3.Value = dr("T_RELTABLE3_KURZ").ToString()
        uchRelTable3.ValueLong = dr("T_RELTABLE3_LANG").ToString()
        uchRelTable4.ValueID = dr("ID_T_RELTABLE4").ToString()
        uchRelTable4.Value = dr("T_RELTABLE4_KURZ").ToString()
        uchRelTable4.ValueLong = dr("T_RELTABLE4_LANG").ToString()
        uchRelTable5.ValueID = dr("ID_T_RELTABLE5").ToString()
        uchRelTable5.Value = dr("T_RELTABLE5_KURZ").ToString()
        uchRelTable5.ValueLong = dr("T_RELTABLE5_LANG").ToString()
    End Sub
#End Region

#Region "CheckData"
    Public Function CheckData() As Boolean
        Dim tmp As String = ""

        ' Returns False as soon as the helper reports a failed required-field check inside the
        ' group control.
        If Not C_Layout.RequiredCheckDX(tmp, Me.gcControlsKopfFrei) Then Return False

        Return True
    End Function
#End Region

#Region "SaveData"
    ''' <summary>
    ''' The INSERT adds a BEREITSMELDUNG_FREE row only when the header with this ID exists and has
    ''' no free row yet. Saving twice therefore creates no duplicate, and the write below finds a
    ''' row to target. If the header is missing, nothing is inserted.
    ''' </summary>
    Public Function SaveData() As Boolean
        ' Freie Felder neuanlage
        C_Data.ExecuteSQL($"INSERT INTO BEREITSMELDUNG_FREE(ID_BEREITSMELDUNG) 
                           SELECT LD.ID 
                           FROM BEREITSMELDUNG LD 
                           LEFT JOIN BEREITSMELDUNG_FREE F ON F.ID_BEREITSMELDUNG = LD.ID 
                           WHERE F.ID_BEREITSMELDUNG IS  NULL AND LD.ID = {Id_Kopf}")

        ' Save free fields
        Dim sql As String = "BEREITSMELDUNG_FREE"
        Dim key As String = "ID_BEREITSMELDUNG"
        Dim id As String = Id_Kopf
        ' Pairs each column name with the control that supplies its value. The lookup controls map
        ' to the ID_T_RELTABLE columns, matching the ValueID that RefreshData fills.
        Dim fields(,) As Object = {{"FREIDATUM1", Me.ucdFreiDatum1}, {"FREIDATUM2", Me.ucdFreiDatum2}, {"FREIDATUM3", Me.ucdFreiDatum3}, {"FREIDATUM4", Me.ucdFreiDatum4},
                   {"FREIDATUM5", Me.ucdFreiDatum5}, {"FREITEXT1", Me.uctFreiText1}, {"FREITEXT2", Me.uctFreiText2}, {"FREITEXT3", Me.uctFreiText3},
                   {"FREITEXT4", Me.uctFreiText4}, {"FREITEXT5", Me.uctFreiText5}, {"FREINUM1", Me.ucnFreiNum1}, {"FREINUM2", Me.ucnFreiNum2},
                   {"FREINUM3", Me.ucnFreiNum3}, {"FREINUM4", Me.ucnFreiNum4}, {"FREINUM5", Me.ucnFreiNum5}, {"FREIBIT1", Me.uccFreiBit1},
                   {"FREIBIT2", Me.uccFreiBit2}, {"FREIBIT3", Me.uccFreiBit3}, {"FREIBIT4", Me.uccFreiBit4}, {"FREIBIT5", Me.uccFreiBit5},
                   {"ID_T_RELTABLE1", Me.uchRelTable1}, {"ID_T_RELTABLE2", Me.uchRelTable2}, {"ID_T_RELTABLE3", Me.uchRelTable3}, {"ID_T_RELTABLE4", Me.uchRelTable4},
                   {"ID_T_RELTABLE5", Me.uchRelTable5}}
        ' Passes the table, key column, key value as a string, and the column-to-control pairs.
        C_Layout.ExecuteFormatSQL(sql, key, id, fields)
        ' Copies id back into Id_Kopf, converting the string to Integer.
        Id_Kopf = id

        Return True
    End Function
#End Region

#Region "Selection"

#Region "uchRelTable1"
    ''' <summary>
    ''' Fills the first lookup's list on request. It offers rows not flagged UNZULASSIG (null counts
    ''' as allowed) whose type is configured in EINST_REL_POS for module LOGISTIK at position 1. The
    ''' ACL clause built from IdACL narrows them further, and they are ordered by LDNR. A null
    ''' STANDART is returned as 0 in the _STANDART column.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " +
"FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 1) " + WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) + " " +
"ORDER BY T_RELTABLE.LDNR")

    End Sub
#End Region
#Region "uchRelTable2"
    ''' <summary>
    ''' Same query as the first lookup, restricted to position 2.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " +
"FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 2) " + WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) + " " +
"ORDER BY T_RELTABLE.LDNR")
    End Sub
#End Region
#Region "uchRelTable3"
    ''' <summary>
    ''' Same query as the first lookup, restricted to position 3.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " +
"FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 3) " + WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) + " " +
"ORDER BY T_RELTABLE.LDNR")
    End Sub
#End Region
#Region "uchRelTable4"
    ''' <summary>
    ''' Same query as the first lookup, restricted to position 4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " +
"FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 4) " + WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) + " " +
"ORDER BY T_RELTABLE.LDNR")
    End Sub
#End Region
#Region "uchRelTable5"
    ''' <summary>
    ''' Same query as the first lookup, restricted to position 5.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " +
"FROM T_RELTABLE " +
"WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " +
"AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 5) " + WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) + " " +
"ORDER BY T_RELTABLE.LDNR")
    End Sub
#End Region

#End Region

End Class
