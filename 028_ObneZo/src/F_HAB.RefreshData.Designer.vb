Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_HAB))
        gvJALVEVIA_KFR.OptionsBehavior.Editable = False
        gvJALVEVIA_KFR.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvJALVEVIA_KFR.OptionsSelection.EnableAppearanceFocusedCell = False
        gvJALVEVIA_KFR.OptionsView.ShowGroupPanel = False
        '
        'pmXTCHab
        '
        Me.pmXTCHab.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiVertikal), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiHorizontal)})
        Me.pmXTCHab.Manager = Me.bmXtcHab
        Me.pmXTCHab.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmXTCHab.Name = "pmXTCHab"
        '
        'bmXtcHab
        '
        Me.bmXtcHab.Controller = Me.badcHabDx
        Me.bmXtcHab.DockControls.Add(Me.barDockControlTop)
        Me.bmXtcHab.DockControls.Add(Me.barDockControlBottom)
        Me.bmXtcHab.DockControls.Add(Me.barDockControlLeft)
        Me.bmXtcHab.DockControls.Add(Me.barDockControlRight)
        Me.bmXtcHab.Form = Me
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.bmXtcHab
        Me.barDockControlTop.Size = New System.Drawing.Size(860, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 810)
        Me.barDockControlBottom.Manager = Me.bmXtcHab
        Me.barDockControlBottom.Size = New System.Drawing.Size(860, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.bmXtcHab
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 810)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(860, 0)
        Me.barDockControlRight.Manager = Me.bmXtcHab
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 810)
        '
        'ofdDatei
        '
        Me.ofdDatei.FileName = "OpenFileDialog1"
        '
        'pmAktionWahlen
        '
        Me.pmAktionWahlen.Name = "pmAktionWahlen"
        Me.pmAktionWahlen.Ribbon = Me.rcHAB
        '
        'pmModelle
        '
        Me.pmModelle.Name = "pmModelle"
        Me.pmModelle.Ribbon = Me.rcHAB
        '
        'F_HAB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 810)
        Me.Controls.Add(Me.xtcHAB)
        Me.Controls.Add(Me.rcHAB)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("F_HAB.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(860, 810)
        Me.Name = "F_HAB"
        Me.Ribbon = Me.rcHAB
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "HAB$"
        CType(Me.rcHAB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcHabDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpHabdaten.ResumeLayout(False)
        CType(Me.xtcHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcHabdaten.ResumeLayout(False)
        Me.xtpHab.ResumeLayout(False)
        Me.xscHDS.ResumeLayout(False)
        CType(Me.gcHab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHab.ResumeLayout(False)
        Me.gcHab.PerformLayout()
        CType(Me.tsStammNr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peMengeInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsUFakt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsRindeProzent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpHabFrei.ResumeLayout(False)
        CType(Me.gcHabWerkseingang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHabWerkseingang.ResumeLayout(False)
        CType(Me.gcHabFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHabFrei.ResumeLayout(False)
        CType(Me.gcHabRel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHabRel.ResumeLayout(False)
        Me.xtpHolzDoc.ResumeLayout(False)
        CType(Me.sccHabDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccHabDoc.Panel1.ResumeLayout(False)
        CType(Me.sccHabDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccHabDoc.Panel2.ResumeLayout(False)
        CType(Me.sccHabDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccHabDoc.ResumeLayout(False)
        CType(Me.gcHabDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peHabDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpHabZert.ResumeLayout(False)
        CType(Me.gcHabZertVK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabZertVK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHabZertEK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabZertEK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpEUDR.ResumeLayout(False)
        CType(Me.gcEUDR_EK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEUDR_EK.ResumeLayout(False)
        CType(Me.gcHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpPolterdaten.ResumeLayout(False)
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
        Me.xtpLosDoc.ResumeLayout(False)
        CType(Me.sccLosDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccLosDoc.Panel1.ResumeLayout(False)
        CType(Me.sccLosDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccLosDoc.Panel2.ResumeLayout(False)
        CType(Me.sccLosDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccLosDoc.ResumeLayout(False)
        CType(Me.gcLosDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLosDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peLosDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpKopfdaten.ResumeLayout(False)
        CType(Me.xtcKopfdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcKopfdaten.ResumeLayout(False)
        Me.xtpKopf.ResumeLayout(False)
        CType(Me.lcHabKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcHabKopf.ResumeLayout(False)
        CType(Me.lcHabKopfRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgHabKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciHabKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciHabKopfFree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpKopfDoc.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel1.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel2.ResumeLayout(False)
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.ResumeLayout(False)
        CType(Me.gcKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peKopfDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpVermZuord.ResumeLayout(False)
        CType(Me.gcVermZuord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVermZuord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riteHabArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcHAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcHAB.ResumeLayout(False)
        Me.xtpJALVEVIADaten.ResumeLayout(False)
        CType(Me.xtcJALVEVIADaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcJALVEVIADaten.ResumeLayout(False)
        Me.xtpJALVEVIA_ESTPRO_POS.ResumeLayout(False)
        CType(Me.gcJALVEVIA_ESTPRO_POS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA_ESTPRO_POS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJALVEVIA_SUPRO.ResumeLayout(False)
        CType(Me.gcJALVEVIA_SUPRO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA_SUPRO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJALVEVIA_KA.ResumeLayout(False)
        CType(Me.gcJALVEVIA_KA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA_KA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJALVEVIA_KKU.ResumeLayout(False)
        CType(Me.gcJALVEVIA_KKU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA_KKU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJALVEVIA_KLI.ResumeLayout(False)
        CType(Me.gcJALVEVIA_KLI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA_KLI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJALVEVIA_KFR.ResumeLayout(False)
        CType(Me.gcJALVEVIA_KFR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJALVEVIA_KFR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmXTCHab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bmXtcHab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmAktionWahlen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmModelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
