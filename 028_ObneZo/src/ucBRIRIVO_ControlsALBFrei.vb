' A user control that shows and edits the extra fields (five each of dates, texts, numbers, flags
' and lookup references) stored for one header record, whose key is held in Id_Kopf. Init sets the
' key and loads the localized strings. RefreshData reads the record through a stored procedure,
' fills the controls and sets IdACL. The five lookup handlers use IdACL to filter their choices,
' so RefreshData should run before a lookup is opened. SaveData makes sure the extra-field row
' exists and then writes every control's value back under the same key.
Imports System.ComponentModel

Public Class ucBRIRIVO_ControlsALBFrei


#Region "Declaration"

    Private KopfID As Integer
    ''' <summary>
    ''' Starts as the shared ACL id. RefreshData replaces it with the record's own ID_ACL_ORG when
    ''' that column is not null, and the lookup queries below then filter by that value.
    ''' </summary>
    Private IdACL As Integer = LanviVo.C_SharedData.ID_ACL

#End Region
#Region "Control declaration"

    ''' <summary>
    ''' Hidden from designer serialization, so the designer never writes a fixed key into the form's
    ''' generated code. The value lives in KopfID.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property Id_Kopf() As Integer
        Get
            Id_Kopf = KopfID
        End Get
        Set(ByVal Value As Integer)
            KopfID = Value
        End Set
    End Property


#End Region
#Region "Control functions"

    ''' <summary>
    ''' Only stores the key and localizes the captions. The controls stay empty until RefreshData is
    ''' called.
    ''' </summary>
    Public Sub Init(ByVal pIdKopf As Integer)

        Id_Kopf = pIdKopf 'KeyID
        WfpLocCore.C_Loc.LoadFormStrings(Me, "ucBRIRIVO_ControlsALBFrei", True) 'Sprache setzen

    End Sub
    Public Sub EnableButtons(ByVal Value As Boolean)
        ' The flag is inverted before it is passed to the layout helper for the group box
        ' gcControlsKopfFrei.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControlsKopfFrei)
    End Sub


#End Region
#Region "DB functions"



    'Daten aktualisieren
    Public Sub RefreshData()

        Dim tpSQL As String = "wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_SEL"
        ' The current Id_Kopf is bound as pID_ANLIEFERBESTAETIGUNG, so the procedure returns the
        ' extra fields for that header.
        Dim tlPar() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_ANLIEFERBESTAETIGUNG", Id_Kopf)}
        Dim tlTab As DataTable = DorlaVex.C_Data.Table(tpSQL, tlPar)
        ' When no row comes back, for example before anything was saved, an empty in-memory row is
        ' added. Every field then reads as DBNull instead of Rows(0) throwing, and the controls
        ' show blanks.
        If tlTab.Rows.Count = 0 Then tlTab.Rows.Add(tlTab.NewRow)
        ' Only the first row is used. Its ID_ACL_ORG, when set, replaces IdACL; on the blank row
        ' it is null, so the shared ACL id is kept.
        Dim tlRow As DataRow = tlTab.Rows(0)


        ' ACL- Zuweisung für DB-Ausgabe
        IdACL = If(IsDBNull(tlRow("ID_ACL_ORG")), LanviVo.C_SharedData.ID_ACL, tlRow("ID_ACL_ORG"))


        ' Date controls get the raw column value, DBNull included. Text and number controls below
        ' get ToString, which turns DBNull into an empty string.
        ucdFreiDatum1.Value = tlRow.Item("FREIDATUM1")
        ucdFreiDatum2.Value = tlRow.Item("FREIDATUM2")
        ucdFreiDatum3.Value = tlRow.Item("FREIDATUM3")
        ucdFreiDatum4.Value = tlRow.Item("FREIDATUM4")
        ucdFreiDatum5.Value = tlRow.Item("FREIDATUM5")
        uctFreiText1.Value = tlRow.Item("FREITEXT1").ToString
        uctFreiText2.Value = tlRow.Item("FREITEXT2").ToString
        uctFreiText3.Value = tlRow.Item("FREITEXT3").ToString
        uctFreiText4.Value = tlRow.Item("FREITEXT4").ToString
        uctFreiText5.Value = tlRow.Item("FREITEXT5").ToString
        ' Number controls are set from strings, so a null number shows as "" rather than 0.
        ucnFreiNum1.Value = tlRow.Item("FREINUM1").ToString
        ucnFreiNum2.Value = tlRow.Item("FREINUM2").ToString
        ucnFreiNum3.Value = tlRow.Item("FREINUM3").ToString
        ucnFreiNum4.Value = tlRow.Item("FREINUM4").ToString
        ucnFreiNum5.Value = tlRow.Item("FREINUM5").ToString
        ' Flags need a Boolean, so DBNull is mapped to False explicitly. A non-null bit is
        ' converted implicitly.
        uccFreiBit1.ValueChecked = If(IsDBNull(tlRow.Item("FREIBIT1")), False, tlRow.Item("FREIBIT1"))
        uccFreiBit2.ValueChecked = If(IsDBNull(tlRow.Item("FREIBIT2")), False, tlRow.Item("FREIBIT2"))
        uccFreiBit3.ValueChecked = If(IsDBNull(tlRow.Item("FREIBIT3")), False, tlRow.Item("FREIBIT3"))
        uccFreiBit4.ValueChecked = If(IsDBNull(tlRow.Item("FREIBIT4")), False, tlRow.Item("FREIBIT4"))
        uccFreiBit5.ValueChecked = If(IsDBNull(tlRow.Item("FREIBIT5")), False, tlRow.Item("FREIBIT5"))
        ' Each lookup gets its ID plus short and long text from the row. Only the ID column is
        ' written back in SaveData; the texts are re-read on the next RefreshData.
        uchRelTable1.ValueID = tlRow.Item("ID_T_RELTABLE1").ToString
        uchRelTable1.Value = tlRow.Item("T_RELTABLE1_KURZ").ToString
        uchRelTable1.ValueLong = tlRow.Item("T_RELTABLE1_LANG").ToString
        uchRelTable2.ValueID = tlRow.Item("ID_T_RELTABLE2").ToString
        uchRelTable2.Value = tlRow.Item("T_RELTABLE2_KURZ").ToString
        uchRelTable2.ValueLong = tlRow.Item("T_RELTABLE2_LANG").ToString
        uchRelTable3.ValueID = tlRow.Item("ID_T_RELTABLE3").ToString
        uchRelTable3.Value = tlRow.Item("T_RELTABLE3_KURZ").ToString
        uchRelTable3.ValueLong = tlRow.Item("T_RELTABLE3_LANG").ToString
        uchRelTable4.ValueID = tlRow.Item("ID_T_RELTABLE4").ToString
        uchRelTable4.Value = tlRow.Item("T_RELTABLE4_KURZ").ToString
        uchRelTable4.ValueLong = tlRow.Item("T_RELTABLE4_LANG").ToString
        uchRelTable5.ValueID = tlRow.Item("ID_T_RELTABLE5").ToString
        uchRelTable5.Value = tlRow.Item("T_RELTABLE5_KURZ").ToString
        uchRelTable5.ValueLong = tlRow.Item("T_RELTABLE5_LANG").ToString

    End Sub

    'Daten überprüfen bevor Sie in die DB gespeichert werden
    Public Function CheckData() As Boolean


        ' Returns the helper's result for the required-field check over the controls in
        ' gcControlsKopfFrei, with an empty first argument.
        Return LanviVo.C_Layout.RequiredCheckDX("", gcControlsKopfFrei)

    End Function

    'Daten in der DB speichern
    Public Function SaveData() As Boolean

        ' Inserts a bare extra-field row only when the header with this ID exists and has no
        ' extra-field row yet. Calling it again inserts nothing, because the LEFT JOIN then finds
        ' a match. This gives the following update a row to write into.
        DorlaVex.C_Data.ExecuteSQL(String.Format("INSERT INTO ANLIEFERBESTAETIGUNG_FREE(ID_ANLIEFERBESTAETIGUNG) 
                           SELECT LD.ID 
                           FROM ANLIEFERBESTAETIGUNG LD 
                           LEFT JOIN ANLIEFERBESTAETIGUNG_FREE F ON F.ID_ANLIEFERBESTAETIGUNG = LD.ID 
                           WHERE F.ID_ANLIEFERBESTAETIGUNG IS  NULL AND LD.ID = {0}", Id_Kopf))

        ' The integer key is implicitly converted to text for the helper, for example 42 becomes
        ' "42".
        Dim tlKeyID As String = Id_Kopf

        ' Pairs each column of ANLIEFERBESTAETIGUNG_FREE with the control that holds its value,
        ' for the row whose ID_ANLIEFERBESTAETIGUNG equals tlKeyID. Lookup controls map only to
        ' their ID_T_RELTABLEn column.
        LanviVo.C_Layout.ExecuteFormatSQL("ANLIEFERBESTAETIGUNG_FREE", "ID_ANLIEFERBESTAETIGUNG", tlKeyID, {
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
                                           })
        'Id_Kopf auf die neue erstellte KeyID aktualisieren
        Id_Kopf = tlKeyID

        ' True is returned on every path that gets here. An error in either SQL call surfaces as
        ' an exception, not as False.
        Return True

    End Function


#End Region

    ''' <summary>
    ''' Supplies the choices for lookup 1: T_RELTABLE entries whose UNZULASSIG is not set, whose
    ''' type is configured in EINST_REL_POS for module LOGISTIK at POS = 1, and which pass the ACL
    ''' clause built from IdACL, ordered by LDNR. A null STANDART is returned as 0 in _STANDART.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 1) " & WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub
    ''' <summary>
    ''' Same query with POS = 2; lookup n uses POS = n and is saved to ID_T_RELTABLEn.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 2) " & WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub
    ''' <summary>
    ''' Same query with POS = 3, feeding ID_T_RELTABLE3.
    ''' </summary>
    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 3) " & WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub
    ''' <summary>
    ''' Same query with POS = 4, feeding ID_T_RELTABLE4.
    ''' </summary>
    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 4) " & WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub
    ''' <summary>
    ''' Same query with POS = 5, feeding ID_T_RELTABLE5. If the position mapping changes, the
    ''' handler, RefreshData and SaveData must change together.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'LOGISTIK' AND POS = 5) " & WfpNGgen.C_Selection.ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

End Class
