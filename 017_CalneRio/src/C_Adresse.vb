''' <summary>
''' Keeps one Modul per aaa key behind a default indexer, though only the ADR key is backed by a
''' field. Reads for any other key return Nothing, and writes to them are dropped.
''' </summary>
Public Class C_Adresse
    Private adr As Modul

    Public Sub New()

        ' Built here; ADR reads return this instance until it is replaced through the indexer.
        adr = New Modul("ADR")
    End Sub
    Public Enum aaa
        ADR = 0
        ZERT = 1
    End Enum

    Public Class Modul
        ''' <summary>
        ''' Only _Name is assigned, so Visible and Enable keep the Boolean default False for every
        ''' instance.
        ''' </summary>
        Private ReadOnly _Name As String, _Visible As Boolean, _Enable As Boolean

        Public Sub New(Name As String)
            _Name = Name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Name = _Name
            End Get
        End Property

        Public ReadOnly Property Visible As Boolean
            Get
                Visible = _Visible
            End Get
        End Property

        Public ReadOnly Property Enable As Boolean
            Get
                Enable = _Enable
            End Get
        End Property

    End Class

#Region " Properties"
    Default Public Property Items(Name As aaa) As Modul
        Get
            Select Case Name
                Case aaa.ADR
                    Return adr
                Case Else
                    Return Nothing
            End Select
        End Get
        Set(ByVal value As Modul)
            ' Any value is stored without a check, so writing Nothing under ADR makes later ADR
            ' reads return Nothing.
            If Name = aaa.ADR Then adr = value
        End Set
    End Property
#End Region
End Class
