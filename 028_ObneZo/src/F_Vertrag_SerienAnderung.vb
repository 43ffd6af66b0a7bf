' Designer-side partial declaration of a ribbon form holding two ObraBex controls, selection and
' flag fields, and a string collection loaded when the form is created; the constructor builds the
' controls, and Dispose releases the component container before the base form.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports ObraBex.clsInterface
Imports MidetorLocCore.C_Loc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Vertrag_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uctAbfOrtName As ObraBex.ucText
    Friend WithEvents uccAbfOrtName As ObraBex.ucCheckbox

    Private SelectedIDs As String
    Private bolIstMenge As Boolean
    Private bolChange As Boolean = False
    Private bolKopieren As Boolean = False
    Private selectTAG As New Dictionary(Of Integer, String)
    'Collection von Strings
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "798,799,811,816,817,818,822", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose and only if it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
