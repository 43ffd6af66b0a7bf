Option Strict Off
Option Explicit On


Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_RECH_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREICHECK1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREICHECK1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREICHECK1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREICHECK1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREICHECK2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREICHECK2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREICHECK2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREICHECK2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREICHECK3Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREICHECK3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREICHECK3Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREICHECK3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE1_IDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE1_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE1_IDNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE1_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE1_KURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE1_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE1_KURZNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE1_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE1_LANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE1_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE1_LANGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE1_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE2_IDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE2_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE2_IDNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE2_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE2_KURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE2_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE2_KURZNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE2_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE2_LANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE2_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE2_LANGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE2_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE3_IDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE3_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE3_IDNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE3_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE3_KURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE3_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE3_KURZNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE3_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RELTABLE3_LANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE3_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RELTABLE3_LANGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_RELTABLE3_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFREMB_BELEG_NRNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.FREMB_BELEG_NRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFREMB_BELEG_NRNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.FREMB_BELEG_NRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBEMERKUNG_EXTERNNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.BEMERKUNG_EXTERNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBEMERKUNG_EXTERNNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.BEMERKUNG_EXTERNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBEMERKUNG_INTERNNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.BEMERKUNG_INTERNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBEMERKUNG_INTERNNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.BEMERKUNG_INTERNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_ADR_KUNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.ID_ADR_KUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_ADR_KUNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.ID_ADR_KUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRE_NUMMERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.RE_NUMMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRE_NUMMERNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.RE_NUMMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_SKONTO1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_SKONTO1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_SKONTO1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_SKONTO1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTO1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTO1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTOTAGE1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTOTAGE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTOTAGE1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTOTAGE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_SKONTO2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_SKONTO2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_SKONTO2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.DATUM_SKONTO2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTO2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTO2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTOTAGE2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTOTAGE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTOTAGE2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTOTAGE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNETTOPREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOPREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNETTOPREISNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOPREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNETTOPREIS_ABSCHLAGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOPREIS_ABSCHLAGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNETTOPREIS_ABSCHLAGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOPREIS_ABSCHLAGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBRUTTOPREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBRUTTOPREISNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTO_GRUNDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO_GRUNDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTO_GRUNDNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO_GRUNDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTO1_PREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO1_PREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTO1_PREISNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO1_PREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBRUTTOPREIS_SKONTO1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBRUTTOPREIS_SKONTO1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSKONTO2_PREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO2_PREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSKONTO2_PREISNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.SKONTO2_PREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBRUTTOPREIS_SKONTO2Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBRUTTOPREIS_SKONTO2Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNETTOTAGENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOTAGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNETTOTAGENull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.NETTOTAGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ZAHLART_KURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ZAHLART_KURZNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ZAHLART_LANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ZAHLART_LANGNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.T_ZAHLART_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsGERUNDET_BRUTTOPREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetGERUNDET_BRUTTOPREISNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsGERUNDET_SKONTO_GRUNDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO_GRUNDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetGERUNDET_SKONTO_GRUNDNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO_GRUNDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsGERUNDET_SKONTO1_PREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO1_PREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetGERUNDET_SKONTO1_PREISNull()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO1_PREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsGERUNDET_BRUTTOPREIS_SKONTO1Null() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREIS_SKONTO1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetGERUNDET_BRUTTOPREIS_SKONTO1Null()
            Me(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_BRUTTOPREIS_SKONTO1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsGERUNDET_SKONTO2_PREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_RECH_KOPF_SEL.GERUNDET_SKONTO2_PREISColumn)
        End Function
        
    End Class
    
End Class
