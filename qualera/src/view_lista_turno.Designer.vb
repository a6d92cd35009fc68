<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_turno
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
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_turno))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dipendte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.e1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(446, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 494)
        Me.Panel1.TabIndex = 5
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(204, 72)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(109, 57)
        Me.btnfiltra.TabIndex = 200
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._call
        Me.Button2.Location = New System.Drawing.Point(271, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 199
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(139, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 198
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(142, 28)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(123, 20)
        Me.txtal.TabIndex = 196
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(13, 28)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(123, 20)
        Me.txtdal.TabIndex = 195
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.dipendte, Me.e1, Me.U1, Me.E2, Me.U2, Me.E3, Me.U3, Me.E4, Me.U4, Me.anno})
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle23
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(446, 439)
        Me.dtgrid.TabIndex = 6
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'codice
        '
        DataGridViewCellStyle24.Format = "d"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.codice.DefaultCellStyle = DataGridViewCellStyle24
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "Data"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'dipendte
        '
        Me.dipendte.HeaderText = "Dipendente"
        Me.dipendte.Name = "dipendte"
        Me.dipendte.ReadOnly = True
        '
        'e1
        '
        DataGridViewCellStyle25.Format = "t"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.e1.DefaultCellStyle = DataGridViewCellStyle25
        Me.e1.FillWeight = 20.0!
        Me.e1.HeaderText = "E1"
        Me.e1.Name = "e1"
        Me.e1.ReadOnly = True
        '
        'U1
        '
        DataGridViewCellStyle26.Format = "t"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.U1.DefaultCellStyle = DataGridViewCellStyle26
        Me.U1.FillWeight = 20.0!
        Me.U1.HeaderText = "U1"
        Me.U1.Name = "U1"
        Me.U1.ReadOnly = True
        '
        'E2
        '
        DataGridViewCellStyle27.Format = "t"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.E2.DefaultCellStyle = DataGridViewCellStyle27
        Me.E2.FillWeight = 20.0!
        Me.E2.HeaderText = "E2"
        Me.E2.Name = "E2"
        Me.E2.ReadOnly = True
        '
        'U2
        '
        DataGridViewCellStyle28.Format = "t"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.U2.DefaultCellStyle = DataGridViewCellStyle28
        Me.U2.FillWeight = 20.0!
        Me.U2.HeaderText = "U2"
        Me.U2.Name = "U2"
        Me.U2.ReadOnly = True
        '
        'E3
        '
        DataGridViewCellStyle29.Format = "t"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.E3.DefaultCellStyle = DataGridViewCellStyle29
        Me.E3.FillWeight = 20.0!
        Me.E3.HeaderText = "E3"
        Me.E3.Name = "E3"
        Me.E3.ReadOnly = True
        '
        'U3
        '
        DataGridViewCellStyle30.Format = "t"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.U3.DefaultCellStyle = DataGridViewCellStyle30
        Me.U3.FillWeight = 20.0!
        Me.U3.HeaderText = "U3"
        Me.U3.Name = "U3"
        Me.U3.ReadOnly = True
        '
        'E4
        '
        DataGridViewCellStyle31.Format = "t"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.E4.DefaultCellStyle = DataGridViewCellStyle31
        Me.E4.FillWeight = 20.0!
        Me.E4.HeaderText = "E4"
        Me.E4.Name = "E4"
        Me.E4.ReadOnly = True
        '
        'U4
        '
        DataGridViewCellStyle32.Format = "t"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.U4.DefaultCellStyle = DataGridViewCellStyle32
        Me.U4.FillWeight = 20.0!
        Me.U4.HeaderText = "U4"
        Me.U4.Name = "U4"
        Me.U4.ReadOnly = True
        '
        'anno
        '
        Me.anno.HeaderText = "anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(446, 55)
        Me.ToolStrip1.TabIndex = 24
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
        'view_lista_turno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 494)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_turno"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riepilogo dipendenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnfiltra As System.Windows.Forms.Button
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dipendte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents e1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
