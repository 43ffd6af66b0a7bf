' Opens the form as a modal dialog after loading localized strings, custom actions, grid data and
' saved layout, and switches the ribbon buttons between browse and edit mode.
Imports System.ServiceModel

Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports WfpLocCore

Partial Public Class F_A_T_GESCHAEFTSFALL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKatJournalDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' The read-only flag is stored first because EnableButtons reads it to keep new, edit and
    ''' delete disabled.
    ''' </summary>
    Public Sub Run(ByVal pReadOnly As Boolean)
        Me.bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvGeschaeftsfall)

        Dim f = Me
        C_Loc.LoadFormStrings(f, True)

        Dim c As New C_FormAction(Me)
        c.InitCustomActionMenu()

        Me.RefreshGrid(0)
        Me.EnableButtons(True)

        C_Position.LoadFormDX(Me, {gcGeschaeftsfall})

        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' True means browse mode, and False means editing, where only save and cancel stay enabled.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)


        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcKJournal)

        Me.bbiNeu.Enabled = Not Me.bolReadOnly And pValue
        ' Edit and delete also need a focused row handle of zero or higher.
        Me.bbiBearbeiten.Enabled = Not Me.bolReadOnly And pValue And Me.gvGeschaeftsfall.FocusedRowHandle >= 0
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiLoschen.Enabled = Not Me.bolReadOnly And pValue And Me.gvGeschaeftsfall.FocusedRowHandle >= 0


        Me.bbiClose.Enabled = pValue
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue

        Me.gvMem.SetValue(pValue)

        If pValue = True Then
            Me.gvGeschaeftsfall.Focus()
        End If

    End Sub

End Class
