' Represents a postal address as a country code plus a list of free-text address lines.
' AdrLineSpecified is computed from the list and tells XmlSerializer whether there are any lines
' to write.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("PostalAddressSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PostalAddressSepa
    Private _Ctry As String

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _adrLine As System.Collections.ObjectModel.Collection(Of String)

    ''' <summary>
    ''' The whole value must be exactly two upper-case ASCII letters, so "DE" passes while "de" and
    ''' "DEU" fail. Nothing passes, since there is no Required.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("[A-Z]{2,2}")>
    <System.Xml.Serialization.XmlElementAttribute("Ctry")>
    Public Property Ctry() As String
        Get
            Return Me._Ctry
        End Get
        Set(ByVal value As String)
            Me._Ctry = value
        End Set
    End Property

    ''' <summary>
    ''' Each string is written as a separate AdrLine element with no wrapper. Lines are added
    ''' through AdrLine.Add because the setter is private.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdrLine")>
    Public Property AdrLine() As System.Collections.ObjectModel.Collection(Of String)
        Get
            Return Me._adrLine
        End Get
        Private Set(ByVal value As System.Collections.ObjectModel.Collection(Of String))
            Me._adrLine = value
        End Set
    End Property

    ''' <summary>
    ''' With two lines added, Count is 2 and the flag is True; with none it is False and no AdrLine
    ''' element is written. The flag has no setter, so it always reflects Count rather than a stored
    ''' value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdrLineSpecified() As Boolean
        Get
            Return Me.AdrLine.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creating the collection here keeps AdrLine and AdrLineSpecified from meeting Nothing, and it
    ''' gives the serializer an instance to add read lines into.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._adrLine = New System.Collections.ObjectModel.Collection(Of String)
    End Sub
End Class
End Namespace
