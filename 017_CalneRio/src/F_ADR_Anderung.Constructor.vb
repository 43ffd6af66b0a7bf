' Form class whose constructor builds the designer-generated controls and whose Dispose releases
' the designer's component container.
Imports CalbeTra
Imports CalbeTra.C_ADR
Imports CalbeTra.F_Main
Imports JalviVia.C_CO
Imports JalviVia.C_RE
Imports JalviVia.C_STROM_LIST
Imports WfpLocCore

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.

    Private arlFields As New ArrayList
    Private arlUnlockFileds As New ArrayList


    ''' <summary>
    ''' Field initializers run before the constructor body, so both localized string collections are
    ''' loaded before InitializeComponent runs.
    ''' </summary>
    Private ColString As Collection = C_Loc.LoadColString(0, "100, 189, 204, 205, 264, 295, 328, 339, 356, 360, 415, 416, 417, 418, 419, 637,221,3814", "")
    Private ColString2 As Collection = C_Loc.LoadColString(2, "1000, 1003, 1006, 1007, 1008, 1009, 1010", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not on the finalizer path
        ' where disposing is false.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
