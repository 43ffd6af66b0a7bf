''' <summary>
''' Holds the planning values of one assistant run. Only TableSource and Assistent are fixed at
''' construction; the rest is freely settable and starts at 0 or Nothing.
''' </summary>
Public Class BririvoAssistentData
    ''' <summary>
    ''' Only the constructor assigns these two fields, so TableSource and Assistent stay fixed for
    ''' the object's lifetime.
    ''' </summary>
    Private ReadOnly _table As String
    Private ReadOnly _assistent As String
    ''' <summary>
    ''' Stays 0 until ID_Kopf is set, so 0 also means no header ID has been assigned.
    ''' </summary>
    Private _id As Integer
    Private _menge As Decimal
    Private _rest As Decimal
    ''' <summary>
    ''' This backs TranspMenge. CalcMenge multiplies it by the transport count and never stores the
    ''' product.
    ''' </summary>
    Private _maxTranspMenge As Decimal
    ''' <summary>
    ''' This backs CountTA. As an Integer it can be negative, which would make CalcMenge negative.
    ''' </summary>
    Private _cntTA As Integer
    Private _adrTranporterID As Integer
    Private _holzsorteID As Integer
    ''' <summary>
    ''' Nothing means no delivery date has been set.
    ''' </summary>
    Private _datumLieferVon As Date?
    ''' <summary>
    ''' Set independently of _datumLieferVon, so either date can be present while the other is
    ''' Nothing.
    ''' </summary>
    Private _datumLieferBis As Date?

    ''' <summary>
    ''' Stores both arguments as given. Nothing afterwards can replace them.
    ''' </summary>
    Public Sub New(ByVal _strTableSource As String, ByVal _typAssistent As String)
        _table = _strTableSource
        _assistent = _typAssistent
    End Sub

    Public ReadOnly Property TableSource() As String
        Get
            Return _table
        End Get
    End Property

    Public ReadOnly Property Assistent() As String
        Get
            Return _assistent
        End Get
    End Property

    Public Property ID_Kopf() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    ''' <summary>
    ''' UsedMenge and RestMenge are separate stored values. Setting one never recalculates the
    ''' other.
    ''' </summary>
    Public Property UsedMenge() As Decimal
        Get
            Return _menge
        End Get
        Set(ByVal value As Decimal)
            _menge = value
        End Set
    End Property

    Public Property RestMenge() As Decimal
        Get
            Return _rest
        End Get
        Set(ByVal value As Decimal)
            _rest = value
        End Set
    End Property

    Public Property TranspMenge() As Decimal
        Get
            Return _maxTranspMenge
        End Get
        Set(ByVal value As Decimal)
            _maxTranspMenge = value
        End Set
    End Property

    ''' <summary>
    ''' Not stored; it is recomputed on each read, e.g. CountTA 3 * TranspMenge 25.5 = 76.5, and
    ''' becomes 0 while either is 0.
    ''' </summary>
    Public ReadOnly Property CalcMenge() As Decimal
        Get
            ' The Integer count is widened to Decimal before multiplying, so no fraction is lost.
            ' An out-of-range product throws OverflowException.
            Return CountTA * TranspMenge
        End Get
    End Property

    Public Property CountTA() As Integer
        Get
            Return _cntTA
        End Get
        Set(ByVal value As Integer)
            _cntTA = value
        End Set
    End Property

    Public Property AdrTranporter_ID() As Integer
        Get
            Return _adrTranporterID
        End Get
        Set(ByVal value As Integer)
            _adrTranporterID = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _holzsorteID despite the property's spelling.
    ''' </summary>
    Public Property Holzsote_ID() As Integer
        Get
            Return _holzsorteID
        End Get
        Set(ByVal value As Integer)
            _holzsorteID = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning Nothing clears the date again.
    ''' </summary>
    Public Property DatumLieferVon() As Date?
        Get
            Return _datumLieferVon
        End Get
        Set(ByVal value As Date?)
            _datumLieferVon = value
        End Set
    End Property

    Public Property DatumLieferBis() As Date?
        Get
            Return _datumLieferBis
        End Get
        Set(ByVal value As Date?)
            _datumLieferBis = value
        End Set
    End Property
End Class
