' Base view model that gives derived screens message boxes and window closing through DevExpress
' services, which are resolved on each call. The Meldung helpers turn a message code into text
' through C_Loc.MeldungText and pass it to the matching Msg helper, which sets the title, buttons
' and icon.
Option Strict On

Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.DataAnnotations
Imports DevExpress.Mvvm.POCO
Imports MidetorLocCore

Public Class FrmBaseViewModel
    Inherits ViewModelBase

    Protected ReadOnly Property MessageBoxService() As IMessageBoxService
        Get
            Return Me.GetRequiredService(Of IMessageBoxService)()
        End Get
    End Property

    Protected ReadOnly Property CurrentFrmService() As ICurrentWindowService
        Get
            Return Me.GetRequiredService(Of ICurrentWindowService)()
        End Get
    End Property

    ''' <summary>
    ''' These are Overridable so that a DevExpress POCO proxy can raise change notifications for
    ''' these shared status flags.
    ''' </summary>
    Public Overridable Property IsEditMode As Boolean
    Public Overridable Property IsReadOnly As Boolean
    Public Overridable Property IsChanged As Boolean
    Public Overridable Property IsValid As Boolean

    Public Sub CloseForm()
        CurrentFrmService.Close()
    End Sub

    Public Sub ShowMsgInfo(messageBoxText As String)
        MessageBoxService.ShowMessage(messageBoxText, "Information", MessageButton.OK, MessageIcon.Information, MessageResult.OK)
    End Sub
    Public Sub ShowMsgFehler(messageBoxText As String)
        MessageBoxService.ShowMessage(messageBoxText, "Error", MessageButton.OK, MessageIcon.Error, MessageResult.OK)
    End Sub
    Public Function ShowMsgSicher(messageBoxText As String) As MessageResult
        ' Offers Yes and No, with No as the default result, and returns the chosen MessageResult
        ' for the caller to test.
        Return MessageBoxService.ShowMessage(messageBoxText, "Confirmation", MessageButton.YesNo, MessageIcon.Question, MessageResult.No)
    End Function

    Public Sub ShowMeldungInfo(messageKod As String)
        ShowMsgInfo(C_Loc.MeldungText(messageKod))
    End Sub
    Public Sub ShowMeldungFehler(messageKod As String)
        ShowMsgFehler(C_Loc.MeldungText(messageKod))
    End Sub
    Public Function ShowMeldungSicher(messageKod As String) As MessageResult
        Return ShowMsgSicher(C_Loc.MeldungText(messageKod))
    End Function

End Class
