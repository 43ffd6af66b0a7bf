''' <summary>
''' The licensed modules of the database, as C_Licence.Lizenz_Modul reads and checks them from
''' LIZENZ_KEY and LIZENZ_MODULE. LizenzFill reads them (at login); until then, and for a module
''' without a valid key, the seat count is 0.
''' </summary>
Partial Public Module C_SharedData

    Private _LizenzTable As DataTable

    Public Sub LizenzFill()
        Dim lLicence As New C_Licence
        Dim lSQL As String = lLicence.Lizenz_Modul()
        If lSQL = "" Then
            _LizenzTable = Nothing
        Else
            _LizenzTable = DorlaVex.C_Data.Table(lSQL)
        End If
    End Sub

    Private Function LizenzRow(ByVal pModule As String) As DataRow
        If _LizenzTable Is Nothing Then Return Nothing
        For Each lRow As DataRow In _LizenzTable.Rows
            If lRow("MODULE").ToString = pModule Then Return lRow
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Seats of the module; 0 when the module has no count or its key does not fit the count.
    ''' </summary>
    Public ReadOnly Property Lizenz(ByVal pModule As String) As Integer
        Get
            Dim lRow As DataRow = LizenzRow(pModule)
            If lRow Is Nothing OrElse IsDBNull(lRow("ANZAHL")) OrElse IsDBNull(lRow("MODULE_KEY")) Then Return 0
            Return CInt(lRow("ANZAHL"))
        End Get
    End Property

    Public ReadOnly Property LizenzCap(ByVal pModule As String) As String
        Get
            Dim lRow As DataRow = LizenzRow(pModule)
            If lRow Is Nothing Then Return pModule
            Return lRow("CAP").ToString
        End Get
    End Property

    ''' <summary>
    ''' ID of the module's LIZENZ_MODULE row (the lock rows point at it); 0 when it has none.
    ''' </summary>
    Public ReadOnly Property LizenzId(ByVal pModule As String) As Integer
        Get
            Dim lRow As DataRow = LizenzRow(pModule)
            If lRow Is Nothing OrElse IsDBNull(lRow("MODULE_ID")) Then Return 0
            Return CInt(lRow("MODULE_ID"))
        End Get
    End Property

    ''' <summary>
    ''' Adds a custom menu group (CUSTOM_MENU with LIZENZ_ANZAHL) as a module with that many seats; its lock
    ''' rows point at pId (the negated CUSTOM_MENU id). It counts only while the base licence (BASIS) is valid.
    ''' </summary>
    Public Sub LizenzAdd(ByVal pModule As String, ByVal pAnzahl As Object, ByVal pCap As String, ByVal pId As Integer)
        If _LizenzTable Is Nothing OrElse LizenzRow(pModule) IsNot Nothing Then Exit Sub
        Dim lKey As Object = If(Lizenz("BASIS") > 0, CObj(pModule), DBNull.Value)
        _LizenzTable.Rows.Add(pModule, pCap, CInt(pAnzahl), lKey, pId)
    End Sub

End Module
