''' <summary>
''' Maps a code string to a short code, a table name and a second table name, plus a file version
''' string built from the short code. The shared fields give one value per known code, and ALL
''' stands for the empty code. Equality, hashing and the = and &lt;&gt; operators all go by the code
''' alone, so a value built at run time matches the shared field with the same code.
''' </summary>
Public Structure JalveviaType

    Private ReadOnly m_Kod As String
    Private ReadOnly m_JALVEVIA As String
    Private ReadOnly m_TaleName As String
    Private ReadOnly m_JALVEVIATaleName As String

    Public Shared ReadOnly Transport As New JalveviaType("TRANSPORTORDER")
    Public Shared ReadOnly Lieferschein As New JalveviaType("DELIVERYNOTE")
    Public Shared ReadOnly Anlieferung As New JalveviaType("DELIVERYCONFIRMATION")
    Public Shared ReadOnly Bereitstellungsmeldung As New JalveviaType("SUPPLYINFORMATION")
    Public Shared ReadOnly Annahmeschein As New JalveviaType("ACCEPTANCENOTE")
    Public Shared ReadOnly Lieferantenleiferschien As New JalveviaType("SUPPLIERDELIVERY")
    ''' <summary>
    ''' ALL has the empty code, so IsUndefined is True and all three names are empty strings rather
    ''' than Nothing.
    ''' </summary>
    Public Shared ReadOnly ALL As New JalveviaType("")

    ''' <summary>
    ''' Returns a fresh value. Because equality goes by the code, GetTypeByName("DELIVERYNOTE") =
    ''' Lieferschein is True.
    ''' </summary>
    Public Shared Function GetTypeByName(strActionName As String) As JalveviaType
        Return New JalveviaType(strActionName)
    End Function

    Public Sub New(value As String)
        m_Kod = value

        ' There is no Case Else, so an unknown code leaves the three name fields Nothing, while
        ' IsUndefined stays False because m_Kod is set.
        Select Case value
            Case "TRANSPORTORDER"
                m_JALVEVIA = "TO"
                m_TaleName = "TRANSPORTAUFTRAG"
                m_JALVEVIATaleName = "JALVEVIA_TRANSPORT_ORDER"
            Case "DELIVERYCONFIRMATION"
                m_JALVEVIA = "DC"
                m_TaleName = "ANLIEFERBESTAETIGUNG"
                m_JALVEVIATaleName = "JALVEVIA_DELIVERY_CONFIRMATION"
            ' DELIVERYNOTE and SUPPLIERDELIVERY share the table LIEFERSCHEIN; only JALVEVIA_Kode and
            ' JALVEVIA_Table tell them apart.
            Case "DELIVERYNOTE"
                m_JALVEVIA = "TDN"
                m_TaleName = "LIEFERSCHEIN"
                m_JALVEVIATaleName = "JALVEVIA_TRANSPORT_DELIVERY_NOTE"
            Case "SUPPLIERDELIVERY"
                m_JALVEVIA = "SDN"
                m_TaleName = "LIEFERSCHEIN"
                m_JALVEVIATaleName = "JALVEVIA_SUPPLIER_DELIVERY_NOTE"
            Case "SUPPLYINFORMATION"
                m_JALVEVIA = "SIN"
                m_TaleName = "BEREITSMELDUNG"
                m_JALVEVIATaleName = "JALVEVIA_SUPPLY_INFORMATION_NOTE"
            Case "ACCEPTANCENOTE"
                m_JALVEVIA = "AN"
                m_TaleName = "ANNAHMESCHEIN"
                m_JALVEVIATaleName = "JALVEVIA_ACCEPTANCE_NOTE"
            Case ""
                m_JALVEVIA = ""
                m_TaleName = ""
                m_JALVEVIATaleName = ""
        End Select
    End Sub

    Public Overrides Function Equals(obj As Object) As Boolean
        If TypeOf obj Is JalveviaType Then
            ' VB string equality treats Nothing and "" as equal, so a default JalveviaType equals
            ' ALL.
            Return m_Kod = DirectCast(obj, JalveviaType).m_Kod
        End If
        Return False
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal codes always hash alike. Every non-empty code hashes to 1, so all defined types
        ' share one hash value.
        If String.IsNullOrEmpty(m_Kod) Then
            Return 0
        End If
        Return 1
    End Function

    Public Overrides Function ToString() As String
        ' Returns the code, so passing this result to GetTypeByName gives an equal value.
        Return If(m_Kod, "")
    End Function

    Public ReadOnly Property IsUndefined() As Boolean
        Get
            Return m_Kod Is Nothing OrElse m_Kod = ""
        End Get
    End Property

    Public ReadOnly Property Table As String
        Get
            Return Me.m_TaleName
        End Get
    End Property

    Public ReadOnly Property JALVEVIA_Kode As String
        Get
            Return Me.m_JALVEVIA
        End Get
    End Property
    Public ReadOnly Property JALVEVIA_Table As String
        Get
            Return Me.m_JALVEVIATaleName
        End Get
    End Property

    Public ReadOnly Property JALVEVIA_FileVersion() As String
        Get
            ' For example, Transport gives FHPDATLOG_TO_01.03. ALL and unknown codes both give
            ' FHPDATLOG__01.03, since joining Nothing adds nothing.
            Return "FHPDATLOG_" & Me.m_JALVEVIA & "_01.03"
        End Get
    End Property


    Public Shared Operator =(id1 As JalveviaType, id2 As JalveviaType) As Boolean
        ' Uses the same comparison as Equals, so Nothing and empty codes count as equal.
        Return id1.m_Kod = id2.m_Kod
    End Operator

    Public Shared Operator <>(id1 As JalveviaType, id2 As JalveviaType) As Boolean
        Return id1.m_Kod <> id2.m_Kod
    End Operator
End Structure
