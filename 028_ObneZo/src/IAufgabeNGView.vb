Imports System.ComponentModel

''' <summary>
''' View-Interface fuer das NG-Aufgaben-Formular.
''' Die View kennt keinen Model und keinen Controller direkt -
''' sie meldet nur Anwendungsfaelle per Event nach oben.
''' </summary>
Public Interface IAufgabeNGView
    ''' <summary>Fuellt die Status- und Priority-Lookups.</summary>
    Sub SetLookups(ByVal pStatus As List(Of AufgabeNGLookupItem), ByVal pPriority As List(Of AufgabeNGLookupItem))

    ''' <summary>Setzt die anzuzeigenden Aufgaben (nach Filter).</summary>
    Sub SetData(ByVal pItems As List(Of AufgabeNGItem))

    ''' <summary>Liefert das aktuell selektierte Item (oder Nothing).</summary>
    ReadOnly Property FocusedItem As AufgabeNGItem

    ''' <summary>Oeffnet das Detail-Formular fuer eine konkrete Aufgabe.</summary>
    Event ItemOpen(ByVal sender As Object, ByVal pItem As AufgabeNGItem)

    ''' <summary>Oeffnet das NG-Modul fuer eine Aufgabe.</summary>
    Event ItemModuleOpen(ByVal sender As Object, ByVal pItem As AufgabeNGItem)

    ''' <summary>Veraendert die Status- oder Prio-Gruppe eines Items.</summary>
    Event ItemGroupChange(ByVal sender As Object, ByVal pItem As AufgabeNGItem, ByVal pGroupId As Integer)

    ''' <summary>Neue Aufgabe in einer Gruppe anlegen.</summary>
    Event ItemNew(ByVal sender As Object, ByVal pGroupId As Integer)

    ''' <summary>Kontextmenue auf einem Item.</summary>
    Event ItemContextMenu(ByVal sender As Object, ByVal pItem As AufgabeNGItem, ByVal pScreenPoint As Point)
End Interface

''' <summary>Typ zur Einordnung der Aktivitaet.</summary>
Public Enum AufgabeNGAktivitatTyp
    ''' <summary>
    ''' Numbers are explicit, so reordering members keeps them; they are not grouped by meaning, and
    ''' 0 is no member, so an unset value matches none.
    ''' </summary>
    Create = 1
    Update = 2
    StatusChange = 3
    PriorityChange = 4
    NoticeAdd = 5
    AttachmentAdd = 6
    Message = 7
    AttachmentDelete = 8
    NoticeUpdate = 9
    NoticeDelete = 10
End Enum

''' <summary>Felder einer Aufgabe.</summary>
Public Enum AufgabeNGField
    ''' <summary>
    ''' Values are implicit from 0 in declaration order; inserting a member renumbers all that
    ''' follow.
    ''' </summary>
    Title
    Status
    Priority
    UserAufgabe
    DatumBis
End Enum

''' <summary>Filter fur die Auswahl der Aufgaben.</summary>
Public Enum AufgabeNGOwnerFilter
    ''' <summary>Aufgaben, die ich erstellt habe oder zugeordnet bekommen habe.</summary>
    Alle
    ''' <summary>Aufgaben, bei denen ich zugewiesene Person bin</summary>
    Personal
    ''' <summary>Aufgaben, die ich erstellt habe</summary>
    Created
End Enum

''' <summary>Aufgaben-Ansicht nach folgenden Kriterien:</summary>
Public Enum AufgabeNGViewType
    ''' <summary>
    ''' List is 0 and so the value of an unset variable.
    ''' </summary>
    List
    Status
    Priority
End Enum

''' <summary>Varianten fuer Ein- und Ausgabe-Lookup-Werte</summary>
Public Enum AufgabeNGLookupTyp
    ''' <summary>
    ''' Status is 0 and Priority 1, while in AufgabeNGViewType they are 1 and 2, so a cast between
    ''' the two enums maps Status to List.
    ''' </summary>
    Status
    Priority
End Enum
