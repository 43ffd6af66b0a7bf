' Shows the available map marker icons as a pickable list and reports the chosen one by name. The
' constructor builds the list once through GetSymbolDatasource and places it in a layout that
' fills the control. GetSymbolType later reads the selection back as a string, or as an empty
' string when nothing is selected.
Imports GMap.NET.WindowsForms.Markers
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Control für GeoElementSymbol. Enthält ImageListBox mit den vorhandenen Symbolen 
''' </summary>
Public Class GeoElementSymbolControl
    Inherits XtraUserControl

    Private ReadOnly ilcSymbolList As DevExpress.XtraEditors.ImageListBoxControl

    Public Function GetSymbolType() As String
        If ilcSymbolList IsNot Nothing AndAlso ilcSymbolList.SelectedValue IsNot Nothing Then
            Return ilcSymbolList.SelectedValue.ToString()
        Else
            Return ""
        End If
    End Function

    Public Sub New()
        Dim lcMain As DevExpress.XtraLayout.LayoutControl

        lcMain = New DevExpress.XtraLayout.LayoutControl()
        lcMain.Dock = DockStyle.Fill

        ilcSymbolList = GetSymbolDatasource()

        Dim xlbiSymbolList As DevExpress.XtraLayout.BaseLayoutItem = lcMain.AddItem("Bitte wählen Sie ein Symbol aus", ilcSymbolList)
        xlbiSymbolList.TextLocation = DevExpress.Utils.Locations.Right

        Me.Controls.Add(lcMain)

        Me.Height = 500
        Me.Dock = DockStyle.Top
    End Sub


    Private Shared Function GetSymbolDatasource() As DevExpress.XtraEditors.ImageListBoxControl
        Dim ilcSymbolList As New ImageListBoxControl()
        ilcSymbolList.Height = 450
        ilcSymbolList.Width = 300

        ' Walks every GMarkerGoogleType value except none and red, loads its icon by name and adds
        ' it with the enum name in the first two arguments; GetSymbolType reads the selection back
        ' through SelectedValue.
        Dim sList As List(Of GMarkerGoogleType) = [Enum].GetValues(GetType(GMarkerGoogleType)).Cast(Of GMarkerGoogleType)().ToList()
        For i As Integer = 0 To sList.Count - 1
            If sList(i) <> GMarkerGoogleType.none AndAlso sList(i) <> GMarkerGoogleType.red Then
                Dim sName As String = sList(i).ToString()
                Dim bmp As Bitmap = GMarkerGoogle.GetIcon(sName)
                Dim lItem As New ImageListBoxItem(sName, sName, 0, "", bmp)
                ilcSymbolList.Items.Add(lItem)
            End If
        Next

        Return ilcSymbolList
    End Function
End Class
