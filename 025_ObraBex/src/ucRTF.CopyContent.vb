' Part of the ucRTF user control, which uses ucRTFDesigner at design time; this part holds a check
' of the running application's product name against one fixed value.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing

<Designer(GetType(ucRTFDesigner))>
Partial Public Class ucRTF : Inherits DevExpress.XtraEditors.XtraUserControl


















    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
            ' Any product name other than that exact string, including an empty one, yields False.
            Case Else
                Return False
        End Select
    End Function























End Class
