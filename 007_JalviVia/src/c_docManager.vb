' Builds dock panel header buttons that mirror existing bar items. Each button copies the item's
' caption and image index, shows its caption underlined, and carries a caller-supplied tag for
' identifying it later. A BarButtonItem becomes a push button and a BarCheckItem becomes a check
' button.
Imports DevExpress.XtraBars

Public Class c_docManager
    Public Shared Function newCustomHeaderBtn(ByRef bbi As BarButtonItem, Tag As String) As DevExpress.XtraBars.Docking.CustomHeaderButton
        Dim btnSave = New DevExpress.XtraBars.Docking.CustomHeaderButton
        btnSave.Caption = bbi.Caption
        btnSave.ImageIndex = bbi.ImageIndex
        btnSave.Style = DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton
        btnSave.GroupIndex = -1
        With btnSave
            ' A new font is built from the current name and size so that only the style changes to
            ' underline.
            .Appearance.Font = New System.Drawing.Font(.Appearance.Font.Name, .Appearance.Font.Size, FontStyle.Underline)
            .Tag = Tag
            ' The image key is copied through the IBaseButton interface so that a key-based image
            ' from the bar item also appears on the header.
            If TypeOf btnSave Is DevExpress.XtraBars.Docking2010.IButton Then
                CType(btnSave, DevExpress.XtraEditors.ButtonPanel.IBaseButton).Properties.ImageOptions.ImageKey = bbi.ImageOptions.ImageKey
            End If
        End With
        Return btnSave
    End Function
    ''' <summary>
    ''' Unlike the push-button variant, this copies neither the image key nor the checked state of
    ''' the bar item.
    ''' </summary>
    Public Shared Function newCustomHeaderBCI(ByRef bbi As BarCheckItem, Tag As String) As DevExpress.XtraBars.Docking.CustomHeaderButton

        Dim btnBCI = New DevExpress.XtraBars.Docking.CustomHeaderButton
        btnBCI.Caption = bbi.Caption
        btnBCI.ImageIndex = bbi.ImageIndex
        btnBCI.Style = DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton
        btnBCI.GroupIndex = -1
        With btnBCI
            .Appearance.Font = New System.Drawing.Font(.Appearance.Font.Name, .Appearance.Font.Size, FontStyle.Underline)
            .Tag = Tag
        End With

        Return btnBCI

    End Function
End Class
