''' <summary>
''' Holds an integer ID, a name and an image as a byte array, all freely settable; the parameterless
''' constructor leaves the name and image Nothing, and the array is kept by reference, so later
''' changes to the caller's array show through MapImage.
''' </summary>
Public Class C_GMapImages
    Private _Id As Integer
    Private _Name As String
    Private _image As Byte()


    Public Sub New()

    End Sub
    Public Sub New(ByVal ID As Integer, ByVal Name As String, ByVal Image() As Byte)
        _Id = ID
        _image = Image
        _Name = Name
    End Sub

    ''' <summary>
    ''' ID des POI-Punktes / zu Bebilderung / oder Sonstigen Informationen
    ''' </summary>
    ''' <returns></returns>
    Public Property ID As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property


    Public Property MapImage As Byte()
        Get
            Return _image
        End Get
        Set(value As Byte())
            _image = value
        End Set
    End Property
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
End Class
