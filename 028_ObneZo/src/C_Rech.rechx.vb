Partial Public Class C_Rech

    ''' <summary>Function from one value to another (the tax percent of a tax id in MakeMwst).</summary>
    Public Delegate Function cf(Of T, TResult)(ByVal arg As T) As TResult

    ''' <summary>Tax rows of an invoice: each {tax id, sum, percent, discount base}.</summary>
    Public Class rg
        Public daq As ArrayList

        Public Sub New(ByVal pRows As ArrayList)
            daq = If(pRows, New ArrayList)
        End Sub

        ''' <summary>The percent of the tax id given; 0 where the id is not listed or has none.</summary>
        Public Function dar(ByVal pId As String) As Decimal
            For Each objRow As Object() In daq
                If CStr(objRow(0)) = pId Then Return If(IsDBNull(objRow(2)) OrElse objRow(2) Is Nothing, 0D, CDec(objRow(2)))
            Next
            Return 0D
        End Function
    End Class

    ''' <summary>
    ''' Automatic billing for one address category: one invoice (InsertAbrechnung) per address and
    ''' contract of the category's HAB_RECH_DATA rows among #AUTOMAT_ABRECH whose timber is on no
    ''' uncancelled invoice of that category yet; split per felling (HAB_KOPF, which holds the forest
    ''' owner) when pWB is set or the grouping model names HAB_KOPF. True when one was created.
    ''' </summary>
    Public Shared Function NewAbrechnung(ByRef pForm As Object, pIdTkatAdress As Integer, pIdRechKopfAus As Integer, pWB As Boolean, pAlModel As ArrayList) As Boolean
        Dim bolHabKopf As Boolean = pWB
        For Each strField As Object In pAlModel
            If CStr(strField).ToUpper.Contains("HAB_KOPF") Then bolHabKopf = True
        Next
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR,ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0) AS ID_VERTRAG_KOPF," & IIf(bolHabKopf, "HAB.ID_HAB_KOPF", "0") & " AS ID_HAB_KOPF" &
            " FROM HAB_RECH_DATA INNER JOIN #AUTOMAT_ABRECH ON #AUTOMAT_ABRECH.ID = HAB_RECH_DATA.ID_HAB INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB" &
            " WHERE HAB_RECH_DATA.ID_T_KAT_ADRESS = @KAT AND HAB_RECH_DATA.ID_ADR IS NOT NULL AND NOT EXISTS (SELECT 1 FROM RECH_HOLZ_HAB INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
            " WHERE RECH_HOLZ_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB AND RECH_KOPF.ID_T_KAT_ADRESS = @KAT AND RECH_KOPF.DATUM_STORNO IS NULL)" &
            " GROUP BY HAB_RECH_DATA.ID_ADR,ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)" & IIf(bolHabKopf, ",HAB.ID_HAB_KOPF", ""),
            New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("@KAT", pIdTkatAdress)})
        Dim objRech As New C_Rech
        For Each row As DataRow In dt.Rows
            objRech.InsertAbrechnung(pIdTkatAdress, pIdRechKopfAus, CInt(row("ID_ADR")), CInt(row("ID_VERTRAG_KOPF")), CInt(row("ID_HAB_KOPF")))
        Next
        Return dt.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Writes the invoice's lines again in its stored layout (CONFIG_HOLZ, as SaveCol reads it), with the unit prices of
    ''' invoice pIdRechKopfAus less the fellings' fixed amount (GenHolzDt's "PREISAUSRECHKOPF").
    ''' </summary>
    Public Shared Sub SaveColPreisAusRech(pIdRechKopf As Integer, pIdRechKopfAus As Integer)
        Dim arr As String() = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = @ID", DorlaVex.C_Data.ParBindInt32("@ID", pIdRechKopf)).Rows(0)("CONFIG_HOLZ").ToString.Split("|")
        ReDim Preserve arr(2)
        Dim pIdArrList As New ArrayList
        For Each strId As String In Split(arr(0), ";")
            If strId <> "" Then pIdArrList.Add(strId)
        Next
        SaveCol(pIdRechKopf, pIdArrList, arr(1) = "1", CInt("0" & arr(2)), "PREISAUSRECHKOPF" & pIdRechKopfAus)
    End Sub

End Class
