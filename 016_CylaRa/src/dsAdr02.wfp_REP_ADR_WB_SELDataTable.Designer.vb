Partial Public Class dsAdr02
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class wfp_REP_ADR_WB_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_WB_SELRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property OBMANNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBMANN
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property OBMANN_STVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBMANN_STV
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property VORSTANDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVORSTAND
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property VERTEILER1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVERTEILER1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property VERTEILER2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVERTEILER2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property VERTEILER3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVERTEILER3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property FOERDERFAEHIGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOERDERFAEHIG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property T_ORTSVERBAND_WBV_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ORTSVERBAND_WBV_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property T_ORTSVERBAND_WBV_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ORTSVERBAND_WBV_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property T_ORTSVERBAND_WBV_NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ORTSVERBAND_WBV_NUMMER
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
         Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_ADR_WB_SELRow
            Get
                Return CType(Me.Rows(index), wfp_REP_ADR_WB_SELRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event wfp_REP_ADR_WB_SELRowChanging As wfp_REP_ADR_WB_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event wfp_REP_ADR_WB_SELRowChanged As wfp_REP_ADR_WB_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event wfp_REP_ADR_WB_SELRowDeleting As wfp_REP_ADR_WB_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event wfp_REP_ADR_WB_SELRowDeleted As wfp_REP_ADR_WB_SELRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Sub Addwfp_REP_ADR_WB_SELRow(ByVal row As wfp_REP_ADR_WB_SELRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Function Addwfp_REP_ADR_WB_SELRow(ByVal parentwfp_REP_ADR_SELRowBywfp_REP_ADR_WB_SEL As wfp_REP_ADR_SELRow, ByVal DATUM_EINTRITT As Date, ByVal DATUM_AUSTRITT As Date, ByVal FLAECHE_WALD As Decimal, ByVal FLAECHE_GESAMT As Decimal, ByVal HAUSNAME As String, ByVal ORTSVERBAND As String, ByVal T_EIGENTUMSART_NUMMER As String, ByVal T_EIGENTUMSART_KURZ As String, ByVal T_EIGENTUMSART_LANG As String, ByVal T_MITGLIEDSART_NUMMER As String, ByVal T_MITGLIEDSART_KURZ As String, ByVal T_MITGLIEDSART_LANG As String, ByVal ADR_WBFBG_FIRMA As String, ByVal ADR_WBFBG_KURZBEZEICHNUNG As String, ByVal BEMERKUNG As String, ByVal ZUS_FORSTAMT As String, ByVal ZUS_REVIER As String, ByVal OBMANN As Boolean, ByVal OBMANN_STV As Boolean, ByVal VORSTAND As Boolean, ByVal VERTEILER1 As Boolean, ByVal VERTEILER2 As Boolean, ByVal VERTEILER3 As Boolean, ByVal FOERDERFAEHIG As Boolean, ByVal T_ORTSVERBAND_WBV_KURZ As String, ByVal T_ORTSVERBAND_WBV_LANG As String, ByVal T_ORTSVERBAND_WBV_NUMMER As String) As wfp_REP_ADR_WB_SELRow
            Dim rowwfp_REP_ADR_WB_SELRow As wfp_REP_ADR_WB_SELRow = CType(Me.NewRow, wfp_REP_ADR_WB_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, DATUM_EINTRITT, DATUM_AUSTRITT, FLAECHE_WALD, FLAECHE_GESAMT, HAUSNAME, ORTSVERBAND, T_EIGENTUMSART_NUMMER, T_EIGENTUMSART_KURZ, T_EIGENTUMSART_LANG, T_MITGLIEDSART_NUMMER, T_MITGLIEDSART_KURZ, T_MITGLIEDSART_LANG, ADR_WBFBG_FIRMA, ADR_WBFBG_KURZBEZEICHNUNG, BEMERKUNG, ZUS_FORSTAMT, ZUS_REVIER, OBMANN, OBMANN_STV, VORSTAND, VERTEILER1, VERTEILER2, VERTEILER3, FOERDERFAEHIG, T_ORTSVERBAND_WBV_KURZ, T_ORTSVERBAND_WBV_LANG, T_ORTSVERBAND_WBV_NUMMER}
            If (Not (parentwfp_REP_ADR_SELRowBywfp_REP_ADR_WB_SEL) Is Nothing) Then
                columnValuesArray(1) = parentwfp_REP_ADR_SELRowBywfp_REP_ADR_WB_SEL(0)
            End If
            rowwfp_REP_ADR_WB_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_ADR_WB_SELRow)
            Return rowwfp_REP_ADR_WB_SELRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_ADR_WB_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}), wfp_REP_ADR_WB_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_ADR_WB_SELDataTable = CType(MyBase.Clone, wfp_REP_ADR_WB_SELDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_ADR_WB_SELDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_ADR = MyBase.Columns("ID_ADR")
            Me.columnDATUM_EINTRITT = MyBase.Columns("DATUM_EINTRITT")
            Me.columnDATUM_AUSTRITT = MyBase.Columns("DATUM_AUSTRITT")
            Me.columnFLAECHE_WALD = MyBase.Columns("FLAECHE_WALD")
            Me.columnFLAECHE_GESAMT = MyBase.Columns("FLAECHE_GESAMT")
            Me.columnHAUSNAME = MyBase.Columns("HAUSNAME")
            Me.columnORTSVERBAND = MyBase.Columns("ORTSVERBAND")
            Me.columnT_EIGENTUMSART_NUMMER = MyBase.Columns("T_EIGENTUMSART_NUMMER")
            Me.columnT_EIGENTUMSART_KURZ = MyBase.Columns("T_EIGENTUMSART_KURZ")
            Me.columnT_EIGENTUMSART_LANG = MyBase.Columns("T_EIGENTUMSART_LANG")
            Me.columnT_MITGLIEDSART_NUMMER = MyBase.Columns("T_MITGLIEDSART_NUMMER")
            Me.columnT_MITGLIEDSART_KURZ = MyBase.Columns("T_MITGLIEDSART_KURZ")
            Me.columnT_MITGLIEDSART_LANG = MyBase.Columns("T_MITGLIEDSART_LANG")
            Me.columnADR_WBFBG_FIRMA = MyBase.Columns("ADR_WBFBG_FIRMA")
            Me.columnADR_WBFBG_KURZBEZEICHNUNG = MyBase.Columns("ADR_WBFBG_KURZBEZEICHNUNG")
            Me.columnBEMERKUNG = MyBase.Columns("BEMERKUNG")
            Me.columnZUS_FORSTAMT = MyBase.Columns("ZUS_FORSTAMT")
            Me.columnZUS_REVIER = MyBase.Columns("ZUS_REVIER")
            Me.columnOBMANN = MyBase.Columns("OBMANN")
            Me.columnOBMANN_STV = MyBase.Columns("OBMANN_STV")
            Me.columnVORSTAND = MyBase.Columns("VORSTAND")
            Me.columnVERTEILER1 = MyBase.Columns("VERTEILER1")
            Me.columnVERTEILER2 = MyBase.Columns("VERTEILER2")
            Me.columnVERTEILER3 = MyBase.Columns("VERTEILER3")
            Me.columnFOERDERFAEHIG = MyBase.Columns("FOERDERFAEHIG")
            Me.columnT_ORTSVERBAND_WBV_KURZ = MyBase.Columns("T_ORTSVERBAND_WBV_KURZ")
            Me.columnT_ORTSVERBAND_WBV_LANG = MyBase.Columns("T_ORTSVERBAND_WBV_LANG")
            Me.columnT_ORTSVERBAND_WBV_NUMMER = MyBase.Columns("T_ORTSVERBAND_WBV_NUMMER")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_ADR = New Global.System.Data.DataColumn("ID_ADR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR)
            Me.columnDATUM_EINTRITT = New Global.System.Data.DataColumn("DATUM_EINTRITT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_EINTRITT)
            Me.columnDATUM_AUSTRITT = New Global.System.Data.DataColumn("DATUM_AUSTRITT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_AUSTRITT)
            Me.columnFLAECHE_WALD = New Global.System.Data.DataColumn("FLAECHE_WALD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAECHE_WALD)
            Me.columnFLAECHE_GESAMT = New Global.System.Data.DataColumn("FLAECHE_GESAMT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAECHE_GESAMT)
            Me.columnHAUSNAME = New Global.System.Data.DataColumn("HAUSNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHAUSNAME)
            Me.columnORTSVERBAND = New Global.System.Data.DataColumn("ORTSVERBAND", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORTSVERBAND)
            Me.columnT_EIGENTUMSART_NUMMER = New Global.System.Data.DataColumn("T_EIGENTUMSART_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EIGENTUMSART_NUMMER)
            Me.columnT_EIGENTUMSART_KURZ = New Global.System.Data.DataColumn("T_EIGENTUMSART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EIGENTUMSART_KURZ)
            Me.columnT_EIGENTUMSART_LANG = New Global.System.Data.DataColumn("T_EIGENTUMSART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EIGENTUMSART_LANG)
            Me.columnT_MITGLIEDSART_NUMMER = New Global.System.Data.DataColumn("T_MITGLIEDSART_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MITGLIEDSART_NUMMER)
            Me.columnT_MITGLIEDSART_KURZ = New Global.System.Data.DataColumn("T_MITGLIEDSART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MITGLIEDSART_KURZ)
            Me.columnT_MITGLIEDSART_LANG = New Global.System.Data.DataColumn("T_MITGLIEDSART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MITGLIEDSART_LANG)
            Me.columnADR_WBFBG_FIRMA = New Global.System.Data.DataColumn("ADR_WBFBG_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_WBFBG_FIRMA)
            Me.columnADR_WBFBG_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("ADR_WBFBG_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_WBFBG_KURZBEZEICHNUNG)
            Me.columnBEMERKUNG = New Global.System.Data.DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.columnZUS_FORSTAMT = New Global.System.Data.DataColumn("ZUS_FORSTAMT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUS_FORSTAMT)
            Me.columnZUS_REVIER = New Global.System.Data.DataColumn("ZUS_REVIER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUS_REVIER)
            Me.columnOBMANN = New Global.System.Data.DataColumn("OBMANN", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBMANN)
            Me.columnOBMANN_STV = New Global.System.Data.DataColumn("OBMANN_STV", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBMANN_STV)
            Me.columnVORSTAND = New Global.System.Data.DataColumn("VORSTAND", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVORSTAND)
            Me.columnVERTEILER1 = New Global.System.Data.DataColumn("VERTEILER1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTEILER1)
            Me.columnVERTEILER2 = New Global.System.Data.DataColumn("VERTEILER2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTEILER2)
            Me.columnVERTEILER3 = New Global.System.Data.DataColumn("VERTEILER3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTEILER3)
            Me.columnFOERDERFAEHIG = New Global.System.Data.DataColumn("FOERDERFAEHIG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOERDERFAEHIG)
            Me.columnT_ORTSVERBAND_WBV_KURZ = New Global.System.Data.DataColumn("T_ORTSVERBAND_WBV_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ORTSVERBAND_WBV_KURZ)
            Me.columnT_ORTSVERBAND_WBV_LANG = New Global.System.Data.DataColumn("T_ORTSVERBAND_WBV_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ORTSVERBAND_WBV_LANG)
            Me.columnT_ORTSVERBAND_WBV_NUMMER = New Global.System.Data.DataColumn("T_ORTSVERBAND_WBV_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ORTSVERBAND_WBV_NUMMER)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, True))
            Me.columnID.AutoIncrement = True
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = False
            Me.columnID.ReadOnly = True
            Me.columnID.Unique = True
            Me.columnID_ADR.AllowDBNull = False
            Me.columnHAUSNAME.MaxLength = 100
            Me.columnORTSVERBAND.MaxLength = 50
            Me.columnT_EIGENTUMSART_NUMMER.MaxLength = 2
            Me.columnT_EIGENTUMSART_KURZ.MaxLength = 25
            Me.columnT_EIGENTUMSART_LANG.MaxLength = 50
            Me.columnT_MITGLIEDSART_NUMMER.MaxLength = 2
            Me.columnT_MITGLIEDSART_KURZ.MaxLength = 25
            Me.columnT_MITGLIEDSART_LANG.MaxLength = 50
            Me.columnADR_WBFBG_FIRMA.MaxLength = 500
            Me.columnADR_WBFBG_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnBEMERKUNG.MaxLength = 2000
            Me.columnZUS_FORSTAMT.MaxLength = 50
            Me.columnZUS_REVIER.MaxLength = 50
            Me.columnOBMANN.AllowDBNull = False
            Me.columnOBMANN_STV.AllowDBNull = False
            Me.columnVORSTAND.AllowDBNull = False
            Me.columnVERTEILER1.AllowDBNull = False
            Me.columnVERTEILER2.AllowDBNull = False
            Me.columnVERTEILER3.AllowDBNull = False
            Me.columnFOERDERFAEHIG.AllowDBNull = False
            Me.columnT_ORTSVERBAND_WBV_KURZ.MaxLength = 25
            Me.columnT_ORTSVERBAND_WBV_LANG.MaxLength = 75
            Me.columnT_ORTSVERBAND_WBV_NUMMER.MaxLength = 10
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function Newwfp_REP_ADR_WB_SELRow() As wfp_REP_ADR_WB_SELRow
            Return CType(Me.NewRow, wfp_REP_ADR_WB_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_ADR_WB_SELRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_ADR_WB_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_ADR_WB_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_WB_SELRowChanged(Me, New wfp_REP_ADR_WB_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_WB_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_ADR_WB_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_WB_SELRowChanging(Me, New wfp_REP_ADR_WB_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_WB_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_ADR_WB_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_WB_SELRowDeleted(Me, New wfp_REP_ADR_WB_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_WB_SELRow), e.Action))
            End If
        End Sub

    End Class

End Class
