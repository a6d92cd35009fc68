<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_anagrafica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_anagrafica))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rbtecnici = New System.Windows.Forms.RadioButton()
        Me.chkric = New System.Windows.Forms.CheckBox()
        Me.chkft = New System.Windows.Forms.CheckBox()
        Me.chkautoft = New System.Windows.Forms.CheckBox()
        Me.rbdaexsp = New System.Windows.Forms.RadioButton()
        Me.rbdavalidare = New System.Windows.Forms.RadioButton()
        Me.rbtrasportatori = New System.Windows.Forms.RadioButton()
        Me.rbentrambi = New System.Windows.Forms.RadioButton()
        Me.rbfornitori = New System.Windows.Forms.RadioButton()
        Me.rbcliente = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbcf = New System.Windows.Forms.RadioButton()
        Me.rbpiva = New System.Windows.Forms.RadioButton()
        Me.rbcodice = New System.Windows.Forms.RadioButton()
        Me.rbdenominazione = New System.Windows.Forms.RadioButton()
        Me.rbcitta = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbinizia = New System.Windows.Forms.RadioButton()
        Me.rbfiniscono = New System.Windows.Forms.RadioButton()
        Me.rbcontengono = New System.Windows.Forms.RadioButton()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlstrovati = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsntrovati = New System.Windows.Forms.ToolStripLabel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SituazionePedaneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssociaTargheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.citta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.piva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plaf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Evaso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.disp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.statodt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idnaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codprov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codcom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.e = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.expcf = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtcerca)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1106, 104)
        Me.Panel1.TabIndex = 17
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rbtecnici)
        Me.Panel4.Controls.Add(Me.chkric)
        Me.Panel4.Controls.Add(Me.chkft)
        Me.Panel4.Controls.Add(Me.chkautoft)
        Me.Panel4.Controls.Add(Me.rbdaexsp)
        Me.Panel4.Controls.Add(Me.rbdavalidare)
        Me.Panel4.Controls.Add(Me.rbtrasportatori)
        Me.Panel4.Controls.Add(Me.rbentrambi)
        Me.Panel4.Controls.Add(Me.rbfornitori)
        Me.Panel4.Controls.Add(Me.rbcliente)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(332, 104)
        Me.Panel4.TabIndex = 11
        '
        'rbtecnici
        '
        Me.rbtecnici.AutoSize = True
        Me.rbtecnici.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtecnici.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbtecnici.Location = New System.Drawing.Point(14, 79)
        Me.rbtecnici.Name = "rbtecnici"
        Me.rbtecnici.Size = New System.Drawing.Size(55, 19)
        Me.rbtecnici.TabIndex = 19
        Me.rbtecnici.TabStop = True
        Me.rbtecnici.Text = "Tecnici"
        Me.rbtecnici.UseVisualStyleBackColor = True
        '
        'chkric
        '
        Me.chkric.AutoSize = True
        Me.chkric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkric.Location = New System.Drawing.Point(187, 66)
        Me.chkric.Name = "chkric"
        Me.chkric.Size = New System.Drawing.Size(69, 17)
        Me.chkric.TabIndex = 18
        Me.chkric.Text = "Ricevuta"
        Me.chkric.UseVisualStyleBackColor = True
        '
        'chkft
        '
        Me.chkft.AutoSize = True
        Me.chkft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkft.Location = New System.Drawing.Point(187, 37)
        Me.chkft.Name = "chkft"
        Me.chkft.Size = New System.Drawing.Size(80, 17)
        Me.chkft.TabIndex = 17
        Me.chkft.Text = "Em. Fattura"
        Me.chkft.UseVisualStyleBackColor = True
        '
        'chkautoft
        '
        Me.chkautoft.AutoSize = True
        Me.chkautoft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkautoft.Location = New System.Drawing.Point(187, 9)
        Me.chkautoft.Name = "chkautoft"
        Me.chkautoft.Size = New System.Drawing.Size(78, 17)
        Me.chkautoft.TabIndex = 16
        Me.chkautoft.Text = "Autofattura"
        Me.chkautoft.UseVisualStyleBackColor = True
        '
        'rbdaexsp
        '
        Me.rbdaexsp.AutoSize = True
        Me.rbdaexsp.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbdaexsp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbdaexsp.Location = New System.Drawing.Point(82, 27)
        Me.rbdaexsp.Name = "rbdaexsp"
        Me.rbdaexsp.Size = New System.Drawing.Size(77, 19)
        Me.rbdaexsp.TabIndex = 15
        Me.rbdaexsp.TabStop = True
        Me.rbdaexsp.Text = "Da esportare"
        Me.rbdaexsp.UseVisualStyleBackColor = True
        '
        'rbdavalidare
        '
        Me.rbdavalidare.AutoSize = True
        Me.rbdavalidare.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbdavalidare.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbdavalidare.Location = New System.Drawing.Point(82, 52)
        Me.rbdavalidare.Name = "rbdavalidare"
        Me.rbdavalidare.Size = New System.Drawing.Size(84, 19)
        Me.rbdavalidare.TabIndex = 14
        Me.rbdavalidare.TabStop = True
        Me.rbdavalidare.Text = "Da completare"
        Me.rbdavalidare.UseVisualStyleBackColor = True
        '
        'rbtrasportatori
        '
        Me.rbtrasportatori.AutoSize = True
        Me.rbtrasportatori.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtrasportatori.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbtrasportatori.Location = New System.Drawing.Point(14, 52)
        Me.rbtrasportatori.Name = "rbtrasportatori"
        Me.rbtrasportatori.Size = New System.Drawing.Size(62, 19)
        Me.rbtrasportatori.TabIndex = 13
        Me.rbtrasportatori.TabStop = True
        Me.rbtrasportatori.Text = "Trasport."
        Me.rbtrasportatori.UseVisualStyleBackColor = True
        '
        'rbentrambi
        '
        Me.rbentrambi.AutoSize = True
        Me.rbentrambi.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbentrambi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbentrambi.Location = New System.Drawing.Point(82, 3)
        Me.rbentrambi.Name = "rbentrambi"
        Me.rbentrambi.Size = New System.Drawing.Size(42, 19)
        Me.rbentrambi.TabIndex = 12
        Me.rbentrambi.TabStop = True
        Me.rbentrambi.Text = "Tutti"
        Me.rbentrambi.UseVisualStyleBackColor = True
        '
        'rbfornitori
        '
        Me.rbfornitori.AutoSize = True
        Me.rbfornitori.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfornitori.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbfornitori.Location = New System.Drawing.Point(14, 27)
        Me.rbfornitori.Name = "rbfornitori"
        Me.rbfornitori.Size = New System.Drawing.Size(58, 19)
        Me.rbfornitori.TabIndex = 11
        Me.rbfornitori.TabStop = True
        Me.rbfornitori.Text = "Fornitori"
        Me.rbfornitori.UseVisualStyleBackColor = True
        '
        'rbcliente
        '
        Me.rbcliente.AutoSize = True
        Me.rbcliente.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcliente.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbcliente.Location = New System.Drawing.Point(14, 3)
        Me.rbcliente.Name = "rbcliente"
        Me.rbcliente.Size = New System.Drawing.Size(50, 19)
        Me.rbcliente.TabIndex = 10
        Me.rbcliente.TabStop = True
        Me.rbcliente.Text = "Clienti"
        Me.rbcliente.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel3.Controls.Add(Me.rbcf)
        Me.Panel3.Controls.Add(Me.rbpiva)
        Me.Panel3.Controls.Add(Me.rbcodice)
        Me.Panel3.Controls.Add(Me.rbdenominazione)
        Me.Panel3.Controls.Add(Me.rbcitta)
        Me.Panel3.Location = New System.Drawing.Point(338, 55)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(405, 41)
        Me.Panel3.TabIndex = 9
        '
        'rbcf
        '
        Me.rbcf.AutoSize = True
        Me.rbcf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcf.Location = New System.Drawing.Point(348, 10)
        Me.rbcf.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcf.Name = "rbcf"
        Me.rbcf.Size = New System.Drawing.Size(44, 17)
        Me.rbcf.TabIndex = 6
        Me.rbcf.TabStop = True
        Me.rbcf.Text = "C.F."
        Me.rbcf.UseVisualStyleBackColor = True
        '
        'rbpiva
        '
        Me.rbpiva.AutoSize = True
        Me.rbpiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbpiva.Location = New System.Drawing.Point(277, 10)
        Me.rbpiva.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbpiva.Name = "rbpiva"
        Me.rbpiva.Size = New System.Drawing.Size(50, 17)
        Me.rbpiva.TabIndex = 5
        Me.rbpiva.TabStop = True
        Me.rbpiva.Text = "P.Iva"
        Me.rbpiva.UseVisualStyleBackColor = True
        '
        'rbcodice
        '
        Me.rbcodice.AutoSize = True
        Me.rbcodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcodice.Location = New System.Drawing.Point(3, 10)
        Me.rbcodice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcodice.Name = "rbcodice"
        Me.rbcodice.Size = New System.Drawing.Size(57, 17)
        Me.rbcodice.TabIndex = 2
        Me.rbcodice.TabStop = True
        Me.rbcodice.Text = "Codice"
        Me.rbcodice.UseVisualStyleBackColor = True
        '
        'rbdenominazione
        '
        Me.rbdenominazione.AutoSize = True
        Me.rbdenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbdenominazione.Location = New System.Drawing.Point(86, 10)
        Me.rbdenominazione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbdenominazione.Name = "rbdenominazione"
        Me.rbdenominazione.Size = New System.Drawing.Size(98, 17)
        Me.rbdenominazione.TabIndex = 3
        Me.rbdenominazione.TabStop = True
        Me.rbdenominazione.Text = "Denominazione"
        Me.rbdenominazione.UseVisualStyleBackColor = True
        '
        'rbcitta
        '
        Me.rbcitta.AutoSize = True
        Me.rbcitta.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcitta.Location = New System.Drawing.Point(210, 10)
        Me.rbcitta.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcitta.Name = "rbcitta"
        Me.rbcitta.Size = New System.Drawing.Size(46, 17)
        Me.rbcitta.TabIndex = 4
        Me.rbcitta.TabStop = True
        Me.rbcitta.Text = "Città"
        Me.rbcitta.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.Controls.Add(Me.rbinizia)
        Me.Panel2.Controls.Add(Me.rbfiniscono)
        Me.Panel2.Controls.Add(Me.rbcontengono)
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(746, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(348, 68)
        Me.Panel2.TabIndex = 8
        '
        'rbinizia
        '
        Me.rbinizia.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbinizia.Location = New System.Drawing.Point(3, 3)
        Me.rbinizia.Name = "rbinizia"
        Me.rbinizia.Size = New System.Drawing.Size(201, 20)
        Me.rbinizia.TabIndex = 5
        Me.rbinizia.Text = "Voci che iniziano ...."
        Me.rbinizia.UseVisualStyleBackColor = True
        '
        'rbfiniscono
        '
        Me.rbfiniscono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfiniscono.Location = New System.Drawing.Point(3, 44)
        Me.rbfiniscono.Name = "rbfiniscono"
        Me.rbfiniscono.Size = New System.Drawing.Size(224, 20)
        Me.rbfiniscono.TabIndex = 7
        Me.rbfiniscono.Text = "Voci che finiscono ,,,,,"
        Me.rbfiniscono.UseVisualStyleBackColor = True
        '
        'rbcontengono
        '
        Me.rbcontengono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcontengono.Location = New System.Drawing.Point(3, 24)
        Me.rbcontengono.Name = "rbcontengono"
        Me.rbcontengono.Size = New System.Drawing.Size(224, 20)
        Me.rbcontengono.TabIndex = 6
        Me.rbcontengono.Text = "Voci che contengono ...."
        Me.rbcontengono.UseVisualStyleBackColor = True
        '
        'txtcerca
        '
        Me.txtcerca.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtcerca.Location = New System.Drawing.Point(406, 29)
        Me.txtcerca.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(268, 21)
        Me.txtcerca.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(316, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 39)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cerca"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlstrovati
        '
        Me.tlstrovati.Name = "tlstrovati"
        Me.tlstrovati.Size = New System.Drawing.Size(73, 22)
        Me.tlstrovati.Text = "Voci Trovate"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstrovati, Me.tlsntrovati})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 626)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1106, 25)
        Me.ToolStrip2.TabIndex = 19
        Me.ToolStrip2.Text = "ToolStrip1"
        Me.ToolStrip2.Visible = False
        '
        'tlsntrovati
        '
        Me.tlsntrovati.Name = "tlsntrovati"
        Me.tlsntrovati.Size = New System.Drawing.Size(13, 22)
        Me.tlsntrovati.Text = "0"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 104)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1106, 61)
        Me.Panel5.TabIndex = 20
        Me.Panel5.Visible = False
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Image = My.Resources.Resources.expt
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(958, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 61)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Esporta Sian"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SituazionePedaneToolStripMenuItem, Me.AssociaTargheToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 48)
        '
        'SituazionePedaneToolStripMenuItem
        '
        Me.SituazionePedaneToolStripMenuItem.Name = "SituazionePedaneToolStripMenuItem"
        Me.SituazionePedaneToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SituazionePedaneToolStripMenuItem.Text = "Situazione pedane"
        '
        'AssociaTargheToolStripMenuItem
        '
        Me.AssociaTargheToolStripMenuItem.Name = "AssociaTargheToolStripMenuItem"
        Me.AssociaTargheToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AssociaTargheToolStripMenuItem.Text = "Targhe mezzi"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 596)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1106, 55)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.print
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(99, 52)
        Me.ToolStripButton1.Text = "Stampa"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.dipendenti
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(116, 52)
        Me.ToolStripButton2.Text = "Anagrafica"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.elimina
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton3.Text = "Elimina"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.denominazione, Me.ind, Me.citta, Me.piva, Me.cf, Me.plaf, Me.Evaso, Me.disp, Me.statodt, Me.Exp, Me.idnaz, Me.codprov, Me.codcom, Me.e, Me.cu, Me.expcf})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 165)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(1106, 431)
        Me.dtgrid.TabIndex = 18
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "Codice"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.FillWeight = 150.0!
        Me.denominazione.HeaderText = "Denominazione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'ind
        '
        Me.ind.FillWeight = 130.0!
        Me.ind.HeaderText = "Indirizzo"
        Me.ind.Name = "ind"
        Me.ind.ReadOnly = True
        '
        'citta
        '
        Me.citta.FillWeight = 110.0!
        Me.citta.HeaderText = "Città"
        Me.citta.Name = "citta"
        Me.citta.ReadOnly = True
        '
        'piva
        '
        Me.piva.FillWeight = 70.0!
        Me.piva.HeaderText = "P. Iva"
        Me.piva.Name = "piva"
        Me.piva.ReadOnly = True
        '
        'cf
        '
        Me.cf.FillWeight = 80.0!
        Me.cf.HeaderText = "Cod. fisc."
        Me.cf.Name = "cf"
        Me.cf.ReadOnly = True
        '
        'plaf
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.plaf.DefaultCellStyle = DataGridViewCellStyle2
        Me.plaf.FillWeight = 50.0!
        Me.plaf.HeaderText = "Plafon"
        Me.plaf.Name = "plaf"
        Me.plaf.ReadOnly = True
        Me.plaf.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.plaf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Evaso
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.Evaso.DefaultCellStyle = DataGridViewCellStyle3
        Me.Evaso.FillWeight = 50.0!
        Me.Evaso.HeaderText = "Evaso"
        Me.Evaso.Name = "Evaso"
        Me.Evaso.ReadOnly = True
        '
        'disp
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.disp.DefaultCellStyle = DataGridViewCellStyle4
        Me.disp.FillWeight = 50.0!
        Me.disp.HeaderText = "Dispo."
        Me.disp.Name = "disp"
        Me.disp.ReadOnly = True
        '
        'statodt
        '
        Me.statodt.FillWeight = 30.0!
        Me.statodt.HeaderText = "Stato"
        Me.statodt.Name = "statodt"
        Me.statodt.ReadOnly = True
        '
        'Exp
        '
        Me.Exp.FillWeight = 30.0!
        Me.Exp.HeaderText = "Exp."
        Me.Exp.Name = "Exp"
        '
        'idnaz
        '
        Me.idnaz.HeaderText = "idnaz"
        Me.idnaz.Name = "idnaz"
        Me.idnaz.Visible = False
        '
        'codprov
        '
        Me.codprov.HeaderText = "codprov"
        Me.codprov.Name = "codprov"
        Me.codprov.Visible = False
        '
        'codcom
        '
        Me.codcom.HeaderText = "codcom"
        Me.codcom.Name = "codcom"
        Me.codcom.Visible = False
        '
        'e
        '
        Me.e.FillWeight = 20.0!
        Me.e.HeaderText = ""
        Me.e.Name = "e"
        Me.e.Visible = False
        '
        'cu
        '
        Me.cu.FillWeight = 70.0!
        Me.cu.HeaderText = "C.U."
        Me.cu.Name = "cu"
        '
        'expcf
        '
        Me.expcf.FillWeight = 30.0!
        Me.expcf.HeaderText = "Cod.Fisc"
        Me.expcf.Name = "expcf"
        Me.expcf.Visible = False
        '
        'view_lista_anagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1106, 651)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_lista_anagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco anagrafica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbcodice As System.Windows.Forms.RadioButton
    Friend WithEvents rbdenominazione As System.Windows.Forms.RadioButton
    Friend WithEvents rbcitta As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbinizia As System.Windows.Forms.RadioButton
    Friend WithEvents rbfiniscono As System.Windows.Forms.RadioButton
    Friend WithEvents rbcontengono As System.Windows.Forms.RadioButton
    Friend WithEvents txtcerca As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlstrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsntrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rbentrambi As System.Windows.Forms.RadioButton
    Friend WithEvents rbfornitori As System.Windows.Forms.RadioButton
    Friend WithEvents rbcliente As System.Windows.Forms.RadioButton
    Friend WithEvents rbtrasportatori As System.Windows.Forms.RadioButton
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents rbcf As System.Windows.Forms.RadioButton
    Friend WithEvents rbpiva As System.Windows.Forms.RadioButton
    Friend WithEvents rbdavalidare As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rbdaexsp As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SituazionePedaneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkft As System.Windows.Forms.CheckBox
    Friend WithEvents chkautoft As System.Windows.Forms.CheckBox
    Friend WithEvents chkric As System.Windows.Forms.CheckBox
    Friend WithEvents AssociaTargheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents citta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents piva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents plaf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Evaso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents disp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents statodt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Exp As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idnaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codprov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codcom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents e As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents expcf As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbtecnici As System.Windows.Forms.RadioButton
End Class
