Imports System.ComponentModel.DataAnnotations
Imports DevExpress.Mvvm

Public Class WarenKatalogItemBase
    Public Property ID As Integer
    Public Property NUMMER As Decimal
    ''' <summary>
    ''' AutoGenerateField False keeps this raw key out of any grid or form layout generated from the
    ''' class's properties, and the same applies to each ID marked this way below. Unmarked keys
    ''' such as ID_ACL_ORG and ID_T_KLR_KOSTENTRAEGER are not excluded this way.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Property ID_USERS As Integer
    <Display(AutoGenerateField:=False)>
    Public Property ID_USERS_ANDERUNG As Integer
    Public Property DATUM As DateTime
    Public Property DATUM_ANDERUNG As DateTime
    <Display(AutoGenerateField:=False)>
    Public Property ID_ACL As Integer
    Public Property LDNR As Short?
    Public Property KURZ As String
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_WAREN_GR As Integer?
    Public Property LANG As String
    Public Property BEZEICHNUNG As String
    Public Property BEMERKUNG As String
    Public Property FREITEXT1 As String
    Public Property FREITEXT2 As String
    Public Property FREITEXT3 As String
    Public Property FREITEXT4 As String
    Public Property FREITEXT5 As String
    Public Property FREINUM1 As Decimal?
    Public Property FREINUM2 As Decimal?
    Public Property FAKTURA As Boolean
    Public Property UNZULASSIG As Boolean
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_MWST As Integer?
    Public Property IST_NETTO As Boolean
    <Display(AutoGenerateField:=False)>
    Public Property ID_ADR_LIEF As Integer?
    Public Property FREIBIT1 As Boolean
    Public Property FREIBIT2 As Boolean
    Public Property FREIBIT3 As Boolean
    Public Property FREIBIT4 As Boolean
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_ME As Integer?
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_KONTO_ERLOS As Integer?
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_KONTO_AUFWAND As Integer?
    Public Property ID_ACL_ORG As Integer?
    Public Property FREIDATUM1 As DateTime?
    Public Property FREIDATUM2 As DateTime?
    Public Property GEWICHT_BRUTTO As Decimal?
    Public Property GEWICHT_TARA As Decimal?
    Public Property GEWICHT_NETTO As Decimal?
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_KLR_KOSTENART As Integer?
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_KLR_ERLOSART As Integer?
    Public Property IST_ABSCHLAGSZAHLUNG As Boolean
    Public Property ID_T_KLR_KOSTENTRAEGER As Integer?
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_QUASATOR As Integer?
    <Display(AutoGenerateField:=False)>
    Public Property ID_ADR_KU As Integer?
    <Display(AutoGenerateField:=False)>
    Public Property ID_T_KLR_TAETIGKEIT As Integer?
    Public Property BESCHREIBUNG As String
    Public Property KOMMASTELLEN As Integer?
End Class

''' <summary>
''' Adds lookup objects for goods group, unit, QUASATOR and VAT on top of the stored columns, so a
''' row can show their texts beside its own fields.
''' </summary>
Public Class WarenKatalogItemSuchen
    Inherits WarenKatalogItemBase
    Public Property FullTextSearch As Boolean
    Public Property WAREN_GR As TableItemBase
    Public Property EINHEIT As TableItemBase
    Public Property QUASATOR As TableItemBase
    Public Property MWST As TableItemBase
    ''' <summary>
    ''' Each read-only property below reads one text from its lookup object and returns Nothing when
    ''' that lookup is unset. A bound column therefore shows an empty cell instead of failing with a
    ''' null reference.
    ''' </summary>
    Public ReadOnly Property MWST_KURZ As String
        Get
            If MWST IsNot Nothing Then
                Return MWST.KURZ
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property EINHEIT_KURZ As String
        Get
            If EINHEIT IsNot Nothing Then
                Return EINHEIT.KURZ
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property QUASATOR_KURZ As String
        Get
            If QUASATOR IsNot Nothing Then
                Return QUASATOR.KURZ
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property QUASATOR_LANG As String
        Get
            If QUASATOR IsNot Nothing Then
                Return QUASATOR.LANG
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Hands back the group's NUMMER through a String-typed property, so a binding receives it as
    ''' text rather than as the group object.
    ''' </summary>
    Public ReadOnly Property WAREN_GR_NR As String
        Get
            If WAREN_GR IsNot Nothing Then
                Return WAREN_GR.NUMMER
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property WAREN_GR_LANG As String
        Get
            If WAREN_GR IsNot Nothing Then
                Return WAREN_GR.LANG
            Else
                Return Nothing
            End If
        End Get
    End Property
End Class

Partial Public Class MsgBoxService
    Implements DevExpress.Mvvm.IMessageBoxService
    Public Function Show(messageBoxText As String, caption As String, button As MessageButton, icon As MessageIcon, defaultResult As MessageResult) As MessageResult Implements DevExpress.Mvvm.IMessageBoxService.Show
        ' Show is called by ShowInfo, ShowError and ShowConfirm below.
        Dim buttons = If(button = MessageButton.YesNo, MessageBoxButtons.YesNo, If(button = MessageButton.OKCancel, MessageBoxButtons.OKCancel, If(button = MessageButton.YesNoCancel, MessageBoxButtons.YesNoCancel, MessageBoxButtons.OK)))
        ' The DialogResult chosen by the user is translated back into the matching MVVM
        ' MessageResult for the caller.
        Select Case DevExpress.XtraEditors.XtraMessageBox.Show(messageBoxText, caption, buttons)
            Case DialogResult.Yes : Return MessageResult.Yes
            Case DialogResult.No : Return MessageResult.No
            Case DialogResult.OK : Return MessageResult.OK
            Case DialogResult.Cancel : Return MessageResult.Cancel
        End Select
        ' A DialogResult with no case above falls through to the caller's defaultResult. For
        ' example, ShowConfirm would then receive No and ShowInfo would receive OK.
        Return defaultResult
    End Function
    ''' <summary>
    ''' The OK-only dialog's result is discarded, so the caller just waits until the box is closed.
    ''' </summary>
    Public Sub ShowInfo(messageBoxText As String)
        Show(messageBoxText, "Information", MessageButton.OK, MessageIcon.Information, MessageResult.OK)
    End Sub
    ''' <summary>
    ''' Same flow as ShowInfo, differing only in caption and icon request.
    ''' </summary>
    Public Sub ShowError(messageBoxText As String)
        Show(messageBoxText, "Error", MessageButton.OK, MessageIcon.Error, MessageResult.OK)
    End Sub
    ''' <summary>
    ''' Yes comes back only when the user picked Yes. Every unmapped result defaults to No, so a
    ''' caller that acts on Yes does nothing in doubtful cases.
    ''' </summary>
    Public Function ShowConfirm(messageBoxText As String) As DevExpress.Mvvm.MessageResult
        Return Show(messageBoxText, "Confirmation", MessageButton.YesNo, MessageIcon.Question, MessageResult.No)
    End Function
End Class
