Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider

    Partial Public Class midetor_REP_VERTRAG_ZUGEORDNETE_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_VERTRAG_ZUGEORDNETE_SELRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_VERTRAG_KOPF_KV = MyBase.Columns("ID_VERTRAG_KOPF_KV")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnFIRMA = MyBase.Columns("FIRMA")
            Me.columnDATUM_VERTRAG = MyBase.Columns("DATUM_VERTRAG")
            Me.columnDATUM_LIEFER_VON = MyBase.Columns("DATUM_LIEFER_VON")
            Me.columnDATUM_LIEFER_BIS = MyBase.Columns("DATUM_LIEFER_BIS")
            Me.columnDATUM_ABGESCHLOSSEN = MyBase.Columns("DATUM_ABGESCHLOSSEN")
            Me.columnKURZ = MyBase.Columns("KURZ")
            Me.columnLANG = MyBase.Columns("LANG")
            Me.columnKURZ1 = MyBase.Columns("KURZ1")
            Me.columnKURZBEZEICHNUNG = MyBase.Columns("KURZBEZEICHNUNG")
            Me.columnKURZ2 = MyBase.Columns("KURZ2")
            Me.columnBEMERKUNG_EXTERN = MyBase.Columns("BEMERKUNG_EXTERN")
            Me.columnBEMERKUNG_INTERN = MyBase.Columns("BEMERKUNG_INTERN")
            Me.columnKURZ3 = MyBase.Columns("KURZ3")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnKURZ4 = MyBase.Columns("KURZ4")
            Me.columnFREIDATUM1 = MyBase.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = MyBase.Columns("FREIDATUM2")
            Me.columnFREIDATUM3 = MyBase.Columns("FREIDATUM3")
            Me.columnDATUM_FREIGABE = MyBase.Columns("DATUM_FREIGABE")
            Me.columnKURZ5 = MyBase.Columns("KURZ5")
            Me.columnFREINUM1 = MyBase.Columns("FREINUM1")
            Me.columnFREINUM2 = MyBase.Columns("FREINUM2")
            Me.columnFREINUM3 = MyBase.Columns("FREINUM3")
            Me.columnFREITEXT1 = MyBase.Columns("FREITEXT1")
            Me.columnFREITEXT2 = MyBase.Columns("FREITEXT2")
            Me.columnFREITEXT3 = MyBase.Columns("FREITEXT3")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnKURZ6 = MyBase.Columns("KURZ6")
            Me.columnDATUM_GESPERRT = MyBase.Columns("DATUM_GESPERRT")
            Me.columnKURZ7 = MyBase.Columns("KURZ7")
            Me.columnKURZBEZEICHNUNG1 = MyBase.Columns("KURZBEZEICHNUNG1")
            Me.columnColumn1 = MyBase.Columns("Column1")
            Me.columnColumn2 = MyBase.Columns("Column2")
            Me.columnColumn3 = MyBase.Columns("Column3")
            Me.columnLAGERNAME = MyBase.Columns("LAGERNAME")
            Me.columnColumn4 = MyBase.Columns("Column4")
            Me.columnLANG1 = MyBase.Columns("LANG1")
            Me.columnKURZ8 = MyBase.Columns("KURZ8")
            Me.columnColumn5 = MyBase.Columns("Column5")
            Me.columnKURZ_NATIO = MyBase.Columns("KURZ_NATIO")
            Me.columnNETTOTAGE = MyBase.Columns("NETTOTAGE")
            Me.columnKURZ9 = MyBase.Columns("KURZ9")
            Me.columnLANG2 = MyBase.Columns("LANG2")
            Me.columnKURZ10 = MyBase.Columns("KURZ10")
            Me.columnORT_ES = MyBase.Columns("ORT_ES")
            Me.columnPLZ_ES = MyBase.Columns("PLZ_ES")
            Me.columnLANG3 = MyBase.Columns("LANG3")
            Me.columnNUMMER1 = MyBase.Columns("NUMMER1")
            Me.columnKURZ11 = MyBase.Columns("KURZ11")
            Me.columnBESCHREIBUNG = MyBase.Columns("BESCHREIBUNG")
            Me.columnLANG4 = MyBase.Columns("LANG4")
            Me.columnKURZ12 = MyBase.Columns("KURZ12")
            Me.columnBESCHREIBUNG1 = MyBase.Columns("BESCHREIBUNG1")
            Me.columnLANG5 = MyBase.Columns("LANG5")
            Me.columnKURZ13 = MyBase.Columns("KURZ13")
            Me.columnBESCHREIBUNG2 = MyBase.Columns("BESCHREIBUNG2")
            Me.columnLANG6 = MyBase.Columns("LANG6")
            Me.columnSKONTOTAGE1 = MyBase.Columns("SKONTOTAGE1")
            Me.columnSKONTOTAGE2 = MyBase.Columns("SKONTOTAGE2")
            Me.columnVERTRAG_NR_EXTERN = MyBase.Columns("VERTRAG_NR_EXTERN")
            Me.columnKURZBEZEICHNUNG2 = MyBase.Columns("KURZBEZEICHNUNG2")
            Me.columnKURZ14 = MyBase.Columns("KURZ14")
            Me.columnIZ_SEL_ID = MyBase.Columns("IZ_SEL_ID")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_VERTRAG_KOPF_KV = New Global.System.Data.DataColumn("ID_VERTRAG_KOPF_KV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_VERTRAG_KOPF_KV)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnFIRMA = New Global.System.Data.DataColumn("FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRMA)
            Me.columnDATUM_VERTRAG = New Global.System.Data.DataColumn("DATUM_VERTRAG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_VERTRAG)
            Me.columnDATUM_LIEFER_VON = New Global.System.Data.DataColumn("DATUM_LIEFER_VON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LIEFER_VON)
            Me.columnDATUM_LIEFER_BIS = New Global.System.Data.DataColumn("DATUM_LIEFER_BIS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LIEFER_BIS)
            Me.columnDATUM_ABGESCHLOSSEN = New Global.System.Data.DataColumn("DATUM_ABGESCHLOSSEN", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ABGESCHLOSSEN)
            Me.columnKURZ = New Global.System.Data.DataColumn("KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ)
            Me.columnLANG = New Global.System.Data.DataColumn("LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG)
            Me.columnKURZ1 = New Global.System.Data.DataColumn("KURZ1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ1)
            Me.columnKURZBEZEICHNUNG = New Global.System.Data.DataColumn("KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG)
            Me.columnKURZ2 = New Global.System.Data.DataColumn("KURZ2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ2)
            Me.columnBEMERKUNG_EXTERN = New Global.System.Data.DataColumn("BEMERKUNG_EXTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_EXTERN)
            Me.columnBEMERKUNG_INTERN = New Global.System.Data.DataColumn("BEMERKUNG_INTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_INTERN)
            Me.columnKURZ3 = New Global.System.Data.DataColumn("KURZ3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ3)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnKURZ4 = New Global.System.Data.DataColumn("KURZ4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ4)
            Me.columnFREIDATUM1 = New Global.System.Data.DataColumn("FREIDATUM1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM1)
            Me.columnFREIDATUM2 = New Global.System.Data.DataColumn("FREIDATUM2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM2)
            Me.columnFREIDATUM3 = New Global.System.Data.DataColumn("FREIDATUM3", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM3)
            Me.columnDATUM_FREIGABE = New Global.System.Data.DataColumn("DATUM_FREIGABE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_FREIGABE)
            Me.columnKURZ5 = New Global.System.Data.DataColumn("KURZ5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ5)
            Me.columnFREINUM1 = New Global.System.Data.DataColumn("FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM1)
            Me.columnFREINUM2 = New Global.System.Data.DataColumn("FREINUM2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM2)
            Me.columnFREINUM3 = New Global.System.Data.DataColumn("FREINUM3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM3)
            Me.columnFREITEXT1 = New Global.System.Data.DataColumn("FREITEXT1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT1)
            Me.columnFREITEXT2 = New Global.System.Data.DataColumn("FREITEXT2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT2)
            Me.columnFREITEXT3 = New Global.System.Data.DataColumn("FREITEXT3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT3)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnKURZ6 = New Global.System.Data.DataColumn("KURZ6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ6)
            Me.columnDATUM_GESPERRT = New Global.System.Data.DataColumn("DATUM_GESPERRT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_GESPERRT)
            Me.columnKURZ7 = New Global.System.Data.DataColumn("KURZ7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ7)
            Me.columnKURZBEZEICHNUNG1 = New Global.System.Data.DataColumn("KURZBEZEICHNUNG1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG1)
            Me.columnColumn1 = New Global.System.Data.DataColumn("Column1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1)
            Me.columnColumn2 = New Global.System.Data.DataColumn("Column2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn2)
            Me.columnColumn3 = New Global.System.Data.DataColumn("Column3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn3)
            Me.columnLAGERNAME = New Global.System.Data.DataColumn("LAGERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLAGERNAME)
            Me.columnColumn4 = New Global.System.Data.DataColumn("Column4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn4)
            Me.columnLANG1 = New Global.System.Data.DataColumn("LANG1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG1)
            Me.columnKURZ8 = New Global.System.Data.DataColumn("KURZ8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ8)
            Me.columnColumn5 = New Global.System.Data.DataColumn("Column5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn5)
            Me.columnKURZ_NATIO = New Global.System.Data.DataColumn("KURZ_NATIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ_NATIO)
            Me.columnNETTOTAGE = New Global.System.Data.DataColumn("NETTOTAGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE)
            Me.columnKURZ9 = New Global.System.Data.DataColumn("KURZ9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ9)
            Me.columnLANG2 = New Global.System.Data.DataColumn("LANG2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG2)
            Me.columnKURZ10 = New Global.System.Data.DataColumn("KURZ10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ10)
            Me.columnORT_ES = New Global.System.Data.DataColumn("ORT_ES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_ES)
            Me.columnPLZ_ES = New Global.System.Data.DataColumn("PLZ_ES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_ES)
            Me.columnLANG3 = New Global.System.Data.DataColumn("LANG3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG3)
            Me.columnNUMMER1 = New Global.System.Data.DataColumn("NUMMER1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER1)
            Me.columnKURZ11 = New Global.System.Data.DataColumn("KURZ11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ11)
            Me.columnBESCHREIBUNG = New Global.System.Data.DataColumn("BESCHREIBUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBESCHREIBUNG)
            Me.columnLANG4 = New Global.System.Data.DataColumn("LANG4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG4)
            Me.columnKURZ12 = New Global.System.Data.DataColumn("KURZ12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ12)
            Me.columnBESCHREIBUNG1 = New Global.System.Data.DataColumn("BESCHREIBUNG1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBESCHREIBUNG1)
            Me.columnLANG5 = New Global.System.Data.DataColumn("LANG5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG5)
            Me.columnKURZ13 = New Global.System.Data.DataColumn("KURZ13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ13)
            Me.columnBESCHREIBUNG2 = New Global.System.Data.DataColumn("BESCHREIBUNG2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBESCHREIBUNG2)
            Me.columnLANG6 = New Global.System.Data.DataColumn("LANG6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG6)
            Me.columnSKONTOTAGE1 = New Global.System.Data.DataColumn("SKONTOTAGE1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1)
            Me.columnSKONTOTAGE2 = New Global.System.Data.DataColumn("SKONTOTAGE2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2)
            Me.columnVERTRAG_NR_EXTERN = New Global.System.Data.DataColumn("VERTRAG_NR_EXTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTRAG_NR_EXTERN)
            Me.columnKURZBEZEICHNUNG2 = New Global.System.Data.DataColumn("KURZBEZEICHNUNG2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG2)
            Me.columnKURZ14 = New Global.System.Data.DataColumn("KURZ14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ14)
            Me.columnIZ_SEL_ID = New Global.System.Data.DataColumn("IZ_SEL_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIZ_SEL_ID)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID_VERTRAG_KOPF_KV.AllowDBNull = false
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 50
            Me.columnFIRMA.MaxLength = 500
            Me.columnKURZ.MaxLength = 50
            Me.columnLANG.MaxLength = 40
            Me.columnKURZ1.MaxLength = 10
            Me.columnKURZBEZEICHNUNG.MaxLength = 50
            Me.columnKURZ2.MaxLength = 12
            Me.columnBEMERKUNG_EXTERN.MaxLength = 2000
            Me.columnBEMERKUNG_INTERN.MaxLength = 2000
            Me.columnKURZ3.MaxLength = 4
            Me.columnDATUM.AllowDBNull = false
            Me.columnKURZ4.MaxLength = 50
            Me.columnKURZ5.MaxLength = 50
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnDATUM_ANDERUNG.AllowDBNull = false
            Me.columnKURZ6.MaxLength = 50
            Me.columnKURZ7.MaxLength = 50
            Me.columnKURZBEZEICHNUNG1.MaxLength = 50
            Me.columnColumn1.ReadOnly = true
            Me.columnColumn1.MaxLength = 55
            Me.columnColumn2.ReadOnly = true
            Me.columnColumn3.ReadOnly = true
            Me.columnLAGERNAME.MaxLength = 40
            Me.columnColumn4.ReadOnly = true
            Me.columnColumn4.MaxLength = 15
            Me.columnLANG1.MaxLength = 40
            Me.columnKURZ8.MaxLength = 10
            Me.columnColumn5.ReadOnly = true
            Me.columnColumn5.MaxLength = 15
            Me.columnKURZ_NATIO.MaxLength = 3
            Me.columnKURZ9.MaxLength = 50
            Me.columnLANG2.MaxLength = 100
            Me.columnKURZ10.MaxLength = 50
            Me.columnORT_ES.MaxLength = 70
            Me.columnPLZ_ES.MaxLength = 10
            Me.columnLANG3.MaxLength = 40
            Me.columnNUMMER1.MaxLength = 10
            Me.columnKURZ11.MaxLength = 40
            Me.columnBESCHREIBUNG.MaxLength = 250
            Me.columnLANG4.MaxLength = 40
            Me.columnKURZ12.MaxLength = 40
            Me.columnBESCHREIBUNG1.MaxLength = 250
            Me.columnLANG5.MaxLength = 40
            Me.columnKURZ13.MaxLength = 40
            Me.columnBESCHREIBUNG2.MaxLength = 250
            Me.columnLANG6.MaxLength = 40
            Me.columnVERTRAG_NR_EXTERN.MaxLength = 75
            Me.columnKURZBEZEICHNUNG2.MaxLength = 50
            Me.columnKURZ14.MaxLength = 10
            Me.columnIZ_SEL_ID.ReadOnly = true
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_VERTRAG_ZUGEORDNETE_SELRow() As midetor_REP_VERTRAG_ZUGEORDNETE_SELRow
            Return CType(Me.NewRow,midetor_REP_VERTRAG_ZUGEORDNETE_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New midetor_REP_VERTRAG_ZUGEORDNETE_SELRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(midetor_REP_VERTRAG_ZUGEORDNETE_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChanged(Me, New midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChangeEvent(CType(e.Row,midetor_REP_VERTRAG_ZUGEORDNETE_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChanging(Me, New midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChangeEvent(CType(e.Row,midetor_REP_VERTRAG_ZUGEORDNETE_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_VERTRAG_ZUGEORDNETE_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_VERTRAG_ZUGEORDNETE_SELRowDeleted(Me, New midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChangeEvent(CType(e.Row,midetor_REP_VERTRAG_ZUGEORDNETE_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_VERTRAG_ZUGEORDNETE_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_VERTRAG_ZUGEORDNETE_SELRowDeleting(Me, New midetor_REP_VERTRAG_ZUGEORDNETE_SELRowChangeEvent(CType(e.Row,midetor_REP_VERTRAG_ZUGEORDNETE_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_VERTRAG_ZUGEORDNETE_SELRow(ByVal row As midetor_REP_VERTRAG_ZUGEORDNETE_SELRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsVertrag_Selektionen = New dsVertrag_Selektionen()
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
            attribute2.FixedValue = "midetor_REP_VERTRAG_ZUGEORDNETE_SELDataTable"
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

End Class
