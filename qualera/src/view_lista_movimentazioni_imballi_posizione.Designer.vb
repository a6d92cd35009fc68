<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_movimentazioni_imballi_posizione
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_movimentazioni_imballi_posizione))
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.citta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.piva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pedane = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtimb = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbsoggetti = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.ind, Me.nddt, Me.denominazione, Me.citta, Me.piva, Me.cf, Me.imballo, Me.pedane, Me.colli, Me.pos})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.White
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(613, 468)
        Me.dtgrid.TabIndex = 19
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'ind
        '
        Me.ind.FillWeight = 80.0!
        Me.ind.HeaderText = "Documento"
        Me.ind.Name = "ind"
        Me.ind.ReadOnly = True
        '
        'nddt
        '
        Me.nddt.FillWeight = 30.0!
        Me.nddt.HeaderText = "N.°"
        Me.nddt.Name = "nddt"
        Me.nddt.ReadOnly = True
        Me.nddt.Visible = False
        '
        'denominazione
        '
        Me.denominazione.FillWeight = 150.0!
        Me.denominazione.HeaderText = "Soggetto"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'citta
        '
        Me.citta.FillWeight = 60.0!
        Me.citta.HeaderText = "Targa"
        Me.citta.Name = "citta"
        Me.citta.ReadOnly = True
        '
        'piva
        '
        Me.piva.FillWeight = 130.0!
        Me.piva.HeaderText = "Articolo"
        Me.piva.Name = "piva"
        Me.piva.ReadOnly = True
        '
        'cf
        '
        Me.cf.FillWeight = 60.0!
        Me.cf.HeaderText = "Tipologia"
        Me.cf.Name = "cf"
        Me.cf.ReadOnly = True
        '
        'imballo
        '
        Me.imballo.HeaderText = "Imballo"
        Me.imballo.Name = "imballo"
        Me.imballo.ReadOnly = True
        '
        'pedane
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pedane.DefaultCellStyle = DataGridViewCellStyle3
        Me.pedane.FillWeight = 40.0!
        Me.pedane.HeaderText = "Ped."
        Me.pedane.Name = "pedane"
        Me.pedane.ReadOnly = True
        '
        'colli
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colli.DefaultCellStyle = DataGridViewCellStyle4
        Me.colli.FillWeight = 50.0!
        Me.colli.HeaderText = "Colli"
        Me.colli.Name = "colli"
        Me.colli.ReadOnly = True
        '
        'pos
        '
        Me.pos.FillWeight = 70.0!
        Me.pos.HeaderText = "Posizione"
        Me.pos.Name = "pos"
        Me.pos.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.cmblistamagazzini)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.txtimb)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cmbsoggetti)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btncercasoggetto)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(613, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(252, 523)
        Me.Panel1.TabIndex = 20
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources._call
        Me.Button7.Location = New System.Drawing.Point(197, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(42, 35)
        Me.Button7.TabIndex = 204
        Me.Button7.UseVisualStyleBackColor = True
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(4, 62)
        Me.cmblistamagazzini.Margin = New System.Windows.Forms.Padding(2)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(192, 21)
        Me.cmblistamagazzini.TabIndex = 176
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 46)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 175
        Me.Label6.Text = "Magazzino"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button2.Location = New System.Drawing.Point(197, 136)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 28)
        Me.Button2.TabIndex = 174
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(164, 136)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 28)
        Me.Button3.TabIndex = 173
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtimb
        '
        Me.txtimb.Location = New System.Drawing.Point(6, 144)
        Me.txtimb.Margin = New System.Windows.Forms.Padding(2)
        Me.txtimb.Name = "txtimb"
        Me.txtimb.ReadOnly = True
        Me.txtimb.Size = New System.Drawing.Size(150, 20)
        Me.txtimb.TabIndex = 172
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 128)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 170
        Me.Label12.Text = "Imballi"
        '
        'cmbsoggetti
        '
        Me.cmbsoggetti.Location = New System.Drawing.Point(6, 106)
        Me.cmbsoggetti.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbsoggetti.Name = "cmbsoggetti"
        Me.cmbsoggetti.ReadOnly = True
        Me.cmbsoggetti.Size = New System.Drawing.Size(150, 20)
        Me.cmbsoggetti.TabIndex = 135
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button1.Location = New System.Drawing.Point(197, 103)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 28)
        Me.Button1.TabIndex = 134
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(161, 181)
        Me.btnfiltra.Margin = New System.Windows.Forms.Padding(2)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(78, 46)
        Me.btnfiltra.TabIndex = 133
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Soggetti"
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = My.Resources.Resources._16bin
        Me.btncercasoggetto.Location = New System.Drawing.Point(164, 103)
        Me.btncercasoggetto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(32, 28)
        Me.btncercasoggetto.TabIndex = 19
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(99, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(102, 26)
        Me.txtal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(93, 20)
        Me.txtal.TabIndex = 5
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(4, 26)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(93, 20)
        Me.txtdal.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(613, 55)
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
        'view_lista_movimentazioni_imballi_posizione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(865, 523)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_lista_movimentazioni_imballi_posizione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimentazioni imballi per posizione"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbsoggetti As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnfiltra As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btncercasoggetto As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtimb As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmblistamagazzini As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents citta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents piva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pedane As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button7 As System.Windows.Forms.Button
End Class
