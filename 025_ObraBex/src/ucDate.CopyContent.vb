' Part of ucDate that yields a flag which is true only when the running application's product name
' is one specific value.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo

Partial Public Class ucDate













































    Private Function GALBEVIKCopyContent() As Boolean
        Select Case System.Windows.Forms.Application.ProductName
            ' Only this exact product name returns True; any other name falls to Case Else and
            ' returns False.
            Case "WinforstProGALBEVIK"
                Return True
            Case Else
                Return False
        End Select
    End Function





End Class
