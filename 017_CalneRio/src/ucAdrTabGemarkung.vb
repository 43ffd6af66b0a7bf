<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucAdrTabGemarkung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls          ' polymorphy für parent

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Dim frmParameter As C_AdrFormParameter

    ''' <summary>
    ''' A VB Collection is indexed from 1, not 0, and its string keys are compared
    ''' case-insensitively.
    ''' </summary>
    Dim colString As Collection

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs only on an explicit Dispose. When called from the finalizer, disposing is False and
        ' the managed components must not be touched. components stays Nothing if the designer
        ' created nothing that needs it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always call the base class, even when components is Nothing, so the control's own handle
        ' and child controls are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
