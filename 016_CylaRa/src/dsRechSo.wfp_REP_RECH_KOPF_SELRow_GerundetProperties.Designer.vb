Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_RECH_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTO1_PREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO1_PREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO1_PREIS' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO1_PREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BRUTTOPREIS_SKONTO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BRUTTOPREIS_SKONTO1' in table 'wfp_REP_RECH_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTO2_PREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO2_PREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO2_PREIS' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO2_PREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BRUTTOPREIS_SKONTO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BRUTTOPREIS_SKONTO2' in table 'wfp_REP_RECH_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NETTOTAGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOTAGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NETTOTAGE' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOTAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_KURZ' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_LANG' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GERUNDET_BRUTTOPREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GERUNDET_BRUTTOPREIS' in table 'wfp_REP_RECH_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GERUNDET_SKONTO_GRUND() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO_GRUNDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GERUNDET_SKONTO_GRUND' in table 'wfp_REP_RECH_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO_GRUNDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GERUNDET_SKONTO1_PREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO1_PREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GERUNDET_SKONTO1_PREIS' in table 'wfp_REP_RECH_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO1_PREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GERUNDET_BRUTTOPREIS_SKONTO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREIS_SKONTO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GERUNDET_BRUTTOPREIS_SKONTO1' in table 'wfp_REP_RECH_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREIS_SKONTO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GERUNDET_SKONTO2_PREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO2_PREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GERUNDET_SKONTO2_PREIS' in table 'wfp_REP_RECH_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO2_PREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GERUNDET_BRUTTOPREIS_SKONTO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREIS_SKONTO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GERUNDET_BRUTTOPREIS_SKONTO2' in table 'wfp_REP_RECH_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREIS_SKONTO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_NETTO() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.IST_NETTOColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.IST_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MWST_TEXT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.MWST_TEXTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MWST_TEXT' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.MWST_TEXTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_WAEHRUNG_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_WAEHRUNG_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_WAEHRUNG_KURZ' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_WAEHRUNG_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_WAEHRUNG_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_WAEHRUNG_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_WAEHRUNG_LANG' in table 'wfp_REP_RECH_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_WAEHRUNG_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBERICHTARTNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.BERICHTARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBERICHTARTNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.BERICHTARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RECHNUNGSART_IDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RECHNUNGSART_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RECHNUNGSART_IDNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RECHNUNGSART_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRECHNUNGSART_NUMMERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.RECHNUNGSART_NUMMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRECHNUNGSART_NUMMERNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.RECHNUNGSART_NUMMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLANGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_RECHNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_RECHColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_RECHNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_RECHColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_NETTONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_NETTONull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_LIEFERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_LIEFERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_LIEFERNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_LIEFERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_LEISTBRINGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_LEISTBRINGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_LEISTBRINGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_LEISTBRINGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_STORNONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_STORNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_STORNONull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_STORNOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTORNO_INFONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.STORNO_INFOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTORNO_INFONull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.STORNO_INFOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREIDATUM1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREIDATUM1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREIDATUM1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREIDATUM1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREIDATUM2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREIDATUM2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREIDATUM2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREIDATUM2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREIDATUM3Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREIDATUM3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREIDATUM3Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREIDATUM3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREITEXT1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREITEXT1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREITEXT1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREITEXT1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREITEXT2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREITEXT2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREITEXT2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREITEXT2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREITEXT3Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREITEXT3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREITEXT3Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREITEXT3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREINUM1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREINUM1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREINUM1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREINUM1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREINUM2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREINUM2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREINUM2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREINUM2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREINUM3Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREINUM3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREINUM3Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREINUM3Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
