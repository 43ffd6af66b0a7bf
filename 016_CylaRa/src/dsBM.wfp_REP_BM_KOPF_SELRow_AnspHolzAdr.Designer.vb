Option Strict Off
Option Explicit On

Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_BM_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_KURZBEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_KURZBEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_KURZBEZEICHNUNG' in table 'wfp_REP_BM_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_FIRMA' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_ANREDE' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_VORNAME' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_NAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_STRASSE' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_PLZ' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_ORT' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_TELEFON' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_TELEFAX' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_MOBIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANSP_ADR_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANSP_ADR_EMAIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.ANSP_ADR_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_KURZBEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_KURZBEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_KURZBEZEICHNUNG' in table 'wfp_REP_BM_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_FIRMA' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_ANREDE' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_VORNAME' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_NAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_STRASSE' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_PLZ' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_ORT' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_TELEFON' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_TELEFAX' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_MOBIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property HOLZ_ADR_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_ADR_EMAIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.HOLZ_ADR_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KARTE() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KARTEColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KARTE' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KARTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DRUCK_NUR_UBERSICH() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.DRUCK_NUR_UBERSICHColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.DRUCK_NUR_UBERSICHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM3() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM3' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM4() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM4Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM4' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM5() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM5Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM5' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.FREIDATUM5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.FREITEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT1' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.FREITEXT1Column) = value
            End Set
        End Property
        
    End Class
    
End Class
