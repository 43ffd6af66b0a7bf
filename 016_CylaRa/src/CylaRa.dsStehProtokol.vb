' Defines a strongly typed DataTable, nested in the dsStehProtokol DataSet, whose 76 columns are
' each cached in a private field so code can reach them without repeated name lookups. InitVars
' fills those fields by looking each column up by name, so it has to run whenever a table instance
' already holds its columns, and Clone calls it on every copy for that reason. Clone relies on
' CreateInstance so that the base copy comes back as this typed class. The Add method builds and
' attaches one row from 75 typed arguments, with ID left out. FindByID looks a row up through the
' table's primary key.
Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
        
        ''' <summary>
        ''' Holds the ID column, the only column the Add method leaves unset and the column
        ''' FindByID's integer argument is named after. Like every field below, it stays Nothing
        ''' until InitVars binds it.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Add method takes this value as a Date, so a row built there always carries a date
        ''' rather than DBNull.
        ''' </summary>
        Private columnDATUM_PROTOKOLL As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Add method passes this as a Decimal, and the column's own DataType governs how
        ''' ItemArray converts it.
        ''' </summary>
        Private columnKORR_FAKTOR As Global.System.Data.DataColumn
        
        Private columnZUSATZTEXT As Global.System.Data.DataColumn
        
        Private columnT_STEH_WUCHSREGION_KURZ As Global.System.Data.DataColumn
        
        Private columnT_STEH_WUCHSREGION_LANG As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The only Integer argument of the Add method, which sits at array index 7 between the
        ''' region texts and ADRNUMMER.
        ''' </summary>
        Private columnID_ADR_WB As Global.System.Data.DataColumn
        
        Private columnADRNUMMER As Global.System.Data.DataColumn
        
        Private columnADRKURZ As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG_INTERN As Global.System.Data.DataColumn
        
        Private columnT_OBJEKT_KURZ As Global.System.Data.DataColumn
        
        Private columnT_OBJEKT_LANG As Global.System.Data.DataColumn
        
        Private columnT_PROJEKT_KURZ As Global.System.Data.DataColumn
        
        Private columnT_PROJEKT_LANG As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sixteen RELTABLE groups follow, numbered 1 to 16, each as a BESCHRIFTUNG, KURZ and LANG
        ''' triple; that makes 48 fields in the same order as the Add parameters and InitVars
        ''' lookups.
        ''' </summary>
        Private columnT_RELTABLE1_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE6_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE6_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE6_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE7_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE7_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE7_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE8_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE8_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE8_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE9_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE9_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE9_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE10_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE10_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE10_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE11_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE11_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE11_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE12_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE12_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE12_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE13_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE13_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE13_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE14_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE14_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE14_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE15_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE15_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE15_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE16_BESCHRIFTUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE16_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE16_LANG As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The nine ADRWB fields run from NUMMER to ORT and come straight after RELTABLE16 in the
        ''' fields, the parameters and the value array, which keeps all three lists aligned by
        ''' position.
        ''' </summary>
        Private columnADRWB_NUMMER As Global.System.Data.DataColumn
        
        Private columnADRWB_KURZ As Global.System.Data.DataColumn
        
        Private columnADRWB_FIRMA As Global.System.Data.DataColumn
        
        Private columnADRWB_ANREDE As Global.System.Data.DataColumn
        
        Private columnADRWB_VORNAME As Global.System.Data.DataColumn
        
        Private columnADRWB_NAME As Global.System.Data.DataColumn
        
        Private columnADRWB_STRASSE As Global.System.Data.DataColumn
        
        Private columnADRWB_PLZ As Global.System.Data.DataColumn
        
        Private columnADRWB_ORT As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG_EXTERN As Global.System.Data.DataColumn
        
        Private columnNUTZUNGSART As Global.System.Data.DataColumn
        
        Private columnKALAMITAET As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The last of the 76 column fields; its value is the final element, index 75, of the array
        ''' in the Add method.
        ''' </summary>
        Private columnPARZELLEN As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_STEH_PROTOKOLL_KOPF_SELRow(ByVal NUMMER As String, ByVal DATUM_PROTOKOLL As Date, ByVal KORR_FAKTOR As Decimal, ByVal ZUSATZTEXT As String, ByVal T_STEH_WUCHSREGION_KURZ As String, ByVal T_STEH_WUCHSREGION_LANG As String, ByVal ID_ADR_WB As Integer, ByVal ADRNUMMER As String, ByVal ADRKURZ As String, ByVal BEMERKUNG_INTERN As String, ByVal T_OBJEKT_KURZ As String, ByVal T_OBJEKT_LANG As String, ByVal T_PROJEKT_KURZ As String, ByVal T_PROJEKT_LANG As String, ByVal T_RELTABLE1_BESCHRIFTUNG As String, ByVal T_RELTABLE1_KURZ As String, ByVal T_RELTABLE1_LANG As String, ByVal T_RELTABLE2_BESCHRIFTUNG As String, ByVal T_RELTABLE2_KURZ As String, ByVal T_RELTABLE2_LANG As String, ByVal T_RELTABLE3_BESCHRIFTUNG As String, ByVal T_RELTABLE3_KURZ As String, ByVal T_RELTABLE3_LANG As String, ByVal T_RELTABLE4_BESCHRIFTUNG As String, ByVal T_RELTABLE4_KURZ As String, ByVal T_RELTABLE4_LANG As String, ByVal T_RELTABLE5_BESCHRIFTUNG As String, ByVal T_RELTABLE5_KURZ As String, ByVal T_RELTABLE5_LANG As String, ByVal T_RELTABLE6_BESCHRIFTUNG As String, ByVal T_RELTABLE6_KURZ As String, ByVal T_RELTABLE6_LANG As String, ByVal T_RELTABLE7_BESCHRIFTUNG As String, ByVal T_RELTABLE7_KURZ As String, ByVal T_RELTABLE7_LANG As String, ByVal T_RELTABLE8_BESCHRIFTUNG As String, ByVal T_RELTABLE8_KURZ As String, ByVal T_RELTABLE8_LANG As String, ByVal T_RELTABLE9_BESCHRIFTUNG As String, ByVal T_RELTABLE9_KURZ As String, ByVal T_RELTABLE9_LANG As String, ByVal T_RELTABLE10_BESCHRIFTUNG As String, ByVal T_RELTABLE10_KURZ As String, ByVal T_RELTABLE10_LANG As String, ByVal T_RELTABLE11_BESCHRIFTUNG As String, ByVal T_RELTABLE11_KURZ As String, ByVal T_RELTABLE11_LANG As String, ByVal T_RELTABLE12_BESCHRIFTUNG As String, ByVal T_RELTABLE12_KURZ As String, ByVal T_RELTABLE12_LANG As String, ByVal T_RELTABLE13_BESCHRIFTUNG As String, ByVal T_RELTABLE13_KURZ As String, ByVal T_RELTABLE13_LANG As String, ByVal T_RELTABLE14_BESCHRIFTUNG As String, ByVal T_RELTABLE14_KURZ As String, ByVal T_RELTABLE14_LANG As String, ByVal T_RELTABLE15_BESCHRIFTUNG As String, ByVal T_RELTABLE15_KURZ As String, ByVal T_RELTABLE15_LANG As String, ByVal T_RELTABLE16_BESCHRIFTUNG As String, ByVal T_RELTABLE16_KURZ As String, ByVal T_RELTABLE16_LANG As String, ByVal ADRWB_NUMMER As String, ByVal ADRWB_KURZ As String, ByVal ADRWB_FIRMA As String, ByVal ADRWB_ANREDE As String, ByVal ADRWB_VORNAME As String, ByVal ADRWB_NAME As String, ByVal ADRWB_STRASSE As String, ByVal ADRWB_PLZ As String, ByVal ADRWB_ORT As String, ByVal BEMERKUNG_EXTERN As String, ByVal NUTZUNGSART As String, ByVal KALAMITAET As String, ByVal PARZELLEN As String) As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow
            ' NewRow returns a detached row that has this table's columns and their default
            ' values. It belongs to no row collection until Rows.Add below, so a failure before
            ' then leaves the table untouched.
            Dim rowwfp_REP_STEH_PROTOKOLL_KOPF_SELRow As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow = CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
            ' ItemArray is positional: element i goes into Columns(i), so this array has to match
            ' the table's column order exactly. With Nothing first, ID lands at index 0, NUMMER at
            ' index 1, KORR_FAKTOR at index 3 and PARZELLEN at index 75, for 76 elements in all.
            ' The Nothing entry leaves the ID value that NewRow gave the row in place instead of
            ' overwriting it.
            Dim columnValuesArray() As Object = New Object() {Nothing, NUMMER, DATUM_PROTOKOLL, KORR_FAKTOR, ZUSATZTEXT, T_STEH_WUCHSREGION_KURZ, T_STEH_WUCHSREGION_LANG, ID_ADR_WB, ADRNUMMER, ADRKURZ, BEMERKUNG_INTERN, T_OBJEKT_KURZ, T_OBJEKT_LANG, T_PROJEKT_KURZ, T_PROJEKT_LANG, T_RELTABLE1_BESCHRIFTUNG, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, T_RELTABLE2_BESCHRIFTUNG, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, T_RELTABLE3_BESCHRIFTUNG, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, T_RELTABLE4_BESCHRIFTUNG, T_RELTABLE4_KURZ, T_RELTABLE4_LANG, T_RELTABLE5_BESCHRIFTUNG, T_RELTABLE5_KURZ, T_RELTABLE5_LANG, T_RELTABLE6_BESCHRIFTUNG, T_RELTABLE6_KURZ, T_RELTABLE6_LANG, T_RELTABLE7_BESCHRIFTUNG, T_RELTABLE7_KURZ, T_RELTABLE7_LANG, T_RELTABLE8_BESCHRIFTUNG, T_RELTABLE8_KURZ, T_RELTABLE8_LANG, T_RELTABLE9_BESCHRIFTUNG, T_RELTABLE9_KURZ, T_RELTABLE9_LANG, T_RELTABLE10_BESCHRIFTUNG, T_RELTABLE10_KURZ, T_RELTABLE10_LANG, T_RELTABLE11_BESCHRIFTUNG, T_RELTABLE11_KURZ, T_RELTABLE11_LANG, T_RELTABLE12_BESCHRIFTUNG, T_RELTABLE12_KURZ, T_RELTABLE12_LANG, T_RELTABLE13_BESCHRIFTUNG, T_RELTABLE13_KURZ, T_RELTABLE13_LANG, T_RELTABLE14_BESCHRIFTUNG, T_RELTABLE14_KURZ, T_RELTABLE14_LANG, T_RELTABLE15_BESCHRIFTUNG, T_RELTABLE15_KURZ, T_RELTABLE15_LANG, T_RELTABLE16_BESCHRIFTUNG, T_RELTABLE16_KURZ, T_RELTABLE16_LANG, ADRWB_NUMMER, ADRWB_KURZ, ADRWB_FIRMA, ADRWB_ANREDE, ADRWB_VORNAME, ADRWB_NAME, ADRWB_STRASSE, ADRWB_PLZ, ADRWB_ORT, BEMERKUNG_EXTERN, NUTZUNGSART, KALAMITAET, PARZELLEN}
            ' Each element is converted to the DataType of its column. A value that cannot be
            ' converted throws here, before the row is added. Reordering the parameters without
            ' reordering the columns would either store values in the wrong columns or fail on
            ' type conversion.
            rowwfp_REP_STEH_PROTOKOLL_KOPF_SELRow.ItemArray = columnValuesArray
            ' Attaching the row puts the table's constraints into force, so a duplicate primary
            ' key, or a null in a column that disallows nulls, throws here and the row stays
            ' detached.
            Me.Rows.Add(rowwfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
            ' The returned row is already attached, so a caller's later edits to it go straight
            ' into this table.
            Return rowwfp_REP_STEH_PROTOKOLL_KOPF_SELRow
        End Function
        
        ''' <summary>
        ''' Locates a row by its key. The one-element key array means this only works when the
        ''' primary key is a single column holding the ID value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow
            ' Rows.Find throws MissingPrimaryKeyException when the table has no primary key and
            ' returns Nothing when no row matches; CType passes that Nothing through unchanged.
            ' For example, FindByID(42) searches with the key array {42} and yields either the
            ' matching typed row or Nothing.
            Return CType(Me.Rows.Find(New Object() {ID}),wfp_REP_STEH_PROTOKOLL_KOPF_SELRow)
        End Function
        
        ''' <summary>
        ''' Copies the table's structure, not its rows, and returns it as the typed class so the
        ''' cached column fields work on the copy.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone creates the new table through CreateInstance and then copies columns
            ' and constraints into it. The cast succeeds only because CreateInstance returns this
            ' typed class.
            Dim cln As wfp_REP_STEH_PROTOKOLL_KOPF_SELDataTable = CType(MyBase.Clone,wfp_REP_STEH_PROTOKOLL_KOPF_SELDataTable)
            ' The fields of the new instance are still Nothing, because the copied columns were
            ' added after it was built. Without this call they would stay Nothing while the copy
            ' itself holds columns.
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' DataTable calls this override whenever it needs a new instance of the same kind, as
        ''' Clone does above. Returning a plain DataTable here would make the cast in Clone fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The instance comes back with no rows, and the base class fills it afterwards.
            Return New wfp_REP_STEH_PROTOKOLL_KOPF_SELDataTable()
        End Function
        
        ''' <summary>
        ''' Binds each cached field to the column of the same name in this instance's Columns
        ''' collection. It must run after the columns are present, and again on every copy, which is
        ''' why Clone calls it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            ' The Columns indexer returns Nothing for a name it does not find, so a renamed or
            ' missing column leaves its field Nothing without raising an error here. The failure
            ' would show up only later, where that field is used.
            Me.columnID = MyBase.Columns("ID")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnDATUM_PROTOKOLL = MyBase.Columns("DATUM_PROTOKOLL")
            Me.columnKORR_FAKTOR = MyBase.Columns("KORR_FAKTOR")
            Me.columnZUSATZTEXT = MyBase.Columns("ZUSATZTEXT")
            Me.columnT_STEH_WUCHSREGION_KURZ = MyBase.Columns("T_STEH_WUCHSREGION_KURZ")
            Me.columnT_STEH_WUCHSREGION_LANG = MyBase.Columns("T_STEH_WUCHSREGION_LANG")
            Me.columnID_ADR_WB = MyBase.Columns("ID_ADR_WB")
            Me.columnADRNUMMER = MyBase.Columns("ADRNUMMER")
            Me.columnADRKURZ = MyBase.Columns("ADRKURZ")
            Me.columnBEMERKUNG_INTERN = MyBase.Columns("BEMERKUNG_INTERN")
            Me.columnT_OBJEKT_KURZ = MyBase.Columns("T_OBJEKT_KURZ")
            Me.columnT_OBJEKT_LANG = MyBase.Columns("T_OBJEKT_LANG")
            Me.columnT_PROJEKT_KURZ = MyBase.Columns("T_PROJEKT_KURZ")
            Me.columnT_PROJEKT_LANG = MyBase.Columns("T_PROJEKT_LANG")
            ' The same three lookups repeat for RELTABLE1 through RELTABLE16. The name strings
            ' here must match the column names exactly, since lookup goes by name and not by
            ' position.
            Me.columnT_RELTABLE1_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE1_BESCHRIFTUNG")
            Me.columnT_RELTABLE1_KURZ = MyBase.Columns("T_RELTABLE1_KURZ")
            Me.columnT_RELTABLE1_LANG = MyBase.Columns("T_RELTABLE1_LANG")
            Me.columnT_RELTABLE2_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE2_BESCHRIFTUNG")
            Me.columnT_RELTABLE2_KURZ = MyBase.Columns("T_RELTABLE2_KURZ")
            Me.columnT_RELTABLE2_LANG = MyBase.Columns("T_RELTABLE2_LANG")
            Me.columnT_RELTABLE3_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE3_BESCHRIFTUNG")
            Me.columnT_RELTABLE3_KURZ = MyBase.Columns("T_RELTABLE3_KURZ")
            Me.columnT_RELTABLE3_LANG = MyBase.Columns("T_RELTABLE3_LANG")
            Me.columnT_RELTABLE4_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE4_BESCHRIFTUNG")
            Me.columnT_RELTABLE4_KURZ = MyBase.Columns("T_RELTABLE4_KURZ")
            Me.columnT_RELTABLE4_LANG = MyBase.Columns("T_RELTABLE4_LANG")
            Me.columnT_RELTABLE5_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE5_BESCHRIFTUNG")
            Me.columnT_RELTABLE5_KURZ = MyBase.Columns("T_RELTABLE5_KURZ")
            Me.columnT_RELTABLE5_LANG = MyBase.Columns("T_RELTABLE5_LANG")
            Me.columnT_RELTABLE6_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE6_BESCHRIFTUNG")
            Me.columnT_RELTABLE6_KURZ = MyBase.Columns("T_RELTABLE6_KURZ")
            Me.columnT_RELTABLE6_LANG = MyBase.Columns("T_RELTABLE6_LANG")
            Me.columnT_RELTABLE7_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE7_BESCHRIFTUNG")
            Me.columnT_RELTABLE7_KURZ = MyBase.Columns("T_RELTABLE7_KURZ")
            Me.columnT_RELTABLE7_LANG = MyBase.Columns("T_RELTABLE7_LANG")
            Me.columnT_RELTABLE8_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE8_BESCHRIFTUNG")
            Me.columnT_RELTABLE8_KURZ = MyBase.Columns("T_RELTABLE8_KURZ")
            Me.columnT_RELTABLE8_LANG = MyBase.Columns("T_RELTABLE8_LANG")
            Me.columnT_RELTABLE9_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE9_BESCHRIFTUNG")
            Me.columnT_RELTABLE9_KURZ = MyBase.Columns("T_RELTABLE9_KURZ")
            Me.columnT_RELTABLE9_LANG = MyBase.Columns("T_RELTABLE9_LANG")
            Me.columnT_RELTABLE10_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE10_BESCHRIFTUNG")
            Me.columnT_RELTABLE10_KURZ = MyBase.Columns("T_RELTABLE10_KURZ")
            Me.columnT_RELTABLE10_LANG = MyBase.Columns("T_RELTABLE10_LANG")
            Me.columnT_RELTABLE11_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE11_BESCHRIFTUNG")
            Me.columnT_RELTABLE11_KURZ = MyBase.Columns("T_RELTABLE11_KURZ")
            Me.columnT_RELTABLE11_LANG = MyBase.Columns("T_RELTABLE11_LANG")
            Me.columnT_RELTABLE12_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE12_BESCHRIFTUNG")
            Me.columnT_RELTABLE12_KURZ = MyBase.Columns("T_RELTABLE12_KURZ")
            Me.columnT_RELTABLE12_LANG = MyBase.Columns("T_RELTABLE12_LANG")
            Me.columnT_RELTABLE13_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE13_BESCHRIFTUNG")
            Me.columnT_RELTABLE13_KURZ = MyBase.Columns("T_RELTABLE13_KURZ")
            Me.columnT_RELTABLE13_LANG = MyBase.Columns("T_RELTABLE13_LANG")
            Me.columnT_RELTABLE14_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE14_BESCHRIFTUNG")
            Me.columnT_RELTABLE14_KURZ = MyBase.Columns("T_RELTABLE14_KURZ")
            Me.columnT_RELTABLE14_LANG = MyBase.Columns("T_RELTABLE14_LANG")
            Me.columnT_RELTABLE15_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE15_BESCHRIFTUNG")
            Me.columnT_RELTABLE15_KURZ = MyBase.Columns("T_RELTABLE15_KURZ")
            Me.columnT_RELTABLE15_LANG = MyBase.Columns("T_RELTABLE15_LANG")
            Me.columnT_RELTABLE16_BESCHRIFTUNG = MyBase.Columns("T_RELTABLE16_BESCHRIFTUNG")
            Me.columnT_RELTABLE16_KURZ = MyBase.Columns("T_RELTABLE16_KURZ")
            Me.columnT_RELTABLE16_LANG = MyBase.Columns("T_RELTABLE16_LANG")
            ' The ADRWB lookups follow the same order as the fields and the Add parameters,
            ' although the order here does not matter because each lookup goes by name.
            Me.columnADRWB_NUMMER = MyBase.Columns("ADRWB_NUMMER")
            Me.columnADRWB_KURZ = MyBase.Columns("ADRWB_KURZ")
            Me.columnADRWB_FIRMA = MyBase.Columns("ADRWB_FIRMA")
            Me.columnADRWB_ANREDE = MyBase.Columns("ADRWB_ANREDE")
            Me.columnADRWB_VORNAME = MyBase.Columns("ADRWB_VORNAME")
            Me.columnADRWB_NAME = MyBase.Columns("ADRWB_NAME")
            Me.columnADRWB_STRASSE = MyBase.Columns("ADRWB_STRASSE")
            Me.columnADRWB_PLZ = MyBase.Columns("ADRWB_PLZ")
            Me.columnADRWB_ORT = MyBase.Columns("ADRWB_ORT")
            ' The last four lookups bind the remaining text columns. After this line all 76 fields
            ' refer to this instance's columns, provided every name was found.
            Me.columnBEMERKUNG_EXTERN = MyBase.Columns("BEMERKUNG_EXTERN")
            Me.columnNUTZUNGSART = MyBase.Columns("NUTZUNGSART")
            Me.columnKALAMITAET = MyBase.Columns("KALAMITAET")
            ' PARZELLEN is bound last, and it is also the final element of the value array in the
            ' Add method.
            Me.columnPARZELLEN = MyBase.Columns("PARZELLEN")
        End Sub
        
    End Class
    
End Class
