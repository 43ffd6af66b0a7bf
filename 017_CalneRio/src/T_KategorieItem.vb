' Defines a category record built on T_TableItemUni, a filter variant of it with a check flag, and
' a region record built on T_TableItemBase. Lookup choices are held as ValueDataHelp objects, and
' read-only properties convert their string ValueID into integer IDs. Display attributes set field
' order or hide fields from automatic generation.
Imports System.ComponentModel.DataAnnotations
Imports ObraBex

Public Class T_KatAdrItem
    Inherits T_TableItemUni

    <Display(Order:=8)>
    Public Property TYP As String

    ''' <summary>
    ''' Gives 0 rather than Nothing when nothing is chosen, unlike the nullable IDs below. A Nothing
    ''' ValueID equals "" in VB, so it also gives 0, and a non-numeric ValueID makes CInt throw.
    ''' Example: ValueID "7" gives 7.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Overridable ReadOnly Property ID_T_STEUERART As Integer
        Get
            If STEUERART Is Nothing Then Return 0
            If STEUERART?.ValueID = "" Then Return 0
            Return CInt(STEUERART?.ValueID)
        End Get
    End Property
    ''' <summary>
    ''' Starts as a new ValueDataHelp, so the Is Nothing check above only matters if a caller
    ''' assigns Nothing.
    ''' </summary>
    Public Property STEUERART As New ValueDataHelp


    Public Property IST_AUSGANGSRECHNUNG As Boolean
    Public Property IST_BEARBEITBAR As Boolean

    <Display(Order:=9)>
    Public Property IST_RECHNUNG As Boolean
    Public Property BEZEICHNUNG_RECH As String
    Public Property BEZEICHNUNG_VERTRAG As String
    <Display(AutoGenerateField:=False)>
    Public Property UPD_RECH_KUNDE As String
    Public Property RECH_KUNDE As New ValueDataHelp
    <Display(AutoGenerateField:=False)>
    Public Property UPD_RECH_PREIS As String
    Public Property RECH_PREIS As New ValueDataHelp
    <Display(AutoGenerateField:=False)>
    Public Property UPD_RECH_MWST As String
    Public Property RECH_MWST As New ValueDataHelp
    <Display(Order:=10)>
    Public Property IST_WALDBESITZER As Boolean
    Public Property ADR_NUMMER_VON As Integer?
    Public Property ADR_NUMMER_BIS As Integer?
    Public Property BEZEICHNUNG_ANGEBOT As String
    Public Property IST_LIEFERANT As Boolean


    ''' <summary>
    ''' Same conversion as ID_T_STEUERART but nullable, so ValueID "" gives Nothing here where
    ''' STEUERART gives 0.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Overridable ReadOnly Property ID_T_HABART As Integer?
        Get
            If HABART Is Nothing Then Return Nothing
            If HABART?.ValueID = "" Then Return Nothing
            Return CInt(HABART?.ValueID)
        End Get
    End Property
    Public Property HABART As New ValueDataHelp

    <Display(AutoGenerateField:=False)>
    Public Property TEMPLATE_PATH_STANDART As String
    Public Property TEMPLATE_RECHNUNG As New ValueDataHelp

    <Display(AutoGenerateField:=False)>
    Public Property TEMPLATE_PATH_LIEFER_REP_STANDART As String
    Public Property TEMPLATE_LIEFERSCHEIN As New ValueDataHelp
    Public Property IST_VERTRAG_PREIS_SONSTIGE As Boolean


    <Display(AutoGenerateField:=False)>
    Public Property ID_T_KAT_ADRESS_ELD As Integer? 'eliminierte Datensatz
    <Display(AutoGenerateField:=False)>
    Public Property ID_USERS As Integer
    <Display(AutoGenerateField:=False)>
    Public Property ID_USERS_ANDERUNG As Integer

    Public Property DATUM As Date?
    Public Property DATUM_ANDERUNG As Date



    <Display(AutoGenerateField:=False)>
    Public Property TEMPLATE_PATH_VERTRAG_STANDART As String
    Public Property TEMPLATE_VERTRAG As New ValueDataHelp

    ''' <summary>
    ''' Not Overridable, unlike the other derived IDs, but converts the same way.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public ReadOnly Property ID_T_BAHN_KAT As Integer?
        Get
            If BAHN_KAT Is Nothing Then Return Nothing
            If BAHN_KAT?.ValueID = "" Then Return Nothing
            Return CInt(BAHN_KAT?.ValueID)
        End Get
    End Property
    Public Property BAHN_KAT As New ValueDataHelp


    Public Property IST_HDS_GRID_ANZEIGEN As Boolean
    Public Property IST_PREISKALK_NICHT_ANZEIGEN As Boolean
    Public Property IST_KALK_AUSSCHLIESSEN As Boolean
    Public Property IST_AUSFUHRENDE As Boolean
    Public Property IST_GUTSCHRIFT2 As Boolean
    Public Property IST_RECHNUNG2 As Boolean
    Public Property IST_LEER_HABART As Boolean
End Class
''' <summary>
''' Adds only an overridable selection flag on top of every category field.
''' </summary>
Public Class T_KatAdrItemFilter
    Inherits T_KatAdrItem
    Public Overridable Property IsChecked As Boolean

End Class
Public Class T_LandkreisItem
    Inherits T_TableItemBase


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the six shared fields. NATIONEN and BUNDESLAND keep the objects from their
    ''' initialisers, and a Nothing argument throws on the first field read.
    ''' </summary>
    Public Sub New(itemBase As T_TableItemUni)

        Dim t As T_TableItemUni = itemBase

        ID = t.ID
        NUMMER = t.NUMMER
        KURZ = t.KURZ
        LANG = t.LANG
        UNZULASSIG = t.UNZULASSIG
        STANDART = t.STANDART

        t = Nothing

    End Sub


    ''' <summary>
    ''' Converts BUNDESLAND's ValueID to Integer?, giving Nothing for no selection or an empty
    ''' ValueID; ID_T_NATIONEN follows the same rule.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Overridable ReadOnly Property ID_T_BUNDESLAND As Integer?
        Get
            If BUNDESLAND Is Nothing Then Return Nothing
            If BUNDESLAND?.ValueID = "" Then Return Nothing
            Return CInt(BUNDESLAND?.ValueID)
        End Get
    End Property

    <Display(AutoGenerateField:=False)>
    Public Overridable ReadOnly Property ID_T_NATIONEN As Integer?
        Get
            If NATIONEN Is Nothing Then Return Nothing
            If NATIONEN?.ValueID = "" Then Return Nothing
            Return CInt(NATIONEN?.ValueID)
        End Get
    End Property


    Public Property NATIONEN As New ValueDataHelp
    Public Property BUNDESLAND As New ValueDataHelp

End Class
