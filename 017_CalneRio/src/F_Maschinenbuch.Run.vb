' Opens the Maschinenbuch form modally for one record and reports whether anything changed. Run
' stores the read-only flag and id, sets up strings, the ribbon action, required fields and data,
' then shows the dialog and returns bolChange.
Imports ObraBex
Imports LanreTo.C_GlobalOb
Imports DevExpress.XtraEditors

Partial Public Class F_Maschinenbuch
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWarenkat As DevExpress.XtraBars.BarAndDockingController

    Public Function Run(ByVal pReadOnly As Boolean, ByRef pIdMaschinenbuchByRef As Integer) As Boolean

        bolReadOnly = pReadOnly
        IdMaschinenbuch = pIdMaschinenbuchByRef

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)        ' Lade alle Sprachen

        ' Festlegen welche Schaltfläche in der Symbolleiste sichtbar sind
        Dim oCustomAktion As New C_FormAction(Me)
        oCustomAktion.InitCustomActionMenu()
        ' GetSelectedIDs is passed as a callback, so the ribbon action reads IdMaschinenbuch when
        ' it runs, not now.
        oCustomAktion.CustomRibbonAction("MASCHINENBUCH", AddressOf GetSelectedIDs)

        MidetorLocCore.C_Loc.LoadColString(0, "823,824", "")                            'spezielle Formatierung des Eingabeformates

        ' Eingabe Pflicht
        RefreshEingabePlicht()

        ValueData()

        ' Daten aktualisieren
        RefreshData(IdMaschinenbuch)

        ' Anpassen von dem Enable der Schaltflächen
        EnableButtons(pIdMaschinenbuchByRef <> 0)

        LanviVo.C_Position.LoadFormDX(Me)                   ' Lade Fenster Position

        ' ShowDialog blocks until the form closes, so bolChange reflects edits made in the dialog.
        ShowDialog()

        Run = bolChange            ' Werte setzen wenn nötig


    End Function

    Public Function GetSelectedIDs() As String
        ' The Integer id is converted implicitly to String, e.g. 42 becomes "42".
        GetSelectedIDs = IdMaschinenbuch
    End Function

    Private Sub RefreshEingabePlicht()
        LanreTo.C_Controls.RefreshEingabePlicht(Controls, "KATALOG", "xtpMASCHINENBUCH")

        ' Latitude and longitude act as a pair: if either is locked or required, both become so.
        If uctGeoPositionLat.ValueLock Or uctGeoPositionLong.ValueLock Then
            uctGeoPositionLat.ValueLock = True
            uctGeoPositionLong.ValueLock = True
        End If

        If uctGeoPositionLat.ValueRequired Or uctGeoPositionLong.ValueRequired Then
            uctGeoPositionLat.ValueRequired = True
            uctGeoPositionLong.ValueRequired = True
        End If
    End Sub

End Class
