' Holds one row of the order tree shown on the invoice form. RefreshTree builds group nodes with
' the three-argument constructor and leaf rows with the full one, then binds the list to the tree.
' Group nodes start with empty values and collect subtotals as rows are added below them.
Imports System.ComponentModel

Partial Public Class F_Rech_Waren_Auftrag

    ''' <summary>
    ''' One node of the order tree: ID and PARENTID build the hierarchy, the other fields are the
    ''' tree's columns and the row's own keys (TYP, ID_TYP, ID_WARENKATALOG).
    ''' </summary>
    Public Class Record
        Public Property ID As Integer
        Public Property PARENTID As Integer
        Public Property QUELLE As String
        Public Property DATUM As Date?
        Public Property DETAIL As String
        ''' <summary>
        ''' Stays Nothing on kind nodes. On article nodes it holds the running quantity sum.
        ''' </summary>
        Public Property MENGE As Decimal?
        Public Property EINHEIT As String
        Public Property EINH_PREIS As Decimal?
        ''' <summary>
        ''' On leaf rows this is quantity × unit price. On group nodes it is their subtotal, left
        ''' Nothing while no priced row has been added.
        ''' </summary>
        Public Property PREIS As Decimal?
        Public Property TYP As Integer
        Public Property ID_TYP As Integer
        Public Property ID_WARENKATALOG As Integer
        ''' <summary>
        ''' Starts True, so a group node stays checked until any unchecked row below it sets this to
        ''' False.
        ''' </summary>
        Public Property CHK As Boolean = True
        Public Property KOSTENTRAEGER As String
        Public Property TAETIGKEIT As String
        Public Property AUFTRAG As String
        Public Property BEMERKUNG As String

        Public Sub New(pID As Integer, pParentID As Integer, pQuelle As String)
            ID = pID : PARENTID = pParentID : QUELLE = pQuelle
        End Sub

        Public Sub New(pID As Integer, pParentID As Integer, pQuelle As String, pDatum As Date?, pDetail As String,
                       pMenge As Decimal?, pEinheit As String, pEinhPreis As Decimal?, pPreis As Decimal?, pTyp As Integer,
                       pIdTyp As Integer, pIdWarenkatalog As Integer, pChk As Boolean, pKostentraeger As String,
                       pTaetigkeit As String, pAuftrag As String, pBemerkung As String)
            ' Chains to the short constructor so ID, PARENTID and QUELLE are set in one place. CHK
            ' is then replaced by pChk.
            Me.New(pID, pParentID, pQuelle)
            DATUM = pDatum : DETAIL = pDetail : MENGE = pMenge : EINHEIT = pEinheit : EINH_PREIS = pEinhPreis
            PREIS = pPreis : TYP = pTyp : ID_TYP = pIdTyp : ID_WARENKATALOG = pIdWarenkatalog : CHK = pChk
            KOSTENTRAEGER = pKostentraeger : TAETIGKEIT = pTaetigkeit : AUFTRAG = pAuftrag : BEMERKUNG = pBemerkung
        End Sub
    End Class
End Class
