' Sets up an address search ribbon form and exposes its options. The constructor loads localized
' column strings, builds the designer components and then resets the selection and color-line
' options. The write-only properties only store values in fields of the class, so they matter only
' for code that reads those fields later, such as the Run overloads.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Partial Public Class F_Adr_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAdrSuchenDx As BarAndDockingController
    Private WithEvents pmExport As PopupMenu

    ''' <summary>
    ''' Stays False unless AllowMultiSelect is set.
    ''' </summary>
    Private bolMultiSelect As Boolean = False

    Public Sub New()
        ColString = MidetorLocCore.C_Loc.LoadColString(2, "44, 60, 61, 62, 63, 86, 87, 88, 89, 90, 91, 97, 98, 99," &
                                             "100, 101, 102, 103, 104, 106, 107, 108, 109, 110, 111, 113, 114, 115, 116, 118, 119, 120, 121, 122, " &
                                             "165, 166, 262, 869," &
                                             "1000, 1001, 1002, 1003, 1004, 1005, 1006, 1007, 1008, 1009, 1010, 1011, 1012, 1013, 1764,5077", "")
        InitializeComponent()
        ' Runs after InitializeComponent, so these defaults win over anything the designer code
        ' assigned.
        AuswahlOhneButton = False
        ColorLine = ""
    End Sub

    ''' <summary>
    ''' Hidden keeps the designer from serializing these runtime-only settings.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowAuswahlOhneButton As Boolean
        Set(value As Boolean)
            AuswahlOhneButton = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property AllowMultiSelect As Boolean
        Set(value As Boolean)
            bolMultiSelect = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowColorLine As String
        Set(value As String)
            ColorLine = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SearchParameter As String
        Set(value As String)
            strSearchParameter = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property WhereIDsAdr As String
        Set(value As String)
            strWhereIds = value
        End Set
    End Property

    ''' <summary>
    ''' Forwards to the five-argument overload with False and an empty string; the address ID can
    ''' come back through the ByRef argument.
    ''' </summary>
    Public Function Run(ByRef pIdAdrByRef As String, pTypSQL As String, pIdACL As Integer) As Boolean
        Run = Run(False, pIdAdrByRef, pTypSQL, "", pIdACL)
    End Function

End Class
