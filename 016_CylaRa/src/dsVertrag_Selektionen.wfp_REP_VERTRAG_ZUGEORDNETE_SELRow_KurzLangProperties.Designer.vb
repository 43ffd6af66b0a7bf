Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class wfp_REP_VERTRAG_ZUGEORDNETE_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ7() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ7' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZBEZEICHNUNG1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZBEZEICHNUNG1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZBEZEICHNUNG1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL'" & _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZBEZEICHNUNG1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Column1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Column2() As Double
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Column3() As Double
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column3' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LAGERNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LAGERNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LAGERNAME' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LAGERNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Column4() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column4' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ8() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ8' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Column5() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column5' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.Column5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ_NATIO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ_NATIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ_NATIO' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ_NATIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NETTOTAGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.NETTOTAGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NETTOTAGE' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.NETTOTAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ9() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ9' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ10() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ10' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ORT_ES() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.ORT_ESColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_ES' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.ORT_ESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PLZ_ES() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.PLZ_ESColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_ES' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.PLZ_ESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG3() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG3' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NUMMER1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.NUMMER1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUMMER1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.NUMMER1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ11() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ11' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BESCHREIBUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BESCHREIBUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BESCHREIBUNG' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BESCHREIBUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG4() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG4' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ12() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ12' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BESCHREIBUNG1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BESCHREIBUNG1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BESCHREIBUNG1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BESCHREIBUNG1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG5() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG5' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZ13() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZ13' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZ13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BESCHREIBUNG2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BESCHREIBUNG2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BESCHREIBUNG2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.BESCHREIBUNG2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LANG6() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LANG6' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.LANG6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.SKONTOTAGE1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.SKONTOTAGE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.SKONTOTAGE2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.SKONTOTAGE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VERTRAG_NR_EXTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.VERTRAG_NR_EXTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VERTRAG_NR_EXTERN' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.VERTRAG_NR_EXTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZBEZEICHNUNG2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZBEZEICHNUNG2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZBEZEICHNUNG2' in table 'wfp_REP_VERTRAG_ZUGEORDNETE_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.KURZBEZEICHNUNG2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
