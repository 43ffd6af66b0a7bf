' Master-table forms that the navigation (C_Main_TreeView) opens and that no part holds: each is the
' program's generic table editor F_A_T_TableUni over its table. The caption is the name that the
' navigation's table lists (JaldeRio.C_SqlDataSource.GetTabele*) give the table, as the sibling calls
' of F_A_T_TableUni take it; a table that no list names is captioned with its own name.

Public Class F_A_MasterTable
    Inherits F_A_T_TableUni

    ''' <summary>
    ''' Each subclass below overrides this with its table name, which may differ from the class
    ''' name. For example, F_A_T_STEH_HS returns T_STEH_HS_GR. That name drives both the table that
    ''' is opened and the caption lookup.
    ''' </summary>
    Protected Overridable ReadOnly Property TableName As String
        Get
            ' The base class names no table. Its forms are meant to be created through a subclass
            ' that supplies the name.
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Adds an overload next to the inherited Run methods of F_A_T_TableUni. A caller only needs
    ''' the read-only flag, because the table name and caption come from the subclass.
    ''' </summary>
    Public Overloads Function Run(ByVal pReadOnly As Boolean) As Boolean
        ' The caption is looked up on every call through TableCaption. A table that no navigation
        ' list names is captioned with its own table name.
        Return Run(pReadOnly, TableName, TableCaption(TableName))
    End Function

    ''' <summary>A free table's form: pNr is the number of its free table (TSM_HAG_FREE_1, ...).</summary>
    Public Overloads Function Run(ByVal pNr As Integer, ByVal pReadOnly As Boolean) As Boolean
        ' The table name and the caption key are both the base name plus an underscore and the
        ' number. For example, TableName "TSM_HAG_FREE" with pNr 2 opens and captions
        ' "TSM_HAG_FREE_2".
        Return Run(pReadOnly, TableName & "_" & pNr, TableCaption(TableName & "_" & pNr))
    End Function

    ''' <summary>
    ''' Shared, so it can be called without a form. It searches the navigation's table lists in a
    ''' fixed order and returns the first non-empty Name whose Tag equals pTblName. Otherwise it
    ''' returns pTblName unchanged.
    ''' </summary>
    Public Shared Function TableCaption(ByVal pTblName As String) As String
        ' The order of these seven lists decides which caption wins when the same Tag appears in
        ' more than one list. The general table list is searched first.
        Dim lists As New List(Of List(Of CalbeTra.MyList)) From {
            JaldeRio.C_SqlDataSource.GetTabele(), JaldeRio.C_SqlDataSource.GetTabeleSteh(),
            JaldeRio.C_SqlDataSource.GetTabeleKLR(), JaldeRio.C_SqlDataSource.GetTabeleTSP(),
            JaldeRio.C_SqlDataSource.GetTabeleFoerderug(), JaldeRio.C_SqlDataSource.GetTabelePlanung_FBW(),
            JaldeRio.C_SqlDataSource.GetTabelePlanung_OBRINO()}
        ' The loop stops at the first usable match. Later lists are not read once a caption is
        ' found.
        For Each l In lists
            ' FirstOrDefault returns Nothing when no entry in this list carries the tag. Within a
            ' list, only the first entry with that tag is considered.
            Dim fromArray = l.Where(Function(t) t.Tag = pTblName).FirstOrDefault
            ' A matching entry with an empty Name does not end the search, so a later list can
            ' still supply the caption.
            If Not IsNothing(fromArray) AndAlso fromArray.Name <> "" Then Return fromArray.Name
        Next
        ' Reached when no list has a named entry for the tag, so the raw table name becomes the
        ' caption.
        Return pTblName
    End Function
End Class

''' <summary>
''' Each subclass only supplies a table name. Running, captioning and editing all come from
''' F_A_MasterTable and the generic F_A_T_TableUni.
''' </summary>
Public Class F_A_TSM_GKLG_FORD
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_GKLG_FORD"
        End Get
    End Property
End Class

''' <summary>
''' The FREE forms are the ones the numbered Run overload is written for. Their base name gets "_"
''' and the number appended.
''' </summary>
Public Class F_A_TSM_GKLG_FREE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_GKLG_FREE"
        End Get
    End Property
End Class

Public Class F_A_TSM_GKLG_WPV
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_GKLG_WPV"
        End Get
    End Property
End Class

Public Class F_A_TSM_HAG_FORD
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_HAG_FORD"
        End Get
    End Property
End Class

Public Class F_A_TSM_HAG_FREE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_HAG_FREE"
        End Get
    End Property
End Class

Public Class F_A_TSM_HAG_WPV
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_HAG_WPV"
        End Get
    End Property
End Class

Public Class F_A_TSM_HSG_FORD
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_HSG_FORD"
        End Get
    End Property
End Class

Public Class F_A_TSM_HSG_FREE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_HSG_FREE"
        End Get
    End Property
End Class

Public Class F_A_TSM_HSG_WPV
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_HSG_WPV"
        End Get
    End Property
End Class

Public Class F_A_TSM_NAG
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_NAG"
        End Get
    End Property
End Class

Public Class F_A_TSM_STKLG_FORD
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_STKLG_FORD"
        End Get
    End Property
End Class

''' <summary>
''' This table name already ends in "_1", so the plain Run overload opens that table directly.
''' </summary>
Public Class F_A_TSM_STKLG_FREE_1
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_STKLG_FREE_1"
        End Get
    End Property
End Class

Public Class F_A_TSM_STKLG_WPV
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSM_STKLG_WPV"
        End Get
    End Property
End Class

Public Class F_A_TSP_ERFASSART_HS
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_ERFASSART_HS"
        End Get
    End Property
End Class

Public Class F_A_TSP_ERFASSART_ME
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_ERFASSART_ME"
        End Get
    End Property
End Class

Public Class F_A_TSP_ERFASSART_RINDENKZ
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_ERFASSART_RINDENKZ"
        End Get
    End Property
End Class

Public Class F_A_TSP_HS_GKL
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_HS_GKL"
        End Get
    End Property
End Class

Public Class F_A_TSP_HS_HA
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_HS_HA"
        End Get
    End Property
End Class

Public Class F_A_TSP_HS_STKL
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_HS_STKL"
        End Get
    End Property
End Class

Public Class F_A_TSP_KURS_WAEHRUNG
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_KURS_WAEHRUNG"
        End Get
    End Property
End Class

Public Class F_A_TSP_LAENGENSORTE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_LAENGENSORTE"
        End Get
    End Property
End Class

''' <summary>
''' The table name is longer than the class name suggests, and it is also the Tag that TableCaption
''' looks up.
''' </summary>
Public Class F_A_TSP_LIEFERART_KAT_ADR_INC
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_LIEFERART_KAT_ADRESS_INC_MATRIX"
        End Get
    End Property
End Class

Public Class F_A_TSP_STEH_HS_VERTEILUNG
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_STEH_HS_VERTEILUNG"
        End Get
    End Property
End Class

Public Class F_A_TSP_STEH_HS_VERT_GR
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_STEH_HS_VERT_GR"
        End Get
    End Property
End Class

Public Class F_A_TSP_STEH_TARIFTABELLE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_STEH_TARIFTABELLE"
        End Get
    End Property
End Class

Public Class F_A_TSP_STEH_WR_HA_TARIFNR
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_STEH_WR_HA_TARIFNR"
        End Get
    End Property
End Class

''' <summary>
''' As with the other shortened class names, only the returned string matters for opening and
''' captioning the table.
''' </summary>
Public Class F_A_TSP_T_KAT_ADR_JALVEVIA_ADR
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_T_KAT_ADRESS_JALVEVIA_ADRESS"
        End Get
    End Property
End Class

Public Class F_A_TSP_UFAKT
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "TSP_UFAKT"
        End Get
    End Property
End Class

Public Class F_A_T_FOERDER_BEREICH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_FOERDER_BEREICH"
        End Get
    End Property
End Class

Public Class F_A_T_FOERDER_KATEGORIE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_FOERDER_KATEGORIE"
        End Get
    End Property
End Class

Public Class F_A_T_FOERDER_LEISTUNGSBEREICH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_FOERDER_LEISTUNGSBEREICH"
        End Get
    End Property
End Class

Public Class F_A_T_GEO_TABELLE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_GEO_TABELLE"
        End Get
    End Property
End Class

Public Class F_A_T_GEO_TYP_RELTABLE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_GEO_TYP_RELTABLE"
        End Get
    End Property
End Class

Public Class F_A_T_GR_ADRESS
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_GR_ADRESS"
        End Get
    End Property
End Class

Public Class F_A_T_GR_ADRESS_BEREICH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_GR_ADRESS_BEREICH"
        End Get
    End Property
End Class

Public Class F_A_T_GR_ADRESS_UNTERBEREICH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_GR_ADRESS_UNTERBEREICH"
        End Get
    End Property
End Class

Public Class F_A_T_HOLZART_NH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_HOLZART_NH"
        End Get
    End Property
End Class

Public Class F_A_T_HOLZLAGERBEREICH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_HOLZLAGERBEREICH"
        End Get
    End Property
End Class

Public Class F_A_T_HOLZLAGERGRUPPE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_HOLZLAGERGRUPPE"
        End Get
    End Property
End Class

Public Class F_A_T_KAT_WPV
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KAT_WPV"
        End Get
    End Property
End Class

Public Class F_A_T_KLR_ERLOESGRUPPE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KLR_ERLOESGRUPPE"
        End Get
    End Property
End Class

Public Class F_A_T_KLR_ERLOSART
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KLR_ERLOSART"
        End Get
    End Property
End Class

Public Class F_A_T_KLR_KOSTENFAKTOR
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KLR_KOSTENFAKTOR"
        End Get
    End Property
End Class

Public Class F_A_T_KLR_PROJEKT
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KLR_PROJEKT"
        End Get
    End Property
End Class

Public Class F_A_T_KLR_STUNDENFAKTOR
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KLR_STUNDENFAKTOR"
        End Get
    End Property
End Class

Public Class F_A_T_KLR_ZAHLART
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_KLR_ZAHLART"
        End Get
    End Property
End Class

Public Class F_A_T_LAGERBEREICH
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_LAGERBEREICH"
        End Get
    End Property
End Class

Public Class F_A_T_LAGERGRUPPE
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_LAGERGRUPPE"
        End Get
    End Property
End Class

Public Class F_A_T_MITGLIEDSART
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_MITGLIEDSART"
        End Get
    End Property
End Class

Public Class F_A_T_NA
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_NA"
        End Get
    End Property
End Class

Public Class F_A_T_OBJEKT
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_OBJEKT"
        End Get
    End Property
End Class

Public Class F_A_T_OBRINO_VERFAHREN
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_OBRINO_VERFAHREN"
        End Get
    End Property
End Class

Public Class F_A_T_OBRINO_WERKZEUG
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_OBRINO_WERKZEUG"
        End Get
    End Property
End Class

Public Class F_A_T_ORTSVERBAND_WBV
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_ORTSVERBAND_WBV"
        End Get
    End Property
End Class

Public Class F_A_T_RELTABLE_TYP
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_RELTABLE_TYP"
        End Get
    End Property
End Class

Public Class F_A_T_STEH_BHD_STUFEN
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_STEH_BHD_STUFEN"
        End Get
    End Property
End Class

''' <summary>
''' The class name lacks the "_GR" suffix that the returned table name carries.
''' </summary>
Public Class F_A_T_STEH_HS
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_STEH_HS_GR"
        End Get
    End Property
End Class

Public Class F_A_T_STEH_WUCHSREGION
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_STEH_WUCHSREGION"
        End Get
    End Property
End Class

Public Class F_A_T_TRANSPORTMITTEL_GR
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_TRANSPORTMITTEL_GR"
        End Get
    End Property
End Class

''' <summary>
''' The last of the master-table forms, which works like the others.
''' </summary>
Public Class F_A_T_VERFAHREN
    Inherits F_A_MasterTable
    Protected Overrides ReadOnly Property TableName As String
        Get
            Return "T_VERFAHREN"
        End Get
    End Property
End Class

''' <summary>
''' The navigation's table entry MODELS (the saved grid models, "Vergleichsmodelle"): the program's own model dialog
''' F_ModelsDX, which edits the table MODELS, over the models saved without a relation.
''' </summary>
Public Class F_A_MODELS
    Inherits F_ModelsDX

    ''' <summary>
    ''' Gives the models dialog the same Run(pReadOnly) signature as the master-table forms, so the
    ''' navigation can start it the same way. pReadOnly is not passed on to the F_ModelsDX call.
    ''' </summary>
    Public Overloads Function Run(ByVal pReadOnly As Boolean) As Boolean
        ' Starts at 0, and its value is not read after the call.
        Dim IdSelected As Integer = 0
        ' The two empty strings are passed as the first two arguments of the inherited F_ModelsDX
        ' Run. The result of that call is returned unchanged.
        Return Run("", "", IdSelected)
    End Function
End Class
