Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class midetor_REP_ADR_MANDANT_SELRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property [RTF_BERICHTINFO_FUSS]() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO_FUSSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTF_BERICHTINFO_FUSS' in table 'midetor_REP_ADR_MANDANT_SEL' i" & _
                            "s DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO_FUSSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsACLNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetACLNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsACLKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLKURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetACLKURZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLKURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsACLLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLLANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetACLLANGNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLLANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsID_ACL_ORGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_ACL_ORGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetID_ACL_ORGNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_ACL_ORGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsACL_ORGKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGKURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetACL_ORGKURZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGKURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsACL_ORGLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGLANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetACL_ORGLANGNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGLANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsUSERSKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.USERSKURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetUSERSKURZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.USERSKURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsUSERS_ANDKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.USERS_ANDKURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetUSERS_ANDKURZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.USERS_ANDKURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsMATCHCODENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.MATCHCODEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetMATCHCODENull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.MATCHCODEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsAKADEMISCHER_TITELNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.AKADEMISCHER_TITELColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetAKADEMISCHER_TITELNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.AKADEMISCHER_TITELColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsNAMENSZUSATZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.NAMENSZUSATZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetNAMENSZUSATZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NAMENSZUSATZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsFIRMANull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.FIRMAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetFIRMANull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.FIRMAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsANREDENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ANREDEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetANREDENull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ANREDEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsVORNAMENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.VORNAMEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetVORNAMENull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.VORNAMEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.NAMEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetNAMENull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NAMEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsORTTEILNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ORTTEILColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetORTTEILNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ORTTEILColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsSTRASSENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.STRASSEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetSTRASSENull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.STRASSEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsPLZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.PLZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetPLZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.PLZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsORTNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ORTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetORTNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ORTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsADRESSENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ADRESSEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetADRESSENull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ADRESSEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsFULL_ADRNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.FULL_ADRColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetFULL_ADRNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.FULL_ADRColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsID_T_NATIONENNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_NATIONENColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetID_T_NATIONENNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_NATIONENColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_NATIONENKURZ_INTERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENKURZ_INTERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_NATIONENKURZ_INTERNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENKURZ_INTERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_NATIONENKURZ_NATIONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENKURZ_NATIOColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_NATIONENKURZ_NATIONull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENKURZ_NATIOColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_NATIONENLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENLANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_NATIONENLANGNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENLANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsID_T_BUNDESLANDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_BUNDESLANDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetID_T_BUNDESLANDNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_BUNDESLANDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_BUNDESLANDKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDKURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_BUNDESLANDKURZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDKURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_BUNDESLANDLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDLANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_BUNDESLANDLANGNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDLANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsID_T_LANDKREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_LANDKREISColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetID_T_LANDKREISNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_LANDKREISColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_LANDKREISNUMMERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISNUMMERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_LANDKREISNUMMERNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISNUMMERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_LANDKREISKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISKURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_LANDKREISKURZNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISKURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_LANDKREISLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISLANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_LANDKREISLANGNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISLANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsSTRASSE_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.STRASSE_LIColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetSTRASSE_LINull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.STRASSE_LIColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsPLZ_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.PLZ_LIColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetPLZ_LINull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.PLZ_LIColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsORT_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ORT_LIColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetORT_LINull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ORT_LIColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsID_T_NATIONEN_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_NATIONEN_LIColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetID_T_NATIONEN_LINull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_NATIONEN_LIColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_NATIONEN_LIKURZ_INTERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_INTERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_NATIONEN_LIKURZ_INTERNull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_INTERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsT_NATIONEN_LIKURZ_NATIONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_NATIOColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetT_NATIONEN_LIKURZ_NATIONull()
            Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_NATIOColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

End Class
