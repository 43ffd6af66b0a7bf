Imports LanreTo

Public Class ucHabCtrlHab2

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        If TypeOf ucnDm.Editor Is DevExpress.XtraEditors.TextEdit Then
            CType(ucnDm.Editor, DevExpress.XtraEditors.TextEdit).Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        End If

        ' Replaces the designer's length format: five integer digits plus LAENGE_DEC decimals,
        ' e.g. 2 gives size 7.
        ucnLaenge.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaenge.ValueDecimal = ucnLaenge.ValueSize - 5

    End Sub

End Class
