Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_AUFTRAG_KOPF_WAREN_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL As midetor_REP_AUFTRAG_KOPF_WAREN_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ORDNUNG() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.ORDNUNGColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORDNUNG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.ORDNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NUMMER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.NUMMERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_WAREN_GR_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_WAREN_GR_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_WAREN_GR_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_WAREN_GR_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_WAREN_GR_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_WAREN_GR_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_WAREN_GR_LANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_WAREN_GR_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.BEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEZEICHNUNG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.BEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.BEMERKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_ME_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_ME_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ME_KURZ' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_ME_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_ME_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_ME_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ME_LANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_ME_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PREIS_EINH() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.PREIS_EINHColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PREIS_EINH' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.PREIS_EINHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MENGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.MENGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.MENGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_MWST_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_MWST_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_KURZ' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_MWST_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_MWST_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_MWST_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_LANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_MWST_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KAT_PREISE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KAT_PREISE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_KURZ' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KAT_PREISE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KAT_PREISE_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KAT_PREISE_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_LANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KAT_PREISE_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property RABATT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.RABATTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RABATT' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.RABATTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TYP_AUFTRAG() As Short
            Get
                Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.TYP_AUFTRAGColumn),Short)
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.TYP_AUFTRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KLR_PROJEKTNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_PROJEKTNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLR_PROJEKTNUMMER' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_PROJEKTNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KLR_PROJEKTKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_PROJEKTKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLR_PROJEKTKURZ' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_PROJEKTKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KLR_PROJEKTLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_PROJEKTLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLR_PROJEKTLANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_PROJEKTLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KLR_BETRIEBSNRNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_BETRIEBSNRNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLR_BETRIEBSNRNUMMER' in table 'midetor_REP_AUFTRAG_KOPF_WAREN"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_BETRIEBSNRNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KLR_BETRIEBSNRKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_BETRIEBSNRKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLR_BETRIEBSNRKURZ' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_BETRIEBSNRKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KLR_BETRIEBSNRLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_BETRIEBSNRLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLR_BETRIEBSNRLANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.T_KLR_BETRIEBSNRLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DATUM_LEISTBRING() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.DATUM_LEISTBRINGColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_LEISTBRING' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.DATUM_LEISTBRINGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WARENKATALOG_NUMMER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.WARENKATALOG_NUMMERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WARENKATALOG_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.WARENKATALOG_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WARENKATALOG_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.WARENKATALOG_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WARENKATALOG_LANG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.WARENKATALOG_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GEMARKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.GEMARKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEMARKUNG' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.GEMARKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GEM_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.GEM_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEM_ORT' in table 'midetor_REP_AUFTRAG_KOPF_WAREN_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.GEM_ORTColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
