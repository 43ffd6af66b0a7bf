' Marks ucHelp for design through ucHelpDesigner and adds a private flag that is true only when
' the application's product name is "WinforstProGALBEVIK".
Imports System.ComponentModel
Imports DevExpress.Utils

<DesignerAttribute(GetType(ObraBex.ucHelpDesigner))>
Partial Public Class ucHelp































































    Private ReadOnly Property GALBEVIKCopyContent As Boolean
        Get
            ' The product name is read again on every access, and any other name gives False.
            Select Case Application.ProductName
                Case "WinforstProGALBEVIK"
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property


#Region " getaggter Button (Maus) "



#End Region

End Class
