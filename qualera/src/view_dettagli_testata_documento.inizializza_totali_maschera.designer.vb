Partial Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'E' possibile modificarla in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_testata_documento))
        Me.Label29.Size = New System.Drawing.Size(71, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "F4 Carica lotti"
        Me.txtsconto_fattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsconto_fattura.Location = New System.Drawing.Point(182, 41)
        Me.txtsconto_fattura.Name = "txtsconto_fattura"
        Me.txtsconto_fattura.Size = New System.Drawing.Size(79, 21)
        Me.txtsconto_fattura.TabIndex = 4
        Me.txtsconto_fattura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtsconto_fattura.Visible = False
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(3, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "F3 Carica articoli"
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(194, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "F1 Crea rigo/F5 rigo lotti/F6 rigo varianti"
        Me.chkevaso.AutoSize = True
        Me.chkevaso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkevaso.Location = New System.Drawing.Point(325, 3)
        Me.chkevaso.Name = "chkevaso"
        Me.chkevaso.Size = New System.Drawing.Size(71, 20)
        Me.chkevaso.TabIndex = 2
        Me.chkevaso.Text = "Evaso"
        Me.chkevaso.UseVisualStyleBackColor = True
        Me.chkpgm.AutoSize = True
        Me.chkpgm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpgm.Location = New System.Drawing.Point(3, 3)
        Me.chkpgm.Name = "chkpgm"
        Me.chkpgm.Size = New System.Drawing.Size(77, 20)
        Me.chkpgm.TabIndex = 1
        Me.chkpgm.Text = "Pagato"
        Me.chkpgm.UseVisualStyleBackColor = True
        Me.txttotacq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotacq.Location = New System.Drawing.Point(3, 3)
        Me.txttotacq.Name = "txttotacq"
        Me.txttotacq.ReadOnly = True
        Me.txttotacq.Size = New System.Drawing.Size(46, 21)
        Me.txttotacq.TabIndex = 24
        Me.txttotacq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txttotacq.Visible = False
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(817, 107)
        Me.Label52.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(43, 15)
        Me.Label52.TabIndex = 23
        Me.Label52.Text = "Utile%"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtutileperc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtutileperc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtutileperc.Location = New System.Drawing.Point(817, 137)
        Me.txtutileperc.Name = "txtutileperc"
        Me.txtutileperc.ReadOnly = True
        Me.txtutileperc.Size = New System.Drawing.Size(116, 21)
        Me.txtutileperc.TabIndex = 22
        Me.txtutileperc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TableLayoutPanel17.SetColumnSpan(Me.txtutile, 2)
        Me.txtutile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtutile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtutile.Location = New System.Drawing.Point(1044, 137)
        Me.txtutile.Name = "txtutile"
        Me.txtutile.ReadOnly = True
        Me.txtutile.Size = New System.Drawing.Size(160, 21)
        Me.txtutile.TabIndex = 21
        Me.txtutile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(1044, 107)
        Me.Label51.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(42, 15)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = "Utile€."
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txttotsc.Location = New System.Drawing.Point(-1, 21)
        Me.txttotsc.Name = "txttotsc"
        Me.txttotsc.Size = New System.Drawing.Size(50, 21)
        Me.txttotsc.TabIndex = 18
        Me.txttotsc.Visible = False
        Me.TableLayoutPanel17.SetColumnSpan(Me.txttotale_documento, 2)
        Me.txttotale_documento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotale_documento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotale_documento.Location = New System.Drawing.Point(1044, 77)
        Me.txttotale_documento.Name = "txttotale_documento"
        Me.txttotale_documento.ReadOnly = True
        Me.txttotale_documento.Size = New System.Drawing.Size(160, 21)
        Me.txttotale_documento.TabIndex = 12
        Me.txttotale_documento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(1044, 59)
        Me.Label48.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(36, 15)
        Me.Label48.TabIndex = 11
        Me.Label48.Text = "Netto"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txttotale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotale.Location = New System.Drawing.Point(1044, 29)
        Me.txttotale.Name = "txttotale"
        Me.txttotale.ReadOnly = True
        Me.txttotale.Size = New System.Drawing.Size(87, 21)
        Me.txttotale.TabIndex = 10
        Me.txttotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(1137, 6)
        Me.Label47.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 15)
        Me.Label47.TabIndex = 10
        Me.Label47.Text = "Sconto"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtabbuono.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtabbuono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtabbuono.Location = New System.Drawing.Point(1137, 29)
        Me.txtabbuono.Name = "txtabbuono"
        Me.txtabbuono.Size = New System.Drawing.Size(67, 21)
        Me.txtabbuono.TabIndex = 9
        Me.txtabbuono.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1044, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 15)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Totale"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(939, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 15)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Totale imposta"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txttotale_iva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotale_iva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotale_iva.Location = New System.Drawing.Point(939, 29)
        Me.txttotale_iva.Name = "txttotale_iva"
        Me.txttotale_iva.ReadOnly = True
        Me.txttotale_iva.Size = New System.Drawing.Size(99, 21)
        Me.txttotale_iva.TabIndex = 5
        Me.txttotale_iva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txttotimponibile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotimponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotimponibile.Location = New System.Drawing.Point(817, 29)
        Me.txttotimponibile.Name = "txttotimponibile"
        Me.txttotimponibile.ReadOnly = True
        Me.txttotimponibile.Size = New System.Drawing.Size(116, 21)
        Me.txttotimponibile.TabIndex = 2
        Me.txttotimponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(817, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Totale Imponibile"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel10.ColumnCount = 10
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.46429!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.82143!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.39286!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.07143!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.017858!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.285714!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.053571!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.892857!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.Controls.Add(Me.Button4, 9, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtlettera, 8, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txttipodoc, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label4, 8, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdtop, 6, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtnum, 7, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.LinkLabel2, 6, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label3, 7, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmblistamagazzini, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdatadocumento, 5, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.LinkLabel1, 5, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btnmag, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtanagrafica, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.cmblistino, 4, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 39)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 3
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(1207, 53)
        Me.TableLayoutPanel10.TabIndex = 51
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(1161, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(42, 28)
        Me.Button4.TabIndex = 56
        Me.Button4.UseVisualStyleBackColor = True
        Me.btnmag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnmag.Image = CType(resources.GetObject("btnmag.Image"), System.Drawing.Image)
        Me.btnmag.Location = New System.Drawing.Point(331, 23)
        Me.btnmag.Name = "btnmag"
        Me.btnmag.Size = New System.Drawing.Size(31, 28)
        Me.btnmag.TabIndex = 53
        Me.btnmag.UseVisualStyleBackColor = True
        Me.TableLayoutPanel17.ColumnCount = 7
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 322.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 234.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 258.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.04326!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.71756!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.66412!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.32061!))
        Me.TableLayoutPanel17.Controls.Add(Me.Label77, 0, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label52, 3, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.chkpgm, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.chkdi, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label6, 3, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.txttotimponibile, 3, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.txttotale, 5, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label8, 4, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.txttotale_iva, 4, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label9, 5, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label47, 6, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.txtabbuono, 6, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.txtutile, 5, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.Label51, 5, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.txtutileperc, 3, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.Label48, 5, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.txttotale_documento, 5, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.chkevaso, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.txtallegato, 0, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.btnallegtaodoc, 2, 6)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(0, 532)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 7
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(1207, 198)
        Me.TableLayoutPanel17.TabIndex = 52
        Me.Label77.AutoSize = True
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label77.Location = New System.Drawing.Point(3, 148)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(316, 13)
        Me.Label77.TabIndex = 55
        Me.Label77.Text = "Allegato"
        Me.TableLayoutPanel17.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 29)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel17.SetRowSpan(Me.Panel1, 4)
        Me.Panel1.Size = New System.Drawing.Size(808, 102)
        Me.Panel1.TabIndex = 53
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 69)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 13)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "F7 Carica sottoimballo"
        Me.Panel2.Controls.Add(Me.txttotsc)
        Me.Panel2.Controls.Add(Me.txtutilelist)
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.chkscimp)
        Me.Panel2.Controls.Add(Me.txtsconto_fattura)
        Me.Panel2.Controls.Add(Me.txttotacq)
        Me.Panel2.Controls.Add(Me.totacqlistino)
        Me.Panel2.Controls.Add(Me.txtutileperclist)
        Me.Panel2.Location = New System.Drawing.Point(740, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(38, 69)
        Me.Panel2.TabIndex = 53
        Me.TableLayoutPanel17.SetColumnSpan(Me.txtallegato, 2)
        Me.txtallegato.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtallegato.Location = New System.Drawing.Point(3, 167)
        Me.txtallegato.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtallegato.Name = "txtallegato"
        Me.txtallegato.ReadOnly = True
        Me.txtallegato.Size = New System.Drawing.Size(550, 21)
        Me.txtallegato.TabIndex = 56
        Me.btnallegtaodoc.Image = My.Resources.Resources._16bin
        Me.btnallegtaodoc.Location = New System.Drawing.Point(559, 164)
        Me.btnallegtaodoc.Name = "btnallegtaodoc"
        Me.btnallegtaodoc.Size = New System.Drawing.Size(36, 31)
        Me.btnallegtaodoc.TabIndex = 57
        Me.btnallegtaodoc.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1207, 730)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel10)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.TableLayoutPanel17)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_dettagli_testata_documento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DrateZo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip2.ResumeLayout(false)
        Me.ToolStrip2.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.Panel5.ResumeLayout(false)
        Me.Panel5.PerformLayout
        Me.TabPage2.ResumeLayout(false)
        Me.TableLayoutPanel11.ResumeLayout(false)
        Me.TableLayoutPanel11.PerformLayout
        Me.TableLayoutPanel8.ResumeLayout(false)
        Me.TableLayoutPanel20.ResumeLayout(false)
        Me.TableLayoutPanel20.PerformLayout
        Me.TableLayoutPanel24.ResumeLayout(false)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.TableLayoutPanel7.ResumeLayout(false)
        Me.TableLayoutPanel7.PerformLayout
        Me.TableLayoutPanel6.ResumeLayout(false)
        Me.TableLayoutPanel6.PerformLayout
        Me.TableLayoutPanel4.ResumeLayout(false)
        Me.TableLayoutPanel3.ResumeLayout(false)
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel5.ResumeLayout(false)
        Me.TableLayoutPanel9.ResumeLayout(false)
        Me.TableLayoutPanel9.PerformLayout
        Me.TabPage3.ResumeLayout(false)
        Me.TableLayoutPanel13.ResumeLayout(false)
        Me.TableLayoutPanel13.PerformLayout
        Me.ToolStrip3.ResumeLayout(false)
        Me.ToolStrip3.PerformLayout
        CType(Me.dtgridpag,System.ComponentModel.ISupportInitialize).EndInit
        Me.TableLayoutPanel12.ResumeLayout(false)
        Me.TableLayoutPanel12.PerformLayout
        Me.TabPage4.ResumeLayout(false)
        Me.TableLayoutPanel15.ResumeLayout(false)
        Me.TableLayoutPanel15.PerformLayout
        Me.TableLayoutPanel18.ResumeLayout(false)
        Me.TableLayoutPanel18.PerformLayout
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.TableLayoutPanel14.ResumeLayout(false)
        Me.TableLayoutPanel14.PerformLayout
        Me.TableLayoutPanel22.ResumeLayout(false)
        Me.TableLayoutPanel22.PerformLayout
        Me.TabPage5.ResumeLayout(false)
        Me.TabPage5.PerformLayout
        Me.TableLayoutPanel16.ResumeLayout(false)
        Me.TableLayoutPanel16.PerformLayout
        Me.TableLayoutPanel23.ResumeLayout(false)
        Me.TableLayoutPanel23.PerformLayout
        Me.TabPage6.ResumeLayout(false)
        CType(Me.datagridarticolimancanti,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel7.ResumeLayout(false)
        Me.TabPage7.ResumeLayout(false)
        Me.TabPage7.PerformLayout
        CType(Me.dtgridddt,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage8.ResumeLayout(false)
        Me.TableLayoutPanel19.ResumeLayout(false)
        Me.TableLayoutPanel19.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.TableLayoutPanel21.ResumeLayout(false)
        Me.TableLayoutPanel21.PerformLayout
        Me.TabPage9.ResumeLayout(false)
        Me.TabPage9.PerformLayout
        Me.TabPage10.ResumeLayout(false)
        Me.TabPage10.PerformLayout
        Me.TabPage11.ResumeLayout(false)
        Me.TabPage11.PerformLayout
        Me.TableLayoutPanel10.ResumeLayout(false)
        Me.TableLayoutPanel10.PerformLayout
        Me.TableLayoutPanel17.ResumeLayout(false)
        Me.TableLayoutPanel17.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
