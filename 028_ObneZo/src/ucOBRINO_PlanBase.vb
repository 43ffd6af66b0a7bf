''' <summary>
''' Holds the context a plan control works in: a type text, a header id, a plan id and an ACL
''' organisation id, each a plain property over a private field. Its methods are overridable and
''' empty here, so a derived control supplies what running, enabling buttons, refreshing, saving,
''' closing and SetFlache do.
''' </summary>
Public Class ucOBRINO_PlanBase
    ''' <summary>
    ''' Typ
    ''' </summary>
    Private _strTyp As String = ""
    ''' <summary>
    ''' Hidden keeps the designer from writing this value into generated code, so it is set only at
    ''' run time; the other three properties carry the same attribute.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property strTyp() As String
        Get
            Return _strTyp
        End Get
        Set(value As String)
            _strTyp = value
        End Set
    End Property
    ''' <summary>
    ''' Bestand...
    ''' </summary>
    Private _IdKopf As Integer = 0
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf() As Integer
        Get
            Return _IdKopf
        End Get
        Set(value As Integer)
            _IdKopf = value
        End Set
    End Property
    ''' <summary>
    ''' Plan
    ''' </summary>
    Private _Id_Plan As Integer = 0
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Plan() As Integer
        Get
            Return _Id_Plan
        End Get
        Set(value As Integer)
            _Id_Plan = value
        End Set
    End Property
    ''' <summary>
    ''' Read from LanviVo.C_SharedData.ID_ACL once, when each instance is built, so later changes
    ''' there do not reach an existing control.
    ''' </summary>
    Private _Id_AclOrg As Integer = LanviVo.C_SharedData.ID_ACL
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_AclOrg() As Integer
        Get
            Return _Id_AclOrg
        End Get
        Set(value As Integer)
            _Id_AclOrg = value
        End Set
    End Property

    Public Overridable Sub Run()
    End Sub
    Public Overridable Sub EnableButtons(pValue As Boolean)
    End Sub

    Public Overridable Sub RefreshData()

    End Sub

    ''' <summary>
    ''' Returns 0 unless a derived control overrides it.
    ''' </summary>
    Public Overridable Function SaveData() As Integer
        Return 0

    End Function

    Public Overridable Sub Close()

    End Sub
    Public Overridable Sub SetFlache(dFlache As Decimal)
    End Sub


End Class
