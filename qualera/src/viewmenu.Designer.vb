<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewmenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewmenu))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SoggettiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndirizziAggiuntiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FondiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TargheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ArticoliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpportunitàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImballiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SottoimballiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RecipientiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.LottiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TipoDocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FatturePassiveSDIToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DowloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessoAlPortaleSdiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton7 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NomeclatoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestaUTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton4, Me.ToolStripDropDownButton3, Me.ToolStripDropDownButton5, Me.ToolStripDropDownButton6, Me.ToolStripDropDownButton7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(887, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoggettiToolStripMenuItem, Me.IndirizziAggiuntiviToolStripMenuItem, Me.ContattiToolStripMenuItem, Me.FondiToolStripMenuItem, Me.TargheToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(112, 22)
        Me.ToolStripDropDownButton1.Text = "Gestione soggetti"
        '
        'SoggettiToolStripMenuItem
        '
        Me.SoggettiToolStripMenuItem.Image = My.Resources.Resources.soggetti16
        Me.SoggettiToolStripMenuItem.Name = "SoggettiToolStripMenuItem"
        Me.SoggettiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SoggettiToolStripMenuItem.Text = "Soggetti"
        '
        'IndirizziAggiuntiviToolStripMenuItem
        '
        Me.IndirizziAggiuntiviToolStripMenuItem.Image = My.Resources.Resources.indaggint
        Me.IndirizziAggiuntiviToolStripMenuItem.Name = "IndirizziAggiuntiviToolStripMenuItem"
        Me.IndirizziAggiuntiviToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IndirizziAggiuntiviToolStripMenuItem.Text = "Indirizzi aggiuntivi"
        '
        'ContattiToolStripMenuItem
        '
        Me.ContattiToolStripMenuItem.Image = My.Resources.Resources.contatti1
        Me.ContattiToolStripMenuItem.Name = "ContattiToolStripMenuItem"
        Me.ContattiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ContattiToolStripMenuItem.Text = "Contatti"
        '
        'FondiToolStripMenuItem
        '
        Me.FondiToolStripMenuItem.Image = My.Resources.Resources.farm
        Me.FondiToolStripMenuItem.Name = "FondiToolStripMenuItem"
        Me.FondiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FondiToolStripMenuItem.Text = "Fondi agricoli"
        '
        'TargheToolStripMenuItem
        '
        Me.TargheToolStripMenuItem.Image = My.Resources.Resources.targhemzzi
        Me.TargheToolStripMenuItem.Name = "TargheToolStripMenuItem"
        Me.TargheToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TargheToolStripMenuItem.Text = "Targhe mezzi"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArticoliToolStripMenuItem, Me.OpportunitàToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripDropDownButton2.Text = "Gestione articoli"
        '
        'ArticoliToolStripMenuItem
        '
        Me.ArticoliToolStripMenuItem.Image = My.Resources.Resources.articoli16
        Me.ArticoliToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ArticoliToolStripMenuItem.Name = "ArticoliToolStripMenuItem"
        Me.ArticoliToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ArticoliToolStripMenuItem.Text = "Articoli"
        '
        'OpportunitàToolStripMenuItem
        '
        Me.OpportunitàToolStripMenuItem.Image = My.Resources.Resources.offerta16
        Me.OpportunitàToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpportunitàToolStripMenuItem.Name = "OpportunitàToolStripMenuItem"
        Me.OpportunitàToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.OpportunitàToolStripMenuItem.Text = "Opportunità"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImballiToolStripMenuItem1, Me.SottoimballiToolStripMenuItem1})
        Me.ToolStripDropDownButton4.Image = CType(resources.GetObject("ToolStripDropDownButton4.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripDropDownButton4.Text = "Gestione imballaggi"
        '
        'ImballiToolStripMenuItem1
        '
        Me.ImballiToolStripMenuItem1.Image = My.Resources.Resources.imballo16
        Me.ImballiToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImballiToolStripMenuItem1.Name = "ImballiToolStripMenuItem1"
        Me.ImballiToolStripMenuItem1.Size = New System.Drawing.Size(138, 22)
        Me.ImballiToolStripMenuItem1.Text = "Imballi"
        '
        'SottoimballiToolStripMenuItem1
        '
        Me.SottoimballiToolStripMenuItem1.Image = My.Resources.Resources.sottoimballo16
        Me.SottoimballiToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SottoimballiToolStripMenuItem1.Name = "SottoimballiToolStripMenuItem1"
        Me.SottoimballiToolStripMenuItem1.Size = New System.Drawing.Size(138, 22)
        Me.SottoimballiToolStripMenuItem1.Text = "Sottoimballi"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecipientiToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripDropDownButton3.Text = "Gestione recipienti"
        '
        'RecipientiToolStripMenuItem
        '
        Me.RecipientiToolStripMenuItem.Image = My.Resources.Resources.contenitore16
        Me.RecipientiToolStripMenuItem.Name = "RecipientiToolStripMenuItem"
        Me.RecipientiToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.RecipientiToolStripMenuItem.Text = "Recipienti"
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LottiToolStripMenuItem})
        Me.ToolStripDropDownButton5.Image = CType(resources.GetObject("ToolStripDropDownButton5.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripDropDownButton5.Text = "Gestione lotti"
        '
        'LottiToolStripMenuItem
        '
        Me.LottiToolStripMenuItem.Image = My.Resources.Resources.lotto16
        Me.LottiToolStripMenuItem.Name = "LottiToolStripMenuItem"
        Me.LottiToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.LottiToolStripMenuItem.Text = "Lotti"
        '
        'ToolStripDropDownButton6
        '
        Me.ToolStripDropDownButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TipoDocumentiToolStripMenuItem, Me.DocumentiToolStripMenuItem, Me.FatturePassiveSDIToolStripMenuItem1, Me.TestaUTToolStripMenuItem})
        Me.ToolStripDropDownButton6.Image = CType(resources.GetObject("ToolStripDropDownButton6.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton6.Name = "ToolStripDropDownButton6"
        Me.ToolStripDropDownButton6.Size = New System.Drawing.Size(127, 22)
        Me.ToolStripDropDownButton6.Text = "Gestione documenti"
        '
        'TipoDocumentiToolStripMenuItem
        '
        Me.TipoDocumentiToolStripMenuItem.Image = My.Resources.Resources.tipodoc16
        Me.TipoDocumentiToolStripMenuItem.Name = "TipoDocumentiToolStripMenuItem"
        Me.TipoDocumentiToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TipoDocumentiToolStripMenuItem.Text = "Tipo documenti"
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DocumentiToolStripMenuItem.Text = "Documenti"
        '
        'FatturePassiveSDIToolStripMenuItem1
        '
        Me.FatturePassiveSDIToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DowloadToolStripMenuItem, Me.GestioneToolStripMenuItem, Me.AccessoAlPortaleSdiToolStripMenuItem})
        Me.FatturePassiveSDIToolStripMenuItem1.Name = "FatturePassiveSDIToolStripMenuItem1"
        Me.FatturePassiveSDIToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.FatturePassiveSDIToolStripMenuItem1.Text = "Fatture passive SDI"
        '
        'DowloadToolStripMenuItem
        '
        Me.DowloadToolStripMenuItem.Name = "DowloadToolStripMenuItem"
        Me.DowloadToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DowloadToolStripMenuItem.Text = "Dowload"
        '
        'GestioneToolStripMenuItem
        '
        Me.GestioneToolStripMenuItem.Name = "GestioneToolStripMenuItem"
        Me.GestioneToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GestioneToolStripMenuItem.Text = "Gestione"
        '
        'AccessoAlPortaleSdiToolStripMenuItem
        '
        Me.AccessoAlPortaleSdiToolStripMenuItem.Name = "AccessoAlPortaleSdiToolStripMenuItem"
        Me.AccessoAlPortaleSdiToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AccessoAlPortaleSdiToolStripMenuItem.Text = "Accesso al portale Sdi"
        '
        'ToolStripDropDownButton7
        '
        Me.ToolStripDropDownButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NomeclatoreToolStripMenuItem})
        Me.ToolStripDropDownButton7.Image = CType(resources.GetObject("ToolStripDropDownButton7.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton7.Name = "ToolStripDropDownButton7"
        Me.ToolStripDropDownButton7.Size = New System.Drawing.Size(126, 22)
        Me.ToolStripDropDownButton7.Text = "Gestione magazzino"
        '
        'NomeclatoreToolStripMenuItem
        '
        Me.NomeclatoreToolStripMenuItem.Name = "NomeclatoreToolStripMenuItem"
        Me.NomeclatoreToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.NomeclatoreToolStripMenuItem.Text = "Nomeclatore"
        '
        'TestaUTToolStripMenuItem
        '
        Me.TestaUTToolStripMenuItem.Name = "TestaUTToolStripMenuItem"
        Me.TestaUTToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TestaUTToolStripMenuItem.Text = "TestaUT"
        '
        'viewmenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 408)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "viewmenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DrateZo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SoggettiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContattiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FondiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TargheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndirizziAggiuntiviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ArticoliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RecipientiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImballiToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SottoimballiToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents LottiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton6 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TipoDocumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton7 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NomeclatoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpportunitàToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FatturePassiveSDIToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DowloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessoAlPortaleSdiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestaUTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
