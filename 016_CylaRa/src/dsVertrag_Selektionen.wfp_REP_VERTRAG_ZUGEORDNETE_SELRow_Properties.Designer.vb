Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class wfp_REP_VERTRAG_ZUGEORDNETE_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL As wfp_REP_VERTRAG_ZUGEORDNETE_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL = CType(Me.Table,wfp_REP_VERTRAG_ZUGEORDNETE_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.IDColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_VERTRAG_KOPF_KV() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.ID_VERTRAG_KOPF_KVColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.ID_VERTRAG_KOPF_KVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NUMMER() As String
            Get
                Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.NUMMERColumn),String)
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIRMA' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_VERTRAG() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_VERTRAGColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_VERTRAG' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_VERTRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_LIEFER_VON() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_LIEFER_VONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_LIEFER_VON' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_LIEFER_VONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_LIEFER_BIS() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_LIEFER_BISColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_LIEFER_BIS' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_LIEFER_BISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ABGESCHLOSSEN() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_ABGESCHLOSSENColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_ABGESCHLOSSEN' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_ABGESCHLOSSENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZBEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZBEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZBEZEICHNUNG' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_EXTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BEMERKUNG_EXTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_EXTERN' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BEMERKUNG_EXTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_INTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BEMERKUNG_INTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_INTERN' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BEMERKUNG_INTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ3() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ3' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUMColumn),Date)
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ4() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ4' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM3() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREIDATUM3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM3' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREIDATUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_FREIGABE() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_FREIGABEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_FREIGABE' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_FREIGABEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ5() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ5' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREINUM2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREINUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREINUM3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM3' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREINUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREITEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREITEXT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREITEXT2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREITEXT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT3() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREITEXT3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT3' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.FREITEXT3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ANDERUNG() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_ANDERUNGColumn),Date)
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ6() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ6' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_GESPERRT() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_GESPERRTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_GESPERRT' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.DATUM_GESPERRTColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
