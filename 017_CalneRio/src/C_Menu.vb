Imports LanreTo
Imports LanviVo
Imports ObraBex
Imports ValvaLia
Imports DevExpress.Data.PivotGrid
Imports MidetorCommGl
Imports MidetorCommFrm

Imports DevExpress.XtraTreeList
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Menu
Imports DevExpress.Pdf.Native
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraRichEdit.Model
Imports MidetorNGgen
Imports JaldeRio


''' Menü Kopfdaten u. Ribbon behandeln
Public Class C_Menu

    ''' Disposes the items of a sub-menu that is filled at run time, before it is filled again, so the
    ''' old items do not stay registered with the bar manager. Each handler given is removed first.
    Public Shared Sub DisposeItems(links As BarItemLinkCollection, ParamArray handlers() As ItemClickEventHandler)
        For k As Integer = links.Count - 1 To 0 Step -1
            Dim oldItem As BarItem = links(k).Item
            For Each handler As ItemClickEventHandler In handlers
                RemoveHandler oldItem.ItemClick, handler
            Next
            oldItem.Dispose()
        Next
    End Sub

    ''' entfernt eigene od. benutzerdef. Ribbon-Groups 
    Public Shared Sub RemoveCustomGroups(rc As DevExpress.XtraBars.Ribbon.RibbonControl)
        ' Pages are never removed here, so a forward loop over them stays valid.
        For p As Integer = 0 To rc.Pages.Count - 1

            ' Runs backwards so removing a group does not shift the indexes still to be visited.
            For i As Integer = rc.Pages(p).Groups.Count - 1 To 0 Step -1
                If rc.Pages(p).Groups.Item(i).Name.StartsWith("rpgCustGroup") Then
                    ' wichtig bei child forms, sonst werden Objekte mehrmals hinzugefügt
                    rc.Pages(p).Groups.Item(i).ItemLinks.Clear()
                    rc.Pages(p).Groups.Remove(rc.Pages(p).Groups.Item(i))
                End If
            Next
        Next
    End Sub

    ''' Ribbon Aufräumen - Ribbon Objektvisibilities aktualisieren  
    Public Shared Sub SetRibbonObjectVisibility(ByRef rc As DevExpress.XtraBars.Ribbon.RibbonControl)
        Dim i, p As Integer
        Dim flagPage, flagGroup As Boolean

        For p = 0 To rc.Pages.Count - 1
            flagPage = False ' Seitensichtbarkeit false = unsichtbar (solange nicht wieder eine Groupe sichtbar gemacht wird)
            For j = 0 To rc.Pages(p).Groups.Count - 1
                flagGroup = False ' Ribbon GroupLink im initialzustand unsichtbar
                For i = 0 To rc.Pages.Item(p).Groups(j).ItemLinks.Count - 1
                    ' Item der rc.Pages(j).Groups(i) durchgehen und visibility prüfen       
                    Dim obj As Object = rc.Pages.Item(p).Groups(j).ItemLinks.Item(i).Item
                    ' Items are late-bound as Object; an item whose Visibility or Name lookup
                    ' throws counts as not visible.
                    Try ' Error anzeige da, sonst Transition Fault

                        If obj.visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                            Select Case obj.Name ' manche nie sichtbar -> Icon nicht mehr Anzeigen
                                ' These buttons never make a group visible, even when set to
                                ' Always.
                                Case "btnShortKey", "btnOpenURL", "btnAIAssist"
                                Case Else
                                    flagGroup = True
                                    Exit For ' wert festhalten, dass irgend was in den buttons sichtbar ist!
                            End Select
                        End If
                    Catch ex As Exception

                    End Try
                Next
                ' A group with no item links stays hidden.
                rc.Pages(p).Groups(j).Visible = flagGroup ' wenn buttons sichtbar dann die group sichtbar
                ' Once true, flagPage stays true, so a page shows if any of its groups does.
                flagPage = If(flagPage = False, flagGroup, flagPage)

            Next
            ' A page with no groups is hidden.
            rc.Pages(p).Visible = flagPage ' group sichtbar dann seite sichtbar 
        Next
    End Sub


End Class
