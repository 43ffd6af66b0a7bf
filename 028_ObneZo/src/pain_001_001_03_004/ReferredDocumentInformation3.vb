Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Namespace pain_001_001_03_004
    '''<summary>
    ''' Reference to the referred document.
    '''</summary>
    <Serializable(), _
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
     Diagnostics.DebuggerStepThrough(), _
     ComponentModel.DesignerCategoryAttribute("code"), _
     XmlType("ReferredDocumentInformation3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
    Public Class ReferredDocumentInformation3

        ''' <summary>
        ''' Every member is optional, and reference members left Nothing are not written.
        ''' </summary>
        Private _Tp As ReferredDocumentType2

        ''' <summary>
        ''' When set, Nb must be 1 to 35 characters under DataAnnotations validation. Nothing passes
        ''' because there is no Required.
        ''' </summary>
        Private _Nb As String

        ''' <summary>
        ''' Written as a date only, so any time part is dropped on output and reads back as
        ''' midnight.
        ''' </summary>
        Private _RltdDt As Date

        ''' <summary>
        ''' RltdDt is written only while this is True. The serializer sets it True when it reads an
        ''' RltdDt element.
        ''' </summary>
        Private _RltdDtSpecified As Boolean

        '''<summary>
        '''" Type of referred document. "
        '''</summary>
        <XmlElement("Tp")> _
        Public Property Tp() As ReferredDocumentType2
            Get
                Return Me._Tp
            End Get
            Set(ByVal value As ReferredDocumentType2)
                Me._Tp = value
            End Set
        End Property

        '''<summary>
        '''" Unique and unambiguous identification of the referred document. "
        '''</summary>
        <MinLengthAttribute(1), _
         MaxLengthAttribute(35), _
         XmlElement("Nb")> _
        Public Property Nb() As String
            Get
                Return Me._Nb
            End Get
            Set(ByVal value As String)
                Me._Nb = value
            End Set
        End Property

        '''<summary>
        '''" Date associated with the referred document. "
        '''</summary>
        <XmlElement("RltdDt", DataType:="date")> _
        Public Property RltdDt() As Date
            Get
                Return Me._RltdDt
            End Get
            Set(ByVal value As Date)
                Me._RltdDt = value
            End Set
        End Property

        '''<summary>
        '''<para>Specifies whether the "RltdDt" property or its backing field has been initialized, so that it can/should be serialized to XML.</para>
        '''</summary>
        <XmlIgnore()> _
        Public Property RltdDtSpecified() As Boolean
            Get
                Return Me._RltdDtSpecified
            End Get
            Set(ByVal value As Boolean)
                Me._RltdDtSpecified = value
            End Set
        End Property
    End Class
End Namespace
