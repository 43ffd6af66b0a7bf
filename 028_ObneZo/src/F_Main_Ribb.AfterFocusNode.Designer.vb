Partial Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Main_Ribb))
        Dim AlertButtonOpen As DevExpress.XtraBars.Alerter.AlertButton = New DevExpress.XtraBars.Alerter.AlertButton()
        CType(Me.gvMain.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = False
        CType(Me.gvMain.OptionsFind, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFind).AlwaysVisible = True
        CType(Me.gvMain.OptionsFind, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFind).ShowCloseButton = False
        Me.gvMain.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvMain.OptionsLayout.StoreAllOptions = True
        Me.gvMain.OptionsLayout.StoreAppearance = True
        Me.gvMain.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvMain.OptionsPrint.AutoWidth = False
        Me.gvMain.OptionsPrint.PrintDetails = True
        Me.gvMain.OptionsPrint.PrintFilterInfo = True
        Me.gvMain.OptionsPrint.PrintPreview = True
        Me.gvMain.OptionsSelection.EnableAppearanceFocusedCell = False
        CType(Me.gvMain.OptionsSelection, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsSelection).MultiSelect = True
        Me.gvMain.OptionsView.AutoCalcPreviewLineCount = True
        Me.gvMain.OptionsView.ColumnAutoWidth = False
        CType(Me.gvMain.OptionsView, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsView).FilterCriteriaDisplayStyle = DevExpress.XtraEditors.FilterCriteriaDisplayStyle.Visual
        Me.gvMain.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.gvMain.OptionsView.ShowAutoFilterRow = True
        Me.gvMain.OptionsView.ShowFooter = True
        Me.gvMain.OptionsView.ShowPreview = True
        CType(Me.gcGridFilter, DevExpress.XtraEditors.PanelControl).BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcGridFilter.Controls.Add(Me.scGrid)
        Me.gcGridFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcGridFilter.Location = New System.Drawing.Point(4, 4)
        Me.gcGridFilter.Name = "gcGridFilter"
        Me.gcGridFilter.ShowCaption = False
        Me.gcGridFilter.Size = New System.Drawing.Size(830, 39)
        Me.gcGridFilter.TabIndex = 22
        Me.gcGridFilter.Text = "GroupControl1"
        Me.gcGridFilter.Visible = False
        Me.scGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scGrid.Location = New System.Drawing.Point(455, 10)
        Me.scGrid.MenuManager = Me.rcMain
        Me.scGrid.Name = "scGrid"
        Me.scGrid.Properties.Appearance.FontSizeDelta = 3
        Me.scGrid.Properties.Appearance.Options.UseFont = True
        Me.scGrid.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Repository.ClearButton(), New DevExpress.XtraEditors.Repository.SearchButton()})
        Me.scGrid.Size = New System.Drawing.Size(365, 24)
        Me.scGrid.TabIndex = 0
        Me.scGrid.Tag = "False"
        '
        'llTreeviewDoubleClick
        '
        Me.llTreeviewDoubleClick.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.llTreeviewDoubleClick.Appearance.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.llTreeviewDoubleClick.Appearance.Options.UseFont = True
        Me.llTreeviewDoubleClick.Appearance.Options.UseForeColor = True
        Me.llTreeviewDoubleClick.Cursor = System.Windows.Forms.Cursors.Hand
        Me.llTreeviewDoubleClick.Location = New System.Drawing.Point(42, 27)
        Me.llTreeviewDoubleClick.Name = "llTreeviewDoubleClick"
        Me.llTreeviewDoubleClick.Size = New System.Drawing.Size(66, 13)
        Me.llTreeviewDoubleClick.TabIndex = 21
        Me.llTreeviewDoubleClick.Text = "LabelControl1"
        Me.llTreeviewDoubleClick.Visible = False
        '
        'ucDataPreview
        '
        Me.ucDataPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDataPreview.Location = New System.Drawing.Point(4, 4)
        Me.ucDataPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.ucDataPreview.Name = "ucDataPreview"
        Me.ucDataPreview.Size = New System.Drawing.Size(0, 0)
        Me.ucDataPreview.TabIndex = 0
        '
        'xtpUserControl
        '
        Me.xtpUserControl.Name = "xtpUserControl"
        Me.xtpUserControl.Size = New System.Drawing.Size(838, 439)
        Me.xtpUserControl.Text = "xtpUserControl"
        '
        'pmAppearance
        '
        Me.pmAppearance.ItemLinks.Add(Me.bciFormSkin)
        Me.pmAppearance.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmAppearance.Name = "pmAppearance"
        Me.pmAppearance.Ribbon = Me.rcMain
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiPrintPreview)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiExport)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Druck und Export"
        '
        'pmModelle
        '
        Me.pmModelle.Name = "pmModelle"
        Me.pmModelle.Ribbon = Me.rcMain
        '
        'pmReportAdr
        '
        Me.pmReportAdr.ItemLinks.Add(Me.bbiR_Adr01)
        Me.pmReportAdr.ItemLinks.Add(Me.bbiR_Adr02)
        Me.pmReportAdr.ItemLinks.Add(Me.bbiTest)
        Me.pmReportAdr.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReportAdr.Name = "pmReportAdr"
        Me.pmReportAdr.Ribbon = Me.rcMain
        '
        'pmReportHAB
        '
        Me.pmReportHAB.ItemLinks.Add(Me.bbiR_HAB)
        Me.pmReportHAB.ItemLinks.Add(Me.bbiR_HAB01)
        Me.pmReportHAB.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReportHAB.Name = "pmReportHAB"
        Me.pmReportHAB.Ribbon = Me.rcMain
        '
        'pmNode
        '
        Me.pmNode.Name = "pmNode"
        Me.pmNode.Ribbon = Me.rcMain
        '
        'alertMain
        '
        Me.alertMain.AllowHtmlText = True
        Me.alertMain.AutoFormDelay = 100000000
        Me.alertMain.AutoHeight = True
        AlertButtonOpen.Hint = "Bearbeiten$"
        AlertButtonOpen.ImageOptions.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        AlertButtonOpen.Name = "open"
        Me.alertMain.Buttons.Add(AlertButtonOpen)
        Me.alertMain.FormDisplaySpeed = DevExpress.XtraBars.Alerter.AlertFormDisplaySpeed.Slow
        Me.alertMain.FormLocation = DevExpress.XtraBars.Alerter.AlertFormLocation.TopLeft
        Me.alertMain.ShowPinButton = False
        '
        'AdornerUImanager
        '
        Me.AdornerUImanager.Owner = Me
        '
        'F_Main_Ribb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 648)
        Me.Controls.Add(Me.sccMain)
        Me.Controls.Add(Me.rcMain)
        Me.Controls.Add(Me.rsbMain)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Main_Ribb.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1055, 640)
        Me.Name = "F_Main_Ribb"
        Me.Ribbon = Me.rcMain
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsbMain
        Me.Tag = " "
        Me.Text = "WinforstPro NG$"
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcMainDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gddSkins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReportWPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDateFrom.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDateTo.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmDxReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmPreviewRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ritsLohnAbschliessen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReportVERTR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sccMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.Panel1.ResumeLayout(False)
        CType(Me.sccMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.Panel2.ResumeLayout(False)
        CType(Me.sccMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.ResumeLayout(False)
        CType(Me.nbc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgNavBarLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgNavBarSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpGrid.ResumeLayout(False)
        CType(Me.sccGrid.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGrid.Panel1.ResumeLayout(False)
        Me.sccGrid.Panel1.PerformLayout()
        CType(Me.sccGrid.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGrid.Panel2.ResumeLayout(False)
        CType(Me.sccGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGrid.ResumeLayout(False)
        CType(Me.gcLV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcGridFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGridFilter.ResumeLayout(False)
        CType(Me.scGrid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmAppearance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmModelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReportAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReportHAB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmNode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdornerUImanager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
