Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnDATUM_PROTOKOLL = New Global.System.Data.DataColumn("DATUM_PROTOKOLL", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_PROTOKOLL)
            Me.columnKORR_FAKTOR = New Global.System.Data.DataColumn("KORR_FAKTOR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKORR_FAKTOR)
            Me.columnZUSATZTEXT = New Global.System.Data.DataColumn("ZUSATZTEXT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUSATZTEXT)
            Me.columnT_STEH_WUCHSREGION_KURZ = New Global.System.Data.DataColumn("T_STEH_WUCHSREGION_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_STEH_WUCHSREGION_KURZ)
            Me.columnT_STEH_WUCHSREGION_LANG = New Global.System.Data.DataColumn("T_STEH_WUCHSREGION_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_STEH_WUCHSREGION_LANG)
            Me.columnID_ADR_WB = New Global.System.Data.DataColumn("ID_ADR_WB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_WB)
            Me.columnADRNUMMER = New Global.System.Data.DataColumn("ADRNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRNUMMER)
            Me.columnADRKURZ = New Global.System.Data.DataColumn("ADRKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRKURZ)
            Me.columnBEMERKUNG_INTERN = New Global.System.Data.DataColumn("BEMERKUNG_INTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_INTERN)
            Me.columnT_OBJEKT_KURZ = New Global.System.Data.DataColumn("T_OBJEKT_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_OBJEKT_KURZ)
            Me.columnT_OBJEKT_LANG = New Global.System.Data.DataColumn("T_OBJEKT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_OBJEKT_LANG)
            Me.columnT_PROJEKT_KURZ = New Global.System.Data.DataColumn("T_PROJEKT_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PROJEKT_KURZ)
            Me.columnT_PROJEKT_LANG = New Global.System.Data.DataColumn("T_PROJEKT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PROJEKT_LANG)
            Me.columnT_RELTABLE1_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE1_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_BESCHRIFTUNG)
            Me.columnT_RELTABLE1_KURZ = New Global.System.Data.DataColumn("T_RELTABLE1_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_KURZ)
            Me.columnT_RELTABLE1_LANG = New Global.System.Data.DataColumn("T_RELTABLE1_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_LANG)
            Me.columnT_RELTABLE2_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE2_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_BESCHRIFTUNG)
            Me.columnT_RELTABLE2_KURZ = New Global.System.Data.DataColumn("T_RELTABLE2_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_KURZ)
            Me.columnT_RELTABLE2_LANG = New Global.System.Data.DataColumn("T_RELTABLE2_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_LANG)
            Me.columnT_RELTABLE3_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE3_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_BESCHRIFTUNG)
            Me.columnT_RELTABLE3_KURZ = New Global.System.Data.DataColumn("T_RELTABLE3_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_KURZ)
            Me.columnT_RELTABLE3_LANG = New Global.System.Data.DataColumn("T_RELTABLE3_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_LANG)
            Me.columnT_RELTABLE4_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE4_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_BESCHRIFTUNG)
            Me.columnT_RELTABLE4_KURZ = New Global.System.Data.DataColumn("T_RELTABLE4_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_KURZ)
            Me.columnT_RELTABLE4_LANG = New Global.System.Data.DataColumn("T_RELTABLE4_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_LANG)
            Me.columnT_RELTABLE5_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE5_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_BESCHRIFTUNG)
            Me.columnT_RELTABLE5_KURZ = New Global.System.Data.DataColumn("T_RELTABLE5_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_KURZ)
            Me.columnT_RELTABLE5_LANG = New Global.System.Data.DataColumn("T_RELTABLE5_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_LANG)
            Me.columnT_RELTABLE6_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE6_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE6_BESCHRIFTUNG)
            Me.columnT_RELTABLE6_KURZ = New Global.System.Data.DataColumn("T_RELTABLE6_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE6_KURZ)
            Me.columnT_RELTABLE6_LANG = New Global.System.Data.DataColumn("T_RELTABLE6_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE6_LANG)
            Me.columnT_RELTABLE7_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE7_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE7_BESCHRIFTUNG)
            Me.columnT_RELTABLE7_KURZ = New Global.System.Data.DataColumn("T_RELTABLE7_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE7_KURZ)
            Me.columnT_RELTABLE7_LANG = New Global.System.Data.DataColumn("T_RELTABLE7_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE7_LANG)
            Me.columnT_RELTABLE8_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE8_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE8_BESCHRIFTUNG)
            Me.columnT_RELTABLE8_KURZ = New Global.System.Data.DataColumn("T_RELTABLE8_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE8_KURZ)
            Me.columnT_RELTABLE8_LANG = New Global.System.Data.DataColumn("T_RELTABLE8_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE8_LANG)
            Me.columnT_RELTABLE9_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE9_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE9_BESCHRIFTUNG)
            Me.columnT_RELTABLE9_KURZ = New Global.System.Data.DataColumn("T_RELTABLE9_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE9_KURZ)
            Me.columnT_RELTABLE9_LANG = New Global.System.Data.DataColumn("T_RELTABLE9_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE9_LANG)
            Me.columnT_RELTABLE10_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE10_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE10_BESCHRIFTUNG)
            Me.columnT_RELTABLE10_KURZ = New Global.System.Data.DataColumn("T_RELTABLE10_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE10_KURZ)
            Me.columnT_RELTABLE10_LANG = New Global.System.Data.DataColumn("T_RELTABLE10_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE10_LANG)
            Me.columnT_RELTABLE11_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE11_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE11_BESCHRIFTUNG)
            Me.columnT_RELTABLE11_KURZ = New Global.System.Data.DataColumn("T_RELTABLE11_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE11_KURZ)
            Me.columnT_RELTABLE11_LANG = New Global.System.Data.DataColumn("T_RELTABLE11_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE11_LANG)
            Me.columnT_RELTABLE12_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE12_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE12_BESCHRIFTUNG)
            Me.columnT_RELTABLE12_KURZ = New Global.System.Data.DataColumn("T_RELTABLE12_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE12_KURZ)
            Me.columnT_RELTABLE12_LANG = New Global.System.Data.DataColumn("T_RELTABLE12_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE12_LANG)
            Me.columnT_RELTABLE13_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE13_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE13_BESCHRIFTUNG)
            Me.columnT_RELTABLE13_KURZ = New Global.System.Data.DataColumn("T_RELTABLE13_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE13_KURZ)
            Me.columnT_RELTABLE13_LANG = New Global.System.Data.DataColumn("T_RELTABLE13_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE13_LANG)
            Me.columnT_RELTABLE14_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE14_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE14_BESCHRIFTUNG)
            Me.columnT_RELTABLE14_KURZ = New Global.System.Data.DataColumn("T_RELTABLE14_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE14_KURZ)
            Me.columnT_RELTABLE14_LANG = New Global.System.Data.DataColumn("T_RELTABLE14_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE14_LANG)
            Me.columnT_RELTABLE15_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE15_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE15_BESCHRIFTUNG)
            Me.columnT_RELTABLE15_KURZ = New Global.System.Data.DataColumn("T_RELTABLE15_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE15_KURZ)
            Me.columnT_RELTABLE15_LANG = New Global.System.Data.DataColumn("T_RELTABLE15_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE15_LANG)
            Me.columnT_RELTABLE16_BESCHRIFTUNG = New Global.System.Data.DataColumn("T_RELTABLE16_BESCHRIFTUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE16_BESCHRIFTUNG)
            Me.columnT_RELTABLE16_KURZ = New Global.System.Data.DataColumn("T_RELTABLE16_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE16_KURZ)
            Me.columnT_RELTABLE16_LANG = New Global.System.Data.DataColumn("T_RELTABLE16_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE16_LANG)
            Me.columnADRWB_NUMMER = New Global.System.Data.DataColumn("ADRWB_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_NUMMER)
            Me.columnADRWB_KURZ = New Global.System.Data.DataColumn("ADRWB_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_KURZ)
            Me.columnADRWB_FIRMA = New Global.System.Data.DataColumn("ADRWB_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_FIRMA)
            Me.columnADRWB_ANREDE = New Global.System.Data.DataColumn("ADRWB_ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_ANREDE)
            Me.columnADRWB_VORNAME = New Global.System.Data.DataColumn("ADRWB_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_VORNAME)
            Me.columnADRWB_NAME = New Global.System.Data.DataColumn("ADRWB_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_NAME)
            Me.columnADRWB_STRASSE = New Global.System.Data.DataColumn("ADRWB_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_STRASSE)
            Me.columnADRWB_PLZ = New Global.System.Data.DataColumn("ADRWB_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_PLZ)
            Me.columnADRWB_ORT = New Global.System.Data.DataColumn("ADRWB_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRWB_ORT)
            Me.columnBEMERKUNG_EXTERN = New Global.System.Data.DataColumn("BEMERKUNG_EXTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_EXTERN)
            Me.columnNUTZUNGSART = New Global.System.Data.DataColumn("NUTZUNGSART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUTZUNGSART)
            Me.columnKALAMITAET = New Global.System.Data.DataColumn("KALAMITAET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKALAMITAET)
            Me.columnPARZELLEN = New Global.System.Data.DataColumn("PARZELLEN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPARZELLEN)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 12
            Me.columnZUSATZTEXT.MaxLength = 40
            Me.columnT_STEH_WUCHSREGION_KURZ.MaxLength = 10
            Me.columnT_STEH_WUCHSREGION_LANG.MaxLength = 40
            Me.columnADRNUMMER.MaxLength = 12
            Me.columnADRKURZ.MaxLength = 50
            Me.columnBEMERKUNG_INTERN.MaxLength = 2000
            Me.columnT_OBJEKT_KURZ.MaxLength = 10
            Me.columnT_OBJEKT_LANG.MaxLength = 40
            Me.columnT_PROJEKT_KURZ.MaxLength = 10
            Me.columnT_PROJEKT_LANG.MaxLength = 40
            Me.columnT_RELTABLE1_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE1_KURZ.MaxLength = 10
            Me.columnT_RELTABLE1_LANG.MaxLength = 40
            Me.columnT_RELTABLE2_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE2_KURZ.MaxLength = 10
            Me.columnT_RELTABLE2_LANG.MaxLength = 40
            Me.columnT_RELTABLE3_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE3_KURZ.MaxLength = 10
            Me.columnT_RELTABLE3_LANG.MaxLength = 40
            Me.columnT_RELTABLE4_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE4_KURZ.MaxLength = 10
            Me.columnT_RELTABLE4_LANG.MaxLength = 40
            Me.columnT_RELTABLE5_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE5_KURZ.MaxLength = 10
            Me.columnT_RELTABLE5_LANG.MaxLength = 40
            Me.columnT_RELTABLE6_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE6_KURZ.MaxLength = 10
            Me.columnT_RELTABLE6_LANG.MaxLength = 40
            Me.columnT_RELTABLE7_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE7_KURZ.MaxLength = 10
            Me.columnT_RELTABLE7_LANG.MaxLength = 40
            Me.columnT_RELTABLE8_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE8_KURZ.MaxLength = 10
            Me.columnT_RELTABLE8_LANG.MaxLength = 40
            Me.columnT_RELTABLE9_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE9_KURZ.MaxLength = 10
            Me.columnT_RELTABLE9_LANG.MaxLength = 40
            Me.columnT_RELTABLE10_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE10_KURZ.MaxLength = 10
            Me.columnT_RELTABLE10_LANG.MaxLength = 40
            Me.columnT_RELTABLE11_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE11_KURZ.MaxLength = 10
            Me.columnT_RELTABLE11_LANG.MaxLength = 40
            Me.columnT_RELTABLE12_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE12_KURZ.MaxLength = 10
            Me.columnT_RELTABLE12_LANG.MaxLength = 40
            Me.columnT_RELTABLE13_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE13_KURZ.MaxLength = 10
            Me.columnT_RELTABLE13_LANG.MaxLength = 40
            Me.columnT_RELTABLE14_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE14_KURZ.MaxLength = 10
            Me.columnT_RELTABLE14_LANG.MaxLength = 40
            Me.columnT_RELTABLE15_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE15_KURZ.MaxLength = 10
            Me.columnT_RELTABLE15_LANG.MaxLength = 40
            Me.columnT_RELTABLE16_BESCHRIFTUNG.MaxLength = 150
            Me.columnT_RELTABLE16_KURZ.MaxLength = 10
            Me.columnT_RELTABLE16_LANG.MaxLength = 40
            Me.columnADRWB_NUMMER.MaxLength = 12
            Me.columnADRWB_KURZ.MaxLength = 50
            Me.columnADRWB_FIRMA.MaxLength = 500
            Me.columnADRWB_ANREDE.MaxLength = 70
            Me.columnADRWB_VORNAME.MaxLength = 70
            Me.columnADRWB_NAME.MaxLength = 70
            Me.columnADRWB_STRASSE.MaxLength = 70
            Me.columnADRWB_PLZ.MaxLength = 10
            Me.columnADRWB_ORT.MaxLength = 70
            Me.columnBEMERKUNG_EXTERN.MaxLength = 2000
            Me.columnNUTZUNGSART.ReadOnly = true
            Me.columnNUTZUNGSART.MaxLength = 2147483647
            Me.columnKALAMITAET.ReadOnly = true
            Me.columnKALAMITAET.MaxLength = 2147483647
            Me.columnPARZELLEN.ReadOnly = true
            Me.columnPARZELLEN.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_STEH_PROTOKOLL_KOPF_SELRow() As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow
            Return CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_STEH_PROTOKOLL_KOPF_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChanged(Me, New wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChanging(Me, New wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_KOPF_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_KOPF_SELRowDeleted(Me, New wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_KOPF_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_KOPF_SELRowDeleting(Me, New wfp_REP_STEH_PROTOKOLL_KOPF_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_STEH_PROTOKOLL_KOPF_SELRow(ByVal row As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
