' Opens the task edit dialog for a new task, an existing task, or a task created from a chat
' message. Each shared entry point loads the status and priority lookup lists, then builds or
' loads the item. If that yields Nothing, it returns False without showing a form; otherwise it
' passes everything to Run on a form instance that is disposed afterwards. Run prepares strings,
' the error provider and the close button, fills the lookups and fields, and then shows the form
' modally. It returns whether anything changed.
Imports DevExpress.XtraEditors.DXErrorProvider
Partial Public Class F_AufgabeNGEdit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Members"

    Private ReadOnly Property IsNew As Boolean
        Get
            ' An item counts as new exactly when its Id is 0.
            Return _item.Id = 0
        End Get
    End Property

#End Region

#Region "Form"

    Public Shared Function RunNew(Optional pNodeTag As String = Nothing, Optional pModuleId As Integer = 0) As Boolean
        Dim status = C_AufgabeNG.LoadStatus
        Dim priority = C_AufgabeNG.LoadPriority
        ' Only a positive module id uses pNodeTag; with zero or a negative id the tag is ignored
        ' and an item without module is created.
        Dim item = If(pModuleId > 0,
                      C_AufgabeNG.CreateNewItemForModule(status, priority, pNodeTag, pModuleId),
                      C_AufgabeNG.CreateNewItem(status, priority, Nothing, 0))

        If item Is Nothing Then
            Return False
        End If

        Using frm As New F_AufgabeNGEdit
            Return frm.Run(item, status, priority)
        End Using

    End Function

    Public Shared Function RunEdit(pIdAufgabe As Integer) As Boolean
        Dim item = C_AufgabeNG.LoadItem(pIdAufgabe)

        If item Is Nothing Then
            Return False
        End If

        Using frm As New F_AufgabeNGEdit
            ' Status and priority lists are only loaded once the item is known to exist.
            Return frm.Run(item, C_AufgabeNG.LoadStatus, C_AufgabeNG.LoadPriority)
        End Using

    End Function

    Public Shared Function RunNewFromMessage(pMessage As MessageNGItem, pChat As MessageNGChatItem) As Boolean
        Dim status = C_AufgabeNG.LoadStatus
        Dim priority = C_AufgabeNG.LoadPriority
        Dim item = C_AufgabeNG.CreateNewItemFromMessage(status, priority, pMessage, pChat)

        If item Is Nothing Then
            Return False
        End If

        Using frm As New F_AufgabeNGEdit
            Return frm.Run(item, status, priority)
        End Using

    End Function

    Public Function Run(pItem As AufgabeNGItem, pStatus As List(Of AufgabeNGLookupItem), pPriority As List(Of AufgabeNGLookupItem)) As Boolean

        MidetorLocCore.C_Loc.LoadFormStrings(Me, False)

        LoadStrings()

        _captionNachrichten = tnpNachrichten.Caption

        _errorProvider.ContainerControl = Me
        btnClose.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("close")
        ' Making btnClose the CancelButton lets the Escape key trigger it.
        Me.CancelButton = btnClose

        _item = pItem

        FillLookups(pStatus, pPriority)
        FillFields()
        UpdateMode()
        LoadTabs()


        ' pos
        LanviVo.C_Position.LoadFormDX(Me)
        Me.ShowDialog()

        ' _isChanged is read only after ShowDialog returns, so it covers everything done while the
        ' dialog was open.
        Return _isChanged
    End Function

#End Region

End Class
