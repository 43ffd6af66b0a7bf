' A DevExpress ribbon form that edits rows of a lookup table, made of a ribbon with record actions
' and export choices, a status bar, a data grid and one editor per table column. The instance
' fields keep its state: a change flag, a read-only flag, the table name, the key column, a list
' of column names and a grid menu helper. Dispose releases the designer's component container
' before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_TABLE_UNI
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Columns
    ' TABELLE	                {KURZ  }
    ' TABELLE_LANG	            {LANG  }  	
    ' TABELLE_NUMMER	        {NR    }  	
    '
    ' TABELLE_STANDART	        {STAN  }  	
    ' TABELLE_UNZULASSIG	    {UNZUL }  
    ' --- Systemfelder ----
    ' PRODUKT_LDNR	            {LDNR  }  	
    ' TABELLE_ID	            {ID    }  	

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbTabl As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    ''' <summary>
    ''' Record action buttons on the rpgAktionen group, followed by the close, print-preview and
    ''' export buttons, with one export button per file format.
    ''' </summary>
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Field editors, each named after one of the columns listed at the top of the class.
    ''' </summary>
    Friend WithEvents uccTabelleUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ObraBex.ucNumber
    Friend WithEvents ucnTabelleID As ObraBex.ucNumber
    Friend WithEvents uctTabelleLang As ObraBex.ucText
    Friend WithEvents uctTabelleKurz As ObraBex.ucText
    Friend WithEvents uccTabelleStandart As ObraBex.ucCheckbox
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ObraBex.ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Starts False, so the form begins with no pending change.
    ''' </summary>
    Dim bolChange As Boolean = False
    Dim bolReadOnly As Boolean
    Dim tbl_Name As String = ""
    ''' <summary>
    ''' Defaults to "KURZ", the key of the short-name column in the list above.
    ''' </summary>
    Dim tbl_columnUNQ As String = "KURZ"
    ''' <summary>
    ''' ReadOnly fixes only the reference, so column names can still be added to or removed from the
    ''' list.
    ''' </summary>
    ReadOnly tbl_Columns As New List(Of String)
    ''' <summary>
    ''' Declared without a value, so it is Nothing until something assigns it.
    ''' </summary>
    Dim gvMem As JalviVia.C_GridView_Menu

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control is Nothing until it
    ''' creates it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are released only on an explicit dispose, and the Nothing check covers a
        ' form that never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the ribbon form can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
