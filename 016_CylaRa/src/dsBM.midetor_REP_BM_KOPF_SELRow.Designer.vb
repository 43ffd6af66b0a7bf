Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_BM_KOPF_KARTE_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_BM_KOPF_KARTE_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_BM_KOPF_KARTE_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_BM_KOPF_KARTE_SELRowChanging(Me, New midetor_REP_BM_KOPF_KARTE_SELRowChangeEvent(CType(e.Row,midetor_REP_BM_KOPF_KARTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_BM_KOPF_KARTE_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_BM_KOPF_KARTE_SELRowDeleted(Me, New midetor_REP_BM_KOPF_KARTE_SELRowChangeEvent(CType(e.Row,midetor_REP_BM_KOPF_KARTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_BM_KOPF_KARTE_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_BM_KOPF_KARTE_SELRowDeleting(Me, New midetor_REP_BM_KOPF_KARTE_SELRowChangeEvent(CType(e.Row,midetor_REP_BM_KOPF_KARTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_BM_KOPF_KARTE_SELRow(ByVal row As midetor_REP_BM_KOPF_KARTE_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsBM = New dsBM()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "midetor_REP_BM_KOPF_KARTE_SELDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class midetor_REP_BM_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_BM_KOPF_SEL As midetor_REP_BM_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablewfp_REP_BM_KOPF_SEL = CType(Me.Table,midetor_REP_BM_KOPF_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.IDColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.NAMEColumn),String)
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ACLColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUMColumn),Date)
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ANDERUNG() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_ANDERUNGColumn),Date)
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_GESPERRT() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_GESPERRTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_GESPERRT' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_GESPERRTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_FREIGABE() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_FREIGABEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_FREIGABE' in table 'midetor_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_FREIGABEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ABFUHR_VON() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_ABFUHR_VONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_ABFUHR_VON' in table 'midetor_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_ABFUHR_VONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ABFUHR_BIS() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_ABFUHR_BISColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_ABFUHR_BIS' in table 'midetor_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DATUM_ABFUHR_BISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ADR_HOLZBEARBEITER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_HOLZBEARBEITERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_HOLZBEARBEITER' in table 'midetor_REP_BM_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_HOLZBEARBEITERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ADR_KU() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_KUColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_KU' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_KUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ADR_TRANS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_TRANSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_TRANS' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_TRANSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ADR_ANSPP_LIEFER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_ANSPP_LIEFERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_ANSPP_LIEFER' in table 'midetor_REP_BM_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_ANSPP_LIEFERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ADR_ANSPP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_ANSPPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_ANSPP' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_ADR_ANSPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_VERTRAG_KOPF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_VERTRAG_KOPFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_VERTRAG_KOPF' in table 'midetor_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ID_VERTRAG_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LIEFERART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.T_LIEFERART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_KURZ' in table 'midetor_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.T_LIEFERART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LIEFERART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.T_LIEFERART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_LANG' in table 'midetor_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.T_LIEFERART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_HABART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.T_HABART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HABART_KURZ' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.T_HABART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_HABART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.T_HABART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HABART_LANG' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.T_HABART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_INTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.BEMERKUNG_INTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_INTERN' in table 'midetor_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.BEMERKUNG_INTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_EXTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.BEMERKUNG_EXTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_EXTERN' in table 'midetor_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.BEMERKUNG_EXTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KAUFNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KAUFNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KAUFNUMMER' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KAUFNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VERTRAG_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.VERTRAG_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VERTRAG_NUMMER' in table 'midetor_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.VERTRAG_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_KURZBEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_KURZBEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_KURZBEZEICHNUNG' in table 'midetor_REP_BM_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_FIRMA' in table 'midetor_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_ANREDE' in table 'midetor_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_VORNAME' in table 'midetor_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_VORNAMEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
