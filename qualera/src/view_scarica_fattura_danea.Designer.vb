<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_scarica_fattura_danea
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_scarica_fattura_danea))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.cmbnomeclatore = New System.Windows.Forms.TextBox()
        Me.btncercanom = New System.Windows.Forms.Button()
        Me.btnaggnomeclatore = New System.Windows.Forms.Button()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.btnaggmag = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.btncercaanag = New System.Windows.Forms.Button()
        Me.txtdatadoc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtndoc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcodsogg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnsalva = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idlotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.cerca
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(562, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 55)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Carica"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.cmbnomeclatore)
        Me.Panel1.Controls.Add(Me.btncercanom)
        Me.Panel1.Controls.Add(Me.btnaggnomeclatore)
        Me.Panel1.Controls.Add(Me.cmbmagazzino)
        Me.Panel1.Controls.Add(Me.btnaggmag)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtdtop)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.btncercaanag)
        Me.Panel1.Controls.Add(Me.txtdatadoc)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtndoc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtcodsogg)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtsoggetto)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 161)
        Me.Panel1.TabIndex = 1
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(21, 12)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(104, 17)
        Me.LinkLabel3.TabIndex = 175
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Nomeclatore "
        '
        'cmbnomeclatore
        '
        Me.cmbnomeclatore.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbnomeclatore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbnomeclatore.Location = New System.Drawing.Point(24, 32)
        Me.cmbnomeclatore.Multiline = True
        Me.cmbnomeclatore.Name = "cmbnomeclatore"
        Me.cmbnomeclatore.ReadOnly = True
        Me.cmbnomeclatore.Size = New System.Drawing.Size(315, 53)
        Me.cmbnomeclatore.TabIndex = 172
        '
        'btncercanom
        '
        Me.btncercanom.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btncercanom.Image = My.Resources.Resources._16bin
        Me.btncercanom.Location = New System.Drawing.Point(345, 32)
        Me.btncercanom.Name = "btncercanom"
        Me.btncercanom.Size = New System.Drawing.Size(37, 31)
        Me.btncercanom.TabIndex = 174
        Me.btncercanom.TabStop = False
        Me.btncercanom.UseVisualStyleBackColor = True
        '
        'btnaggnomeclatore
        '
        Me.btnaggnomeclatore.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnaggnomeclatore.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggnomeclatore.Location = New System.Drawing.Point(388, 32)
        Me.btnaggnomeclatore.Name = "btnaggnomeclatore"
        Me.btnaggnomeclatore.Size = New System.Drawing.Size(37, 31)
        Me.btnaggnomeclatore.TabIndex = 173
        Me.btnaggnomeclatore.TabStop = False
        Me.btnaggnomeclatore.UseVisualStyleBackColor = True
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Location = New System.Drawing.Point(520, 41)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(216, 22)
        Me.cmbmagazzino.TabIndex = 171
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggmag.Location = New System.Drawing.Point(742, 37)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(37, 31)
        Me.btnaggmag.TabIndex = 170
        Me.btnaggmag.TabStop = False
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(517, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 17)
        Me.Label5.TabIndex = 169
        Me.Label5.Text = "Magazzino"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdtop
        '
        Me.txtdtop.BackColor = System.Drawing.Color.White
        Me.txtdtop.Location = New System.Drawing.Point(430, 41)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(84, 22)
        Me.txtdtop.TabIndex = 168
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(430, 21)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(65, 17)
        Me.LinkLabel2.TabIndex = 167
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data Op."
        '
        'btncercaanag
        '
        Me.btncercaanag.Image = My.Resources.Resources._16bin
        Me.btncercaanag.Location = New System.Drawing.Point(742, 113)
        Me.btncercaanag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercaanag.Name = "btncercaanag"
        Me.btncercaanag.Size = New System.Drawing.Size(37, 31)
        Me.btncercaanag.TabIndex = 157
        Me.btncercaanag.UseVisualStyleBackColor = True
        '
        'txtdatadoc
        '
        Me.txtdatadoc.Location = New System.Drawing.Point(88, 117)
        Me.txtdatadoc.Name = "txtdatadoc"
        Me.txtdatadoc.ReadOnly = True
        Me.txtdatadoc.Size = New System.Drawing.Size(109, 22)
        Me.txtdatadoc.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(85, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Data documento"
        '
        'txtndoc
        '
        Me.txtndoc.Location = New System.Drawing.Point(24, 117)
        Me.txtndoc.Name = "txtndoc"
        Me.txtndoc.ReadOnly = True
        Me.txtndoc.Size = New System.Drawing.Size(58, 22)
        Me.txtndoc.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "N.Doc."
        '
        'txtcodsogg
        '
        Me.txtcodsogg.Location = New System.Drawing.Point(604, 117)
        Me.txtcodsogg.Name = "txtcodsogg"
        Me.txtcodsogg.ReadOnly = True
        Me.txtcodsogg.Size = New System.Drawing.Size(132, 22)
        Me.txtcodsogg.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(601, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Codice soggetto"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Location = New System.Drawing.Point(203, 117)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(395, 22)
        Me.txtsoggetto.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(200, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Soggetto"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnsalva)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 492)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 82)
        Me.Panel2.TabIndex = 27
        '
        'btnsalva
        '
        Me.btnsalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsalva.Location = New System.Drawing.Point(671, 15)
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Size = New System.Drawing.Size(101, 55)
        Me.btnsalva.TabIndex = 1
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalva.UseVisualStyleBackColor = True
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sel, Me.codice, Me.articolo, Me.annt, Me.qta, Me.idlotto, Me.idart})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 161)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(784, 331)
        Me.dtgrid.TabIndex = 26
        '
        'sel
        '
        Me.sel.FillWeight = 10.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        '
        'codice
        '
        Me.codice.FillWeight = 30.0!
        Me.codice.HeaderText = "Lotto"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'articolo
        '
        Me.articolo.HeaderText = "Articolo"
        Me.articolo.Name = "articolo"
        Me.articolo.ReadOnly = True
        '
        'annt
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.annt.DefaultCellStyle = DataGridViewCellStyle7
        Me.annt.FillWeight = 20.0!
        Me.annt.HeaderText = "Annata"
        Me.annt.Name = "annt"
        '
        'qta
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qta.DefaultCellStyle = DataGridViewCellStyle8
        Me.qta.FillWeight = 30.0!
        Me.qta.HeaderText = "Qtà"
        Me.qta.Name = "qta"
        '
        'idlotto
        '
        Me.idlotto.HeaderText = "idlotto"
        Me.idlotto.Name = "idlotto"
        Me.idlotto.Visible = False
        '
        'idart
        '
        Me.idart.HeaderText = "idart"
        Me.idart.Name = "idart"
        Me.idart.Visible = False
        '
        'view_scarica_fattura_danea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 574)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_scarica_fattura_danea"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scarica fattura danea"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtdatadoc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtndoc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcodsogg As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btncercaanag As System.Windows.Forms.Button
    Friend WithEvents btnsalva As System.Windows.Forms.Button
    Friend WithEvents txtdtop As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents btnaggmag As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbnomeclatore As System.Windows.Forms.TextBox
    Friend WithEvents btncercanom As System.Windows.Forms.Button
    Friend WithEvents btnaggnomeclatore As System.Windows.Forms.Button
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idlotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idart As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
