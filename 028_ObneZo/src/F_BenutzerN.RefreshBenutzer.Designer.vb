Partial Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BenutzerN))
        Me.gcBEVService.Controls.Add(Me.uctBEVCertificate)
        Me.gcBEVService.Location = New System.Drawing.Point(5, 5)
        Me.gcBEVService.Name = "gcBEVService"
        Me.gcBEVService.ShowCaption = False
        Me.gcBEVService.Size = New System.Drawing.Size(765, 550)
        Me.gcBEVService.TabIndex = 0
        Me.gcBEVService.Text = "GroupControl1"
        '
        'sbChooseCerticate
        '
        Me.sbChooseCerticate.Location = New System.Drawing.Point(355, 10)
        Me.sbChooseCerticate.Name = "sbChooseCerticate"
        Me.sbChooseCerticate.Size = New System.Drawing.Size(25, 23)
        Me.sbChooseCerticate.TabIndex = 8
        Me.sbChooseCerticate.Text = "..."
        '
        'uctBEVPassword
        '
        Me.uctBEVPassword.Location = New System.Drawing.Point(10, 30)
        Me.uctBEVPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBEVPassword.Name = "uctBEVPassword"
        Me.uctBEVPassword.Size = New System.Drawing.Size(340, 20)
        Me.uctBEVPassword.TabIndex = 9
        Me.uctBEVPassword.ValueCaption = "Passwort$"
        Me.uctBEVPassword.ValueMaxLenght = 0
        Me.uctBEVPassword.ValueSizeLong = True
        '
        'uctBEVCertificate
        '
        Me.uctBEVCertificate.Location = New System.Drawing.Point(10, 10)
        Me.uctBEVCertificate.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBEVCertificate.Name = "uctBEVCertificate"
        Me.uctBEVCertificate.Size = New System.Drawing.Size(340, 20)
        Me.uctBEVCertificate.TabIndex = 5
        Me.uctBEVCertificate.TabStop = False
        Me.uctBEVCertificate.ValueCaption = "Zertifikat$"
        Me.uctBEVCertificate.ValueLock = True
        Me.uctBEVCertificate.ValueMaxLenght = 0
        Me.uctBEVCertificate.ValueSizeLong = True
        '
        'xtpNetLogistik
        '
        Me.xtpNetLogistik.Controls.Add(Me.gcNetlogistik)
        Me.xtpNetLogistik.Name = "xtpNetLogistik"
        Me.xtpNetLogistik.Size = New System.Drawing.Size(779, 565)
        Me.xtpNetLogistik.Text = "Net Logistik$"
        '
        'gcNetlogistik
        '
        Me.gcNetlogistik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcNetlogistik.Controls.Add(Me.GroupControl1)
        Me.gcNetlogistik.Controls.Add(Me.ucnNL_WebFirmaID)
        Me.gcNetlogistik.Controls.Add(Me.uctNL_Psw)
        Me.gcNetlogistik.Controls.Add(Me.uctNL_Username)
        Me.gcNetlogistik.Location = New System.Drawing.Point(5, 5)
        Me.gcNetlogistik.Name = "gcNetlogistik"
        Me.gcNetlogistik.ShowCaption = False
        Me.gcNetlogistik.Size = New System.Drawing.Size(765, 550)
        Me.gcNetlogistik.TabIndex = 0
        Me.gcNetlogistik.Text = "GroupControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.sbNL_Sync)
        Me.GroupControl1.Controls.Add(Me.uccNL_Stammdaten)
        Me.GroupControl1.Controls.Add(Me.uccNL_Vertrage)
        Me.GroupControl1.Controls.Add(Me.uccNL_Adressen)
        Me.GroupControl1.Location = New System.Drawing.Point(10, 75)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(350, 110)
        Me.GroupControl1.TabIndex = 3
        Me.GroupControl1.Text = "GroupControl1"
        '
        'sbNL_Sync
        '
        Me.sbNL_Sync.Location = New System.Drawing.Point(5, 75)
        Me.sbNL_Sync.Name = "sbNL_Sync"
        Me.sbNL_Sync.Size = New System.Drawing.Size(130, 23)
        Me.sbNL_Sync.TabIndex = 3
        Me.sbNL_Sync.Text = "Stammdaten hochladen$"
        '
        'uccNL_Stammdaten
        '
        Me.uccNL_Stammdaten.Location = New System.Drawing.Point(5, 50)
        Me.uccNL_Stammdaten.Margin = New System.Windows.Forms.Padding(0)
        Me.uccNL_Stammdaten.Name = "uccNL_Stammdaten"
        Me.uccNL_Stammdaten.Size = New System.Drawing.Size(340, 20)
        Me.uccNL_Stammdaten.TabIndex = 2
        Me.uccNL_Stammdaten.ValueAlignRight = True
        Me.uccNL_Stammdaten.ValueCaption = "Holzart, Sorte, Güte, Stärkeklasse, Na, Ka$"
        '
        'uccNL_Vertrage
        '
        Me.uccNL_Vertrage.Location = New System.Drawing.Point(5, 30)
        Me.uccNL_Vertrage.Margin = New System.Windows.Forms.Padding(0)
        Me.uccNL_Vertrage.Name = "uccNL_Vertrage"
        Me.uccNL_Vertrage.Size = New System.Drawing.Size(340, 20)
        Me.uccNL_Vertrage.TabIndex = 1
        Me.uccNL_Vertrage.ValueAlignRight = True
        Me.uccNL_Vertrage.ValueCaption = "Verträge$"
        '
        'uccNL_Adressen
        '
        Me.uccNL_Adressen.Location = New System.Drawing.Point(5, 10)
        Me.uccNL_Adressen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccNL_Adressen.Name = "uccNL_Adressen"
        Me.uccNL_Adressen.Size = New System.Drawing.Size(340, 20)
        Me.uccNL_Adressen.TabIndex = 0
        Me.uccNL_Adressen.ValueAlignRight = True
        Me.uccNL_Adressen.ValueCaption = "Adressen$"
        '
        'ucnNL_WebFirmaID
        '
        Me.ucnNL_WebFirmaID.Location = New System.Drawing.Point(15, 50)
        Me.ucnNL_WebFirmaID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNL_WebFirmaID.Name = "ucnNL_WebFirmaID"
        Me.ucnNL_WebFirmaID.Size = New System.Drawing.Size(340, 20)
        Me.ucnNL_WebFirmaID.TabIndex = 2
        Me.ucnNL_WebFirmaID.ValueCaption = """WebFirma$"""
        '
        'uctNL_Psw
        '
        Me.uctNL_Psw.Location = New System.Drawing.Point(15, 30)
        Me.uctNL_Psw.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNL_Psw.Name = "uctNL_Psw"
        Me.uctNL_Psw.Size = New System.Drawing.Size(340, 20)
        Me.uctNL_Psw.TabIndex = 1
        Me.uctNL_Psw.ValueCaption = """Passwort$"""
        Me.uctNL_Psw.ValueMaxLenght = 20
        Me.uctNL_Psw.ValueSizeLong = True
        '
        'uctNL_Username
        '
        Me.uctNL_Username.Location = New System.Drawing.Point(15, 10)
        Me.uctNL_Username.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNL_Username.Name = "uctNL_Username"
        Me.uctNL_Username.Size = New System.Drawing.Size(340, 20)
        Me.uctNL_Username.TabIndex = 0
        Me.uctNL_Username.ValueCaption = "Benutzername$"
        Me.uctNL_Username.ValueMaxLenght = 50
        Me.uctNL_Username.ValueSizeLong = True
        '
        'xtpAppearance
        '
        Me.xtpAppearance.Controls.Add(Me.ucAppAussehen)
        Me.xtpAppearance.Name = "xtpAppearance"
        Me.xtpAppearance.Size = New System.Drawing.Size(779, 565)
        Me.xtpAppearance.Text = "Appearance$"
        '
        'ucAppAussehen
        '
        Me.ucAppAussehen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ucAppAussehen.Location = New System.Drawing.Point(4, 4)
        Me.ucAppAussehen.MinimumSize = New System.Drawing.Size(493, 309)
        Me.ucAppAussehen.Name = "ucAppAussehen"
        Me.ucAppAussehen.Size = New System.Drawing.Size(767, 551)
        Me.ucAppAussehen.TabIndex = 0
        '
        'xptEinstellugen
        '
        Me.xptEinstellugen.Controls.Add(Me.gcEinstellugen)
        Me.xptEinstellugen.Name = "xptEinstellugen"
        Me.xptEinstellugen.Size = New System.Drawing.Size(779, 565)
        Me.xptEinstellugen.Text = "Einstellungen$"
        '
        'gcEinstellugen
        '
        Me.gcEinstellugen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcEinstellugen.Controls.Add(Me.gcAutoRefreshData)
        Me.gcEinstellugen.Location = New System.Drawing.Point(5, 5)
        Me.gcEinstellugen.Name = "gcEinstellugen"
        Me.gcEinstellugen.ShowCaption = False
        Me.gcEinstellugen.Size = New System.Drawing.Size(770, 555)
        Me.gcEinstellugen.TabIndex = 0
        Me.gcEinstellugen.Text = "GroupControl2"
        '
        'gcAutoRefreshData
        '
        Me.gcAutoRefreshData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAutoRefreshData.Controls.Add(Me.lcAutoRefreshDataInterval)
        Me.gcAutoRefreshData.Controls.Add(Me.tseAutoRefreshDataInterval)
        Me.gcAutoRefreshData.Controls.Add(Me.uccAutoRefreshDataEnabled)
        Me.gcAutoRefreshData.Location = New System.Drawing.Point(10, 10)
        Me.gcAutoRefreshData.Name = "gcAutoRefreshData"
        Me.gcAutoRefreshData.Size = New System.Drawing.Size(755, 60)
        Me.gcAutoRefreshData.TabIndex = 14
        Me.gcAutoRefreshData.Text = "Auto Aktualisieren$"
        '
        'lcAutoRefreshDataInterval
        '
        Me.lcAutoRefreshDataInterval.Location = New System.Drawing.Point(195, 35)
        Me.lcAutoRefreshDataInterval.Name = "lcAutoRefreshDataInterval"
        Me.lcAutoRefreshDataInterval.Size = New System.Drawing.Size(44, 13)
        Me.lcAutoRefreshDataInterval.TabIndex = 3
        Me.lcAutoRefreshDataInterval.Text = "Interval$"
        '
        'tseAutoRefreshDataInterval
        '
        Me.tseAutoRefreshDataInterval.EditValue = System.TimeSpan.Parse("00:01:00")
        Me.tseAutoRefreshDataInterval.Location = New System.Drawing.Point(295, 30)
        Me.tseAutoRefreshDataInterval.Name = "tseAutoRefreshDataInterval"
        Me.tseAutoRefreshDataInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tseAutoRefreshDataInterval.Properties.MaskSettings.Set("mask", "mm:ss")
        Me.tseAutoRefreshDataInterval.Properties.MaxValue = New System.Nullable(Of System.TimeSpan)(System.TimeSpan.Parse("00:59:59"))
        Me.tseAutoRefreshDataInterval.Properties.MinValue = New System.Nullable(Of System.TimeSpan)(System.TimeSpan.Parse("00:01:00"))
        Me.tseAutoRefreshDataInterval.Properties.UseMaskAsDisplayFormat = True
        Me.tseAutoRefreshDataInterval.Size = New System.Drawing.Size(70, 20)
        Me.tseAutoRefreshDataInterval.TabIndex = 2
        '
        'uccAutoRefreshDataEnabled
        '
        Me.uccAutoRefreshDataEnabled.Location = New System.Drawing.Point(10, 30)
        Me.uccAutoRefreshDataEnabled.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAutoRefreshDataEnabled.Name = "uccAutoRefreshDataEnabled"
        Me.uccAutoRefreshDataEnabled.Size = New System.Drawing.Size(170, 20)
        Me.uccAutoRefreshDataEnabled.TabIndex = 0
        Me.uccAutoRefreshDataEnabled.ValueCaption = "aktivieren$"
        Me.uccAutoRefreshDataEnabled.ValueLongVisible = False
        '
        'bbiLogoAdd
        '
        Me.bbiLogoAdd.Caption = "Logo Add$"
        Me.bbiLogoAdd.Id = 17
        Me.bbiLogoAdd.ImageOptions.ImageKey = "loadimage"
        Me.bbiLogoAdd.ImageOptions.LargeImageKey = "loadimage"
        Me.bbiLogoAdd.Name = "bbiLogoAdd"
        '
        'bbiLogoDel
        '
        Me.bbiLogoDel.Caption = "Logo Del$"
        Me.bbiLogoDel.Id = 18
        Me.bbiLogoDel.ImageOptions.ImageKey = "snapdeletelist"
        Me.bbiLogoDel.ImageOptions.LargeImageKey = "snapdeletelist"
        Me.bbiLogoDel.Name = "bbiLogoDel"
        '
        'F_BenutzerN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(950, 749)
        Me.Controls.Add(Me.xtcBenutzer)
        Me.Controls.Add(Me.rcBenutzer)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_BenutzerN.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(950, 750)
        Me.Name = "F_BenutzerN"
        Me.Ribbon = Me.rcBenutzer
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Benutzer-Passworte$"
        CType(Me.rcBenutzer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcBenutzerDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcBenutzer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcBenutzer.ResumeLayout(False)
        Me.xtpBenutzer.ResumeLayout(False)
        CType(Me.gcLb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLb.ResumeLayout(False)
        CType(Me.clbcProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBenutzer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBenutzer.ResumeLayout(False)
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgAktDeakt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpRechte.ResumeLayout(False)
        CType(Me.gcModule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcModule.ResumeLayout(False)
        CType(Me.tlModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceUserTreeviewWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTv.ResumeLayout(False)
        CType(Me.tlACL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpTAPI.ResumeLayout(False)
        CType(Me.gcTAPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTAPI.ResumeLayout(False)
        Me.gcTAPI.PerformLayout()
        Me.xtpScheduler.ResumeLayout(False)
        CType(Me.gcScheduler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcScheduler.ResumeLayout(False)
        Me.gcScheduler.PerformLayout()
        CType(Me.rgSyncOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpEmailEinstelungen.ResumeLayout(False)
        CType(Me.gcEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEmail.ResumeLayout(False)
        CType(Me.gcMailVersandClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMailVersandClient.ResumeLayout(False)
        Me.xtpPfadangaben.ResumeLayout(False)
        CType(Me.gcPfad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPfad.ResumeLayout(False)
        CType(Me.gcVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcVertrag.ResumeLayout(False)
        CType(Me.gcStehStammdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcStehStammdaten.ResumeLayout(False)
        CType(Me.gcAutoExp_StehStammdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAutoExp_StehStammdaten.ResumeLayout(False)
        CType(Me.gcEldatSmart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEldatSmart.ResumeLayout(False)
        CType(Me.gcMobil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMobil.ResumeLayout(False)
        CType(Me.gcSteh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSteh.ResumeLayout(False)
        CType(Me.gcAutoImp_Steh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAutoImp_Steh.ResumeLayout(False)
        CType(Me.gcWinfortpro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWinfortpro.ResumeLayout(False)
        CType(Me.gcMobilNG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMobilNG.ResumeLayout(False)
        CType(Me.gcAutoImp_MobilNG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAutoImp_MobilNG.ResumeLayout(False)
        CType(Me.gcJALVEVIA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcJALVEVIA.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.gcELDAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcELDAT.ResumeLayout(False)
        Me.xtpBEVService.ResumeLayout(False)
        CType(Me.gcBEVService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBEVService.ResumeLayout(False)
        Me.xtpNetLogistik.ResumeLayout(False)
        CType(Me.gcNetlogistik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcNetlogistik.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.xtpAppearance.ResumeLayout(False)
        Me.xptEinstellugen.ResumeLayout(False)
        CType(Me.gcEinstellugen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEinstellugen.ResumeLayout(False)
        CType(Me.gcAutoRefreshData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAutoRefreshData.ResumeLayout(False)
        Me.gcAutoRefreshData.PerformLayout()
        CType(Me.tseAutoRefreshDataInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
