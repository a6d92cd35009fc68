<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_citta_comuni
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
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_citta_comuni))
        Me.rbcap = New System.Windows.Forms.RadioButton()
        Me.rbprov = New System.Windows.Forms.RadioButton()
        Me.rbcitta = New System.Windows.Forms.RadioButton()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbfiniscono = New System.Windows.Forms.RadioButton()
        Me.rbinizia = New System.Windows.Forms.RadioButton()
        Me.rbcontengono = New System.Windows.Forms.RadioButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlstrovati = New System.Windows.Forms.ToolStripLabel()
        Me.tlsntrovati = New System.Windows.Forms.ToolStripLabel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.citta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codistat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codfisc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbcap
        '
        Me.rbcap.AutoSize = True
        Me.rbcap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcap.Location = New System.Drawing.Point(3, 2)
        Me.rbcap.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcap.Name = "rbcap"
        Me.rbcap.Size = New System.Drawing.Size(37, 13)
        Me.rbcap.TabIndex = 2
        Me.rbcap.TabStop = True
        Me.rbcap.Text = "Cap"
        Me.rbcap.UseVisualStyleBackColor = True
        '
        'rbprov
        '
        Me.rbprov.AutoSize = True
        Me.rbprov.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbprov.Location = New System.Drawing.Point(91, 2)
        Me.rbprov.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbprov.Name = "rbprov"
        Me.rbprov.Size = New System.Drawing.Size(39, 13)
        Me.rbprov.TabIndex = 3
        Me.rbprov.TabStop = True
        Me.rbprov.Text = "Prov"
        Me.rbprov.UseVisualStyleBackColor = True
        '
        'rbcitta
        '
        Me.rbcitta.AutoSize = True
        Me.rbcitta.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcitta.Location = New System.Drawing.Point(46, 2)
        Me.rbcitta.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcitta.Name = "rbcitta"
        Me.rbcitta.Size = New System.Drawing.Size(39, 13)
        Me.rbcitta.TabIndex = 4
        Me.rbcitta.TabStop = True
        Me.rbcitta.Text = "Città"
        Me.rbcitta.UseVisualStyleBackColor = True
        '
        'txtcerca
        '
        Me.txtcerca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcerca.Location = New System.Drawing.Point(48, 2)
        Me.txtcerca.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(532, 21)
        Me.txtcerca.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 38)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Cerca"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 82)
        Me.Panel1.TabIndex = 13
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcerca, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(664, 77)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.rbprov, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rbcap, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.rbcitta, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(48, 41)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(532, 33)
        Me.TableLayoutPanel3.TabIndex = 15
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.rbfiniscono, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.rbinizia, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbcontengono, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(586, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel1.SetRowSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(75, 71)
        Me.TableLayoutPanel2.TabIndex = 15
        '
        'rbfiniscono
        '
        Me.rbfiniscono.AutoSize = True
        Me.rbfiniscono.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfiniscono.Location = New System.Drawing.Point(3, 41)
        Me.rbfiniscono.Name = "rbfiniscono"
        Me.rbfiniscono.Size = New System.Drawing.Size(48, 13)
        Me.rbfiniscono.TabIndex = 7
        Me.rbfiniscono.Text = "Finisce"
        Me.rbfiniscono.UseVisualStyleBackColor = True
        '
        'rbinizia
        '
        Me.rbinizia.AutoSize = True
        Me.rbinizia.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbinizia.Location = New System.Drawing.Point(3, 3)
        Me.rbinizia.Name = "rbinizia"
        Me.rbinizia.Size = New System.Drawing.Size(41, 13)
        Me.rbinizia.TabIndex = 5
        Me.rbinizia.Text = "Inizia"
        Me.rbinizia.UseVisualStyleBackColor = True
        '
        'rbcontengono
        '
        Me.rbcontengono.AutoSize = True
        Me.rbcontengono.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcontengono.Location = New System.Drawing.Point(3, 22)
        Me.rbcontengono.Name = "rbcontengono"
        Me.rbcontengono.Size = New System.Drawing.Size(53, 13)
        Me.rbcontengono.TabIndex = 6
        Me.rbcontengono.Text = "Contiene"
        Me.rbcontengono.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstrovati, Me.tlsntrovati})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 507)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(574, 28)
        Me.ToolStrip2.TabIndex = 21
        Me.ToolStrip2.Text = "ToolStrip1"
        Me.ToolStrip2.Visible = False
        '
        'tlstrovati
        '
        Me.tlstrovati.Name = "tlstrovati"
        Me.tlstrovati.Size = New System.Drawing.Size(73, 25)
        Me.tlstrovati.Text = "Voci Trovate"
        '
        'tlsntrovati
        '
        Me.tlsntrovati.Name = "tlsntrovati"
        Me.tlsntrovati.Size = New System.Drawing.Size(13, 25)
        Me.tlsntrovati.Text = "0"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.cap, Me.citta, Me.prov, Me.codistat, Me.codfisc})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 82)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(664, 496)
        Me.dtgrid.TabIndex = 20
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'cap
        '
        Me.cap.FillWeight = 30.0!
        Me.cap.HeaderText = "Cap"
        Me.cap.Name = "cap"
        '
        'citta
        '
        Me.citta.FillWeight = 120.0!
        Me.citta.HeaderText = "Città"
        Me.citta.Name = "citta"
        '
        'prov
        '
        Me.prov.FillWeight = 50.0!
        Me.prov.HeaderText = "Prov"
        Me.prov.Name = "prov"
        '
        'codistat
        '
        Me.codistat.FillWeight = 40.0!
        Me.codistat.HeaderText = "Cod.Istat"
        Me.codistat.Name = "codistat"
        '
        'codfisc
        '
        Me.codfisc.FillWeight = 30.0!
        Me.codfisc.HeaderText = "Cod.Fisc"
        Me.codfisc.Name = "codfisc"
        '
        'view_lista_citta_comuni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 578)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_citta_comuni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Citta e comuni"
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents rbcap As System.Windows.Forms.RadioButton
    Friend WithEvents rbprov As System.Windows.Forms.RadioButton
    Friend WithEvents rbcitta As System.Windows.Forms.RadioButton
    Friend WithEvents txtcerca As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlstrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlsntrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents rbinizia As System.Windows.Forms.RadioButton
    Friend WithEvents rbfiniscono As System.Windows.Forms.RadioButton
    Friend WithEvents rbcontengono As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents citta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codistat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codfisc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
