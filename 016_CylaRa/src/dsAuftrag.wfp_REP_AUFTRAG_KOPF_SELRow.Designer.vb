Option Strict Off
Option Explicit On

Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_AUFTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_AUFTRAG_KOPF_SEL As wfp_REP_AUFTRAG_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LONGITUDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.LONGITUDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LONGITUDE' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.LONGITUDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_NA_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_NA_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NA_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_NA_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_NA_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_NA_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NA_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_NA_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KALAMITAET_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_KALAMITAET_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KALAMITAET_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_KALAMITAET_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_KALAMITAET_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_KALAMITAET_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KALAMITAET_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_KALAMITAET_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WO_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.WO_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.WO_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WO_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.WO_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.WO_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_GEMARKUNG_GEMARKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_GEMARKUNG_GEMARKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_GEMARKUNG_GEMARKUNG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_GEMARKUNG_GEMARKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE1_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE1_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE1_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE1_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE1_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE1_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE2_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE2_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE2_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE2_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE2_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE2_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE3_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE3_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE3_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE3_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE3_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE3_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE4_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE4_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE4_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE4_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE4_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE4_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE5_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE5_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_KURZ' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE5_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_RELTABLE5_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE5_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_LANG' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_RELTABLE5_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM3() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM3' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM4() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM4Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM4' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREIDATUM5() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM5Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM5' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREIDATUM5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREITEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT1' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREITEXT2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT2' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREITEXT3() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT3' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREITEXT4() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT4' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREITEXT5() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT5' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREITEXT5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM1' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREINUM2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM2' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREINUM3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM3' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREINUM4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM4' in table 'wfp_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM4Column) = value
            End Set
        End Property
        
    End Class
    
End Class
