Partial Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_HAB_Anderung))
        Me.ucdFreiDatum3Hab.Name = "ucdFreiDatum3Hab"
        Me.ucdFreiDatum3Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum3Hab.TabIndex = 35
        Me.ucdFreiDatum3Hab.Value = ""
        Me.ucdFreiDatum3Hab.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Hab
        '
        Me.ucdFreiDatum2Hab.Location = New System.Drawing.Point(5, 25)
        Me.ucdFreiDatum2Hab.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum2Hab.Name = "ucdFreiDatum2Hab"
        Me.ucdFreiDatum2Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum2Hab.TabIndex = 34
        Me.ucdFreiDatum2Hab.Value = ""
        Me.ucdFreiDatum2Hab.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Hab
        '
        Me.ucdFreiDatum1Hab.Location = New System.Drawing.Point(5, 5)
        Me.ucdFreiDatum1Hab.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ucdFreiDatum1Hab.Name = "ucdFreiDatum1Hab"
        Me.ucdFreiDatum1Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum1Hab.TabIndex = 33
        Me.ucdFreiDatum1Hab.Value = ""
        Me.ucdFreiDatum1Hab.ValueCaption = "Freidatum1$"
        '
        'gcHabRel
        '
        Me.gcHabRel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabRel.Controls.Add(Me.uchRelTable5Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable4Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable3Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable2Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable1Hab)
        Me.gcHabRel.Location = New System.Drawing.Point(5, 5)
        Me.gcHabRel.Name = "gcHabRel"
        Me.gcHabRel.ShowCaption = False
        Me.gcHabRel.Size = New System.Drawing.Size(713, 70)
        Me.gcHabRel.TabIndex = 17
        Me.gcHabRel.Text = "GroupControl1"
        '
        'uchRelTable5Hab
        '
        Me.uchRelTable5Hab.Location = New System.Drawing.Point(350, 25)
        Me.uchRelTable5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5Hab.Name = "uchRelTable5Hab"
        Me.uchRelTable5Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5Hab.TabIndex = 32
        Me.uchRelTable5Hab.ValueCaption = "Reltable5$"
        Me.uchRelTable5Hab.valueDataTableSQL = Nothing
        Me.uchRelTable5Hab.ValueModel = Nothing
        '
        'uchRelTable4Hab
        '
        Me.uchRelTable4Hab.Location = New System.Drawing.Point(350, 5)
        Me.uchRelTable4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4Hab.Name = "uchRelTable4Hab"
        Me.uchRelTable4Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4Hab.TabIndex = 31
        Me.uchRelTable4Hab.ValueCaption = "Reltable4$"
        Me.uchRelTable4Hab.valueDataTableSQL = Nothing
        Me.uchRelTable4Hab.ValueModel = Nothing
        '
        'uchRelTable3Hab
        '
        Me.uchRelTable3Hab.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3Hab.Name = "uchRelTable3Hab"
        Me.uchRelTable3Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3Hab.TabIndex = 30
        Me.uchRelTable3Hab.ValueCaption = "Reltable3$"
        Me.uchRelTable3Hab.valueDataTableSQL = Nothing
        Me.uchRelTable3Hab.ValueModel = Nothing
        '
        'uchRelTable2Hab
        '
        Me.uchRelTable2Hab.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2Hab.Name = "uchRelTable2Hab"
        Me.uchRelTable2Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2Hab.TabIndex = 29
        Me.uchRelTable2Hab.ValueCaption = "Reltable2$"
        Me.uchRelTable2Hab.valueDataTableSQL = Nothing
        Me.uchRelTable2Hab.ValueModel = Nothing
        '
        'uchRelTable1Hab
        '
        Me.uchRelTable1Hab.Location = New System.Drawing.Point(5, 5)
        Me.uchRelTable1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1Hab.Name = "uchRelTable1Hab"
        Me.uchRelTable1Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1Hab.TabIndex = 28
        Me.uchRelTable1Hab.ValueCaption = "Reltable1$"
        Me.uchRelTable1Hab.valueDataTableSQL = Nothing
        Me.uchRelTable1Hab.ValueModel = Nothing
        '
        'xtpHabVerm
        '
        Me.xtpHabVerm.Controls.Add(Me.gcDef_Stamm)
        Me.xtpHabVerm.Name = "xtpHabVerm"
        Me.xtpHabVerm.Size = New System.Drawing.Size(716, 479)
        Me.xtpHabVerm.Text = "HAB Vermarktung$"
        '
        'gcDef_Stamm
        '
        Me.gcDef_Stamm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDef_Stamm.Location = New System.Drawing.Point(0, 0)
        Me.gcDef_Stamm.MainView = Me.gvDef_Stamm
        Me.gcDef_Stamm.Name = "gcDef_Stamm"
        Me.gcDef_Stamm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riceKunde, Me.riceVertrag})
        Me.gcDef_Stamm.Size = New System.Drawing.Size(716, 479)
        Me.gcDef_Stamm.TabIndex = 1403
        Me.gcDef_Stamm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDef_Stamm})
        '
        'gvDef_Stamm
        '
        Me.gvDef_Stamm.GridControl = Me.gcDef_Stamm
        Me.gvDef_Stamm.Name = "gvDef_Stamm"
        Me.gvDef_Stamm.OptionsCustomization.AllowColumnMoving = False
        Me.gvDef_Stamm.OptionsCustomization.AllowFilter = False
        Me.gvDef_Stamm.OptionsCustomization.AllowGroup = False
        Me.gvDef_Stamm.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvDef_Stamm.OptionsCustomization.AllowSort = False
        Me.gvDef_Stamm.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvDef_Stamm.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvDef_Stamm.OptionsView.ColumnAutoWidth = False
        Me.gvDef_Stamm.OptionsView.ShowGroupPanel = False
        '
        'riceKunde
        '
        Me.riceKunde.AutoHeight = False
        Me.riceKunde.DisplayFormat.FormatString = "#####0"
        Me.riceKunde.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        CType(Me.riceKunde, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "#####0;"
        Me.riceKunde.Name = "riceKunde"
        '
        'riceVertrag
        '
        Me.riceVertrag.AutoHeight = False
        Me.riceVertrag.MaxLength = 20
        Me.riceVertrag.Name = "riceVertrag"
        '
        'bbiHabZertFill
        '
        Me.bbiHabZertFill.Caption = "Zertifizierungsbefüllung$"
        Me.bbiHabZertFill.Id = 20
        Me.bbiHabZertFill.ImageOptions.ImageKey = "filldown"
        Me.bbiHabZertFill.ImageOptions.LargeImageKey = "filldown"
        Me.bbiHabZertFill.Name = "bbiHabZertFill"
        '
        'F_HAB_Anderung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 835)
        Me.Controls.Add(Me.xtcHAB)
        Me.Controls.Add(Me.rcAdr)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_HAB_Anderung.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(820, 709)
        Me.Name = "F_HAB_Anderung"
        Me.Ribbon = Me.rcAdr
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "F_HAB_Anderung$"
        CType(Me.rcAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcHABAnderungDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcHAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcHAB.ResumeLayout(False)
        Me.xtpKopfdaten.ResumeLayout(False)
        CType(Me.xtcKopfdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcKopfdaten.ResumeLayout(False)
        Me.xtpKopf.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.gcHABKopfDef_Frei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef_Frei.ResumeLayout(False)
        CType(Me.gcHABKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopf.ResumeLayout(False)
        CType(Me.gcHABKopfDef_Rel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef_Rel.ResumeLayout(False)
        CType(Me.gcHABKopfDef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef.ResumeLayout(False)
        Me.xtpVermZuord.ResumeLayout(False)
        CType(Me.gcVermZuord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVermZuord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riteHabArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpLosdaten.ResumeLayout(False)
        CType(Me.xtcLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcLosdaten.ResumeLayout(False)
        Me.xtpLos.ResumeLayout(False)
        CType(Me.gcHABLos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABLos.ResumeLayout(False)
        Me.xtpLosFrei.ResumeLayout(False)
        CType(Me.gcLosFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLosFrei.ResumeLayout(False)
        CType(Me.gcLosRel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLosRel.ResumeLayout(False)
        Me.xtpPolterdaten.ResumeLayout(False)
        CType(Me.xtcPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcPolterdaten.ResumeLayout(False)
        Me.xtpPolter.ResumeLayout(False)
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolter.ResumeLayout(False)
        Me.gcPolter.PerformLayout()
        Me.xtpPolterFree.ResumeLayout(False)
        CType(Me.gcPolterFree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterFree.ResumeLayout(False)
        Me.xtpHabdaten.ResumeLayout(False)
        CType(Me.xtcHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcHabdaten.ResumeLayout(False)
        Me.xtpHab.ResumeLayout(False)
        CType(Me.gcHab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHab.ResumeLayout(False)
        Me.gcHab.PerformLayout()
        CType(Me.tsRindeProzent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeRindeWert.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeLaenge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeDM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpHabFrei.ResumeLayout(False)
        CType(Me.gcHabFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHabFrei.ResumeLayout(False)
        CType(Me.gcHabRel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHabRel.ResumeLayout(False)
        Me.xtpHabVerm.ResumeLayout(False)
        CType(Me.gcDef_Stamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDef_Stamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceKunde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
