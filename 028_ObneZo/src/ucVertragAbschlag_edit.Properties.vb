' Exposes two read-only status values for the control: the stored _bolChange flag, and whether
' editing is in progress, which is read from the close button's state.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia

Partial Public Class ucVertragAbschlag_edit
  Inherits DevExpress.XtraEditors.XtraUserControl

  Private WithEvents badcKopfx As DevExpress.XtraBars.BarAndDockingController

  Public ReadOnly Property bolChange As Boolean
    Get
      Return _bolChange
    End Get
  End Property

  Public ReadOnly Property IsEditing As Boolean
    Get
      ' Editing counts as active exactly while bbiClose is disabled, so any code that toggles that
      ' button also changes this result.
      Return bbiClose.Enabled = False
    End Get
  End Property

End Class
