Partial Class view_menu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnanagrafica As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnprodotti As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnazienda As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndocumenti As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtanno As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tlslicenza As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ListinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LottiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipiDiPagamentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NsBancheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiciIvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnpagamenti As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblnotpag As System.Windows.Forms.Label
    Friend WithEvents MagazziniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecipientiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NomeclatoreMagazzinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AromiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroMovimentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnotazioneDocumentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsintrastat As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnmagazzino As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents GeneraleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiepilogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnfruttipendenti As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiepilogoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiacenzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LavorazioniToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlimb As System.Windows.Forms.ToolStripButton
    Friend WithEvents FrantoioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaricoOliveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MolituraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineaDiLavorazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolstripcontabilita As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents FatturatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedaneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
