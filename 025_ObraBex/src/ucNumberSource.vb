' Adds to the partial ucNumber class a private read-only flag that is True only when the running
' application's product name equals one fixed value.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Partial Public Class ucNumber

    'EVENTS

    'FORM TOOLTIP

    'FORM CUST_STRING

    'Help System











































#Region "Constructor"


#End Region

#Region "Context Menu Events"



    Private ReadOnly Property GALBEVIKCopyContent As Boolean
        Get
            ' The product name is read on every access, so the result reflects the application
            ' hosting this control.
            Select Case System.Windows.Forms.Application.ProductName
                Case "WinforstProGALBEVIK"
                    Return True
                ' Any product name that is not an exact whole-string match returns False.
                Case Else
                    Return False
            End Select
        End Get
    End Property
#End Region


End Class
