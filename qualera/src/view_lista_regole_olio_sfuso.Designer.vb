<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_regole_olio_sfuso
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_regole_olio_sfuso))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cmbprodottiscar = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btncercaprodotto = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbprodotticar = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtscar = New System.Windows.Forms.TextBox()
        Me.txtcar = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.fkolive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Olive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnolive = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.annatascar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Olio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cercaolio = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.annatacar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.fksansa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.resaolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnsans = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cambiag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fkacqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.resasans = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnacq = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.acqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.fknom2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomcl2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 369)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(943, 55)
        Me.ToolStrip1.TabIndex = 36
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(105, 52)
        Me.btnnuovo.Text = "Nuovo"
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(96, 52)
        Me.btnsalva.Text = "Salva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(108, 52)
        Me.btnelimina.Text = "Elimina"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.txtcar)
        Me.Panel1.Controls.Add(Me.txtscar)
        Me.Panel1.Controls.Add(Me.cmbprodotticar)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbprodottiscar)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.btncercaprodotto)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 75)
        Me.Panel1.TabIndex = 37
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"=", "<>"})
        Me.ComboBox1.Location = New System.Drawing.Point(12, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(38, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'cmbprodottiscar
        '
        Me.cmbprodottiscar.Location = New System.Drawing.Point(56, 23)
        Me.cmbprodottiscar.Multiline = True
        Me.cmbprodottiscar.Name = "cmbprodottiscar"
        Me.cmbprodottiscar.ReadOnly = True
        Me.cmbprodottiscar.Size = New System.Drawing.Size(167, 35)
        Me.cmbprodottiscar.TabIndex = 219
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(257, 19)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 218
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btncercaprodotto
        '
        Me.btncercaprodotto.Image = My.Resources.Resources._16bin
        Me.btncercaprodotto.Location = New System.Drawing.Point(228, 19)
        Me.btncercaprodotto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaprodotto.Name = "btncercaprodotto"
        Me.btncercaprodotto.Size = New System.Drawing.Size(28, 25)
        Me.btncercaprodotto.TabIndex = 216
        Me.btncercaprodotto.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(56, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 217
        Me.Label4.Text = "Prodotto di scarico"
        '
        'cmbprodotticar
        '
        Me.cmbprodotticar.Location = New System.Drawing.Point(290, 23)
        Me.cmbprodotticar.Multiline = True
        Me.cmbprodotticar.Name = "cmbprodotticar"
        Me.cmbprodotticar.ReadOnly = True
        Me.cmbprodotticar.Size = New System.Drawing.Size(167, 35)
        Me.cmbprodotticar.TabIndex = 223
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button1.Location = New System.Drawing.Point(491, 19)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 222
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(462, 19)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 220
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(290, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 221
        Me.Label1.Text = "Prodotto carico"
        '
        'txtscar
        '
        Me.txtscar.Location = New System.Drawing.Point(59, 21)
        Me.txtscar.Name = "txtscar"
        Me.txtscar.Size = New System.Drawing.Size(20, 20)
        Me.txtscar.TabIndex = 224
        Me.txtscar.Text = "0"
        Me.txtscar.Visible = False
        '
        'txtcar
        '
        Me.txtcar.Location = New System.Drawing.Point(293, 21)
        Me.txtcar.Name = "txtcar"
        Me.txtcar.Size = New System.Drawing.Size(20, 20)
        Me.txtcar.TabIndex = 225
        Me.txtcar.Text = "0"
        Me.txtcar.Visible = False
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.cerca
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(546, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 60)
        Me.Button4.TabIndex = 226
        Me.Button4.Text = "Filtra"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.fkolive, Me.Olive, Me.btnolive, Me.annatascar, Me.Column4, Me.fkart, Me.Olio, Me.cercaolio, Me.annatacar, Me.Column3, Me.fksansa, Me.resaolio, Me.btnsans, Me.cambiag, Me.fkacqua, Me.resasans, Me.btnacq, Me.acqua, Me.Column2, Me.fknom2, Me.nomcl2, Me.Column1})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle14
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 75)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(943, 294)
        Me.dtgrid.TabIndex = 35
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 10.0!
        Me.codice.HeaderText = "Rec."
        Me.codice.Items.AddRange(New Object() {"=", "<>"})
        Me.codice.Name = "codice"
        Me.codice.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.codice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'fkolive
        '
        Me.fkolive.HeaderText = "fkartscar"
        Me.fkolive.Name = "fkolive"
        Me.fkolive.Visible = False
        '
        'Olive
        '
        Me.Olive.FillWeight = 50.0!
        Me.Olive.HeaderText = "Articolo scarico"
        Me.Olive.Name = "Olive"
        Me.Olive.ReadOnly = True
        '
        'btnolive
        '
        Me.btnolive.FillWeight = 10.0!
        Me.btnolive.HeaderText = ""
        Me.btnolive.Name = "btnolive"
        Me.btnolive.Text = "...."
        '
        'annatascar
        '
        Me.annatascar.HeaderText = "Annata Sc."
        Me.annatascar.Name = "annatascar"
        Me.annatascar.Visible = False
        '
        'Column4
        '
        Me.Column4.FillWeight = 10.0!
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.Text = "...."
        Me.Column4.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkartcar"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'Olio
        '
        Me.Olio.FillWeight = 50.0!
        Me.Olio.HeaderText = "Articolo carico"
        Me.Olio.Name = "Olio"
        Me.Olio.ReadOnly = True
        '
        'cercaolio
        '
        Me.cercaolio.FillWeight = 10.0!
        Me.cercaolio.HeaderText = ""
        Me.cercaolio.Name = "cercaolio"
        Me.cercaolio.Text = "...."
        '
        'annatacar
        '
        Me.annatacar.HeaderText = "Annata C."
        Me.annatacar.Name = "annatacar"
        Me.annatacar.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.Text = "...."
        Me.Column3.Visible = False
        '
        'fksansa
        '
        Me.fksansa.HeaderText = "fknom1"
        Me.fksansa.Name = "fksansa"
        Me.fksansa.Visible = False
        '
        'resaolio
        '
        Me.resaolio.FillWeight = 50.0!
        Me.resaolio.HeaderText = "Nomeclatore"
        Me.resaolio.Name = "resaolio"
        '
        'btnsans
        '
        Me.btnsans.FillWeight = 10.0!
        Me.btnsans.HeaderText = ""
        Me.btnsans.Name = "btnsans"
        Me.btnsans.Text = "...."
        '
        'cambiag
        '
        Me.cambiag.FillWeight = 5.0!
        Me.cambiag.HeaderText = ""
        Me.cambiag.Name = "cambiag"
        Me.cambiag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cambiag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'fkacqua
        '
        Me.fkacqua.HeaderText = "fkartott"
        Me.fkacqua.Name = "fkacqua"
        Me.fkacqua.Visible = False
        '
        'resasans
        '
        Me.resasans.FillWeight = 50.0!
        Me.resasans.HeaderText = "Articolo ottenuto"
        Me.resasans.Name = "resasans"
        '
        'btnacq
        '
        Me.btnacq.FillWeight = 10.0!
        Me.btnacq.HeaderText = ""
        Me.btnacq.Name = "btnacq"
        Me.btnacq.Text = "...."
        '
        'acqua
        '
        Me.acqua.FillWeight = 50.0!
        Me.acqua.HeaderText = "Annata Ott."
        Me.acqua.Name = "acqua"
        Me.acqua.ReadOnly = True
        Me.acqua.Visible = False
        '
        'Column2
        '
        Me.Column2.FillWeight = 10.0!
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.Text = "...."
        Me.Column2.Visible = False
        '
        'fknom2
        '
        Me.fknom2.HeaderText = "fknom2"
        Me.fknom2.Name = "fknom2"
        Me.fknom2.Visible = False
        '
        'nomcl2
        '
        Me.nomcl2.FillWeight = 50.0!
        Me.nomcl2.HeaderText = "Nomeclatore 2"
        Me.nomcl2.Name = "nomcl2"
        '
        'Column1
        '
        Me.Column1.FillWeight = 10.0!
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.Text = "...."
        '
        'view_lista_regole_olio_sfuso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(943, 424)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_regole_olio_sfuso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni regole"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents fkolive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Olive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnolive As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents annatascar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Olio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cercaolio As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents annatacar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents fksansa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents resaolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnsans As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents cambiag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fkacqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents resasans As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnacq As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents acqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents fknom2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomcl2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbprodotticar As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbprodottiscar As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btncercaprodotto As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcar As System.Windows.Forms.TextBox
    Friend WithEvents txtscar As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
