''' <summary>
''' Holds an address id, a mail recipient string and a list of positive, distinct integer ids. Ids
''' are gathered through AddJalveviaID, which the write-only JalveviaId setter also uses.
''' </summary>
Public Class JalveviaAdrMail
    Private Property MIdAdr As Integer
    Private Property MMailTo As String
    Private Property MJalveviaIds As New List(Of Integer)

    Public Property IdAdr() As Integer
        Get
            Return MIdAdr
        End Get
        Set(ByVal value As Integer)
            MIdAdr = value
        End Set
    End Property
    Public Property MailTo() As String
        Get
            Return MMailTo
        End Get
        Set(ByVal value As String)
            MMailTo = value
        End Set
    End Property
    ''' <summary>
    ''' The getter hands out the live list and the setter replaces it, so callers who add to it
    ''' directly skip the filter in AddJalveviaID.
    ''' </summary>
    Public Property JalveviaIds() As List(Of Integer)
        Get
            Return MJalveviaIds
        End Get
        Set(ByVal value As List(Of Integer))
            MJalveviaIds = value
        End Set
    End Property


    ''' <summary>
    ''' Assigning appends through AddJalveviaID rather than replacing the list, so repeated assignments
    ''' collect several ids.
    ''' </summary>
    Public WriteOnly Property JalveviaId() As Integer
        Set(ByVal value As Integer)
            AddJalveviaID(value)
        End Set
    End Property
    Public Sub AddJalveviaID(ID_JALVEVIA_FILE As Integer)
        ' Zero, negatives and ids already present are dropped silently. For example, adding 5, 5,
        ' 0, 7 leaves {5, 7}.
        If ID_JALVEVIA_FILE > 0 AndAlso JalveviaIds.Contains(ID_JALVEVIA_FILE) = False Then
            JalveviaIds.Add(ID_JALVEVIA_FILE)
        End If
    End Sub
End Class
