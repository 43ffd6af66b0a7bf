Option Strict Off
Option Explicit On

Partial Public Class dsAngebot
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ANGEBOT_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_ANGEBOT_KOPF_SEL As wfp_REP_ANGEBOT_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_BIS() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_BISColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_BIS' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_BISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_VON() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_VONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_VON' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_VONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM3() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREIDATUM3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM3' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREIDATUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREITEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT1' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREITEXT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREITEXT2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT2' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREITEXT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT3() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREITEXT3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT3' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREITEXT3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM1' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREINUM2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM2' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREINUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREINUM3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM3' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREINUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE1_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE1_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_ID' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE1_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE1_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE1_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_KURZ' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE1_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE1_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE1_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_LANG' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE1_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE2_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_ID' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE2_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE2_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_KURZ' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE2_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE2_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_LANG' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE2_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE3_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_ID' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE3_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE3_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_KURZ' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE3_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE3_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_LANG' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.T_RELTABLE3_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREMB_BELEG_NR() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREMB_BELEG_NRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREMB_BELEG_NR' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.FREMB_BELEG_NRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_EXTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.BEMERKUNG_EXTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_EXTERN' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.BEMERKUNG_EXTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_INTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.BEMERKUNG_INTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_INTERN' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.BEMERKUNG_INTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ADR_KU() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.ID_ADR_KUColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_KU' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.ID_ADR_KUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_SKONTO1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_SKONTO1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_SKONTO1' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_SKONTO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO1' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTOTAGE1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTOTAGE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_SKONTO2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_SKONTO2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_SKONTO2' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.DATUM_SKONTO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO2' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTOTAGE2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.SKONTOTAGE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NETTOPREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.NETTOPREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NETTOPREIS' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.NETTOPREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BRUTTOPREIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.BRUTTOPREISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BRUTTOPREIS' in table 'wfp_REP_ANGEBOT_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ANGEBOT_KOPF_SEL.BRUTTOPREISColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
