Namespace dsBMTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class taWfp_REP_BM_KOPF_SEL
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "wfp_REP_BM_KOPF_SEL"
            tableMapping.ColumnMappings.Add("ID", "ID")
            tableMapping.ColumnMappings.Add("NAME", "NAME")
            tableMapping.ColumnMappings.Add("ID_ACL", "ID_ACL")
            tableMapping.ColumnMappings.Add("DATUM", "DATUM")
            tableMapping.ColumnMappings.Add("DATUM_ANDERUNG", "DATUM_ANDERUNG")
            tableMapping.ColumnMappings.Add("DATUM_GESPERRT", "DATUM_GESPERRT")
            tableMapping.ColumnMappings.Add("DATUM_FREIGABE", "DATUM_FREIGABE")
            tableMapping.ColumnMappings.Add("DATUM_ABFUHR_VON", "DATUM_ABFUHR_VON")
            tableMapping.ColumnMappings.Add("DATUM_ABFUHR_BIS", "DATUM_ABFUHR_BIS")
            tableMapping.ColumnMappings.Add("ID_ADR_HOLZBEARBEITER", "ID_ADR_HOLZBEARBEITER")
            tableMapping.ColumnMappings.Add("ID_ADR_KU", "ID_ADR_KU")
            tableMapping.ColumnMappings.Add("ID_ADR_TRANS", "ID_ADR_TRANS")
            tableMapping.ColumnMappings.Add("ID_ADR_ANSPP_LIEFER", "ID_ADR_ANSPP_LIEFER")
            tableMapping.ColumnMappings.Add("ID_ADR_ANSPP", "ID_ADR_ANSPP")
            tableMapping.ColumnMappings.Add("ID_VERTRAG_KOPF", "ID_VERTRAG_KOPF")
            tableMapping.ColumnMappings.Add("T_LIEFERART_KURZ", "T_LIEFERART_KURZ")
            tableMapping.ColumnMappings.Add("T_LIEFERART_LANG", "T_LIEFERART_LANG")
            tableMapping.ColumnMappings.Add("T_HABART_KURZ", "T_HABART_KURZ")
            tableMapping.ColumnMappings.Add("T_HABART_LANG", "T_HABART_LANG")
            tableMapping.ColumnMappings.Add("BEMERKUNG_INTERN", "BEMERKUNG_INTERN")
            tableMapping.ColumnMappings.Add("BEMERKUNG_EXTERN", "BEMERKUNG_EXTERN")
            tableMapping.ColumnMappings.Add("KAUFNUMMER", "KAUFNUMMER")
            tableMapping.ColumnMappings.Add("VERTRAG_NUMMER", "VERTRAG_NUMMER")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_KURZBEZEICHNUNG", "LIEFER_ADR_KURZBEZEICHNUNG")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_FIRMA", "LIEFER_ADR_FIRMA")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_ANREDE", "LIEFER_ADR_ANREDE")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_VORNAME", "LIEFER_ADR_VORNAME")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_NAME", "LIEFER_ADR_NAME")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_STRASSE", "LIEFER_ADR_STRASSE")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_PLZ", "LIEFER_ADR_PLZ")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_ORT", "LIEFER_ADR_ORT")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_TELEFON", "LIEFER_ADR_TELEFON")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_TELEFAX", "LIEFER_ADR_TELEFAX")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_MOBIL", "LIEFER_ADR_MOBIL")
            tableMapping.ColumnMappings.Add("LIEFER_ADR_EMAIL", "LIEFER_ADR_EMAIL")
            tableMapping.ColumnMappings.Add("KU_ADR_KURZBEZEICHNUNG", "KU_ADR_KURZBEZEICHNUNG")
            tableMapping.ColumnMappings.Add("KU_ADR_FIRMA", "KU_ADR_FIRMA")
            tableMapping.ColumnMappings.Add("KU_ADR_ANREDE", "KU_ADR_ANREDE")
            tableMapping.ColumnMappings.Add("KU_ADR_VORNAME", "KU_ADR_VORNAME")
            tableMapping.ColumnMappings.Add("KU_ADR_NAME", "KU_ADR_NAME")
            tableMapping.ColumnMappings.Add("KU_ADR_STRASSE", "KU_ADR_STRASSE")
            tableMapping.ColumnMappings.Add("KU_ADR_PLZ", "KU_ADR_PLZ")
            tableMapping.ColumnMappings.Add("KU_ADR_ORT", "KU_ADR_ORT")
            tableMapping.ColumnMappings.Add("KU_ADR_TELEFON", "KU_ADR_TELEFON")
            tableMapping.ColumnMappings.Add("KU_ADR_TELEFAX", "KU_ADR_TELEFAX")
            tableMapping.ColumnMappings.Add("KU_ADR_MOBIL", "KU_ADR_MOBIL")
            tableMapping.ColumnMappings.Add("KU_ADR_EMAIL", "KU_ADR_EMAIL")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_KURZBEZEICHNUNG", "TRANSP_ADR_KURZBEZEICHNUNG")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_FIRMA", "TRANSP_ADR_FIRMA")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_ANREDE", "TRANSP_ADR_ANREDE")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_VORNAME", "TRANSP_ADR_VORNAME")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_NAME", "TRANSP_ADR_NAME")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_STRASSE", "TRANSP_ADR_STRASSE")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_PLZ", "TRANSP_ADR_PLZ")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_ORT", "TRANSP_ADR_ORT")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_TELEFON", "TRANSP_ADR_TELEFON")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_TELEFAX", "TRANSP_ADR_TELEFAX")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_MOBIL", "TRANSP_ADR_MOBIL")
            tableMapping.ColumnMappings.Add("TRANSP_ADR_EMAIL", "TRANSP_ADR_EMAIL")
            tableMapping.ColumnMappings.Add("ANSP_ADR_KURZBEZEICHNUNG", "ANSP_ADR_KURZBEZEICHNUNG")
            tableMapping.ColumnMappings.Add("ANSP_ADR_FIRMA", "ANSP_ADR_FIRMA")
            tableMapping.ColumnMappings.Add("ANSP_ADR_ANREDE", "ANSP_ADR_ANREDE")
            tableMapping.ColumnMappings.Add("ANSP_ADR_VORNAME", "ANSP_ADR_VORNAME")
            tableMapping.ColumnMappings.Add("ANSP_ADR_NAME", "ANSP_ADR_NAME")
            tableMapping.ColumnMappings.Add("ANSP_ADR_STRASSE", "ANSP_ADR_STRASSE")
            tableMapping.ColumnMappings.Add("ANSP_ADR_PLZ", "ANSP_ADR_PLZ")
            tableMapping.ColumnMappings.Add("ANSP_ADR_ORT", "ANSP_ADR_ORT")
            tableMapping.ColumnMappings.Add("ANSP_ADR_TELEFON", "ANSP_ADR_TELEFON")
            tableMapping.ColumnMappings.Add("ANSP_ADR_TELEFAX", "ANSP_ADR_TELEFAX")
            tableMapping.ColumnMappings.Add("ANSP_ADR_MOBIL", "ANSP_ADR_MOBIL")
            tableMapping.ColumnMappings.Add("ANSP_ADR_EMAIL", "ANSP_ADR_EMAIL")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_KURZBEZEICHNUNG", "HOLZ_ADR_KURZBEZEICHNUNG")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_FIRMA", "HOLZ_ADR_FIRMA")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_ANREDE", "HOLZ_ADR_ANREDE")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_VORNAME", "HOLZ_ADR_VORNAME")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_NAME", "HOLZ_ADR_NAME")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_STRASSE", "HOLZ_ADR_STRASSE")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_PLZ", "HOLZ_ADR_PLZ")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_ORT", "HOLZ_ADR_ORT")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_TELEFON", "HOLZ_ADR_TELEFON")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_TELEFAX", "HOLZ_ADR_TELEFAX")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_MOBIL", "HOLZ_ADR_MOBIL")
            tableMapping.ColumnMappings.Add("HOLZ_ADR_EMAIL", "HOLZ_ADR_EMAIL")
            tableMapping.ColumnMappings.Add("KARTE", "KARTE")
            tableMapping.ColumnMappings.Add("DRUCK_NUR_UBERSICH", "DRUCK_NUR_UBERSICH")
            tableMapping.ColumnMappings.Add("FREIDATUM1", "FREIDATUM1")
            tableMapping.ColumnMappings.Add("FREIDATUM2", "FREIDATUM2")
            tableMapping.ColumnMappings.Add("FREIDATUM3", "FREIDATUM3")
            tableMapping.ColumnMappings.Add("FREIDATUM4", "FREIDATUM4")
            tableMapping.ColumnMappings.Add("FREIDATUM5", "FREIDATUM5")
            tableMapping.ColumnMappings.Add("FREITEXT1", "FREITEXT1")
            tableMapping.ColumnMappings.Add("FREITEXT2", "FREITEXT2")
            tableMapping.ColumnMappings.Add("FREITEXT3", "FREITEXT3")
            tableMapping.ColumnMappings.Add("FREITEXT4", "FREITEXT4")
            tableMapping.ColumnMappings.Add("FREITEXT5", "FREITEXT5")
            tableMapping.ColumnMappings.Add("FREINUM1", "FREINUM1")
            tableMapping.ColumnMappings.Add("FREINUM2", "FREINUM2")
            tableMapping.ColumnMappings.Add("FREINUM3", "FREINUM3")
            tableMapping.ColumnMappings.Add("FREINUM4", "FREINUM4")
            tableMapping.ColumnMappings.Add("FREINUM5", "FREINUM5")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_KURZ", "T_RELTABLE1_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_LANG", "T_RELTABLE1_LANG")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_KURZ", "T_RELTABLE2_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_LANG", "T_RELTABLE2_LANG")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_KURZ", "T_RELTABLE3_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_LANG", "T_RELTABLE3_LANG")
            tableMapping.ColumnMappings.Add("T_RELTABLE4_KURZ", "T_RELTABLE4_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE4_LANG", "T_RELTABLE4_LANG")
            tableMapping.ColumnMappings.Add("T_RELTABLE5_KURZ", "T_RELTABLE5_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE5_LANG", "T_RELTABLE5_LANG")
            tableMapping.ColumnMappings.Add("FREICHECK1", "FREICHECK1")
            tableMapping.ColumnMappings.Add("FREICHECK2", "FREICHECK2")
            tableMapping.ColumnMappings.Add("FREICHECK3", "FREICHECK3")
            tableMapping.ColumnMappings.Add("FREICHECK4", "FREICHECK4")
            tableMapping.ColumnMappings.Add("FREICHECK5", "FREICHECK5")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = "Data Source=sqlserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Se"& _ 
                "curity=True;Encrypt=False;TrustServerCertificate=True"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "dbo.wfp_REP_BM_KOPF_SEL"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_BM_KOPF", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As dsBM.wfp_REP_BM_KOPF_SELDataTable, ByVal ID_BM_KOPF As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_BM_KOPF.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_BM_KOPF.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData(ByVal ID_BM_KOPF As Global.System.Nullable(Of Integer)) As dsBM.wfp_REP_BM_KOPF_SELDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_BM_KOPF.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_BM_KOPF.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As dsBM.wfp_REP_BM_KOPF_SELDataTable = New dsBM.wfp_REP_BM_KOPF_SELDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        Public Sub SetCommandTimeout()
            C_Reports.AdapterSetCommandTimeout(Me.Adapter, Me.CommandCollection)
        End Sub
    End Class
    
End Namespace
