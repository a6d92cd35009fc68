<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_documenti_allegati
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblsoggetto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.btncerca = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnimporta = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imponibile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.residuo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.allega = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pagato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.seleziona = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblsoggetto)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.btncerca)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 64)
        Me.Panel1.TabIndex = 0
        '
        'lblsoggetto
        '
        Me.lblsoggetto.AutoSize = True
        Me.lblsoggetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsoggetto.Location = New System.Drawing.Point(9, 9)
        Me.lblsoggetto.Name = "lblsoggetto"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Dal"
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtdal.Location = New System.Drawing.Point(40, 35)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(100, 20)
        Me.txtdal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(150, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Al"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtal.Location = New System.Drawing.Point(175, 35)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(100, 20)
        Me.txtal.TabIndex = 2
        '
        'btncerca
        '
        Me.btncerca.Location = New System.Drawing.Point(290, 32)
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Size = New System.Drawing.Size(80, 26)
        Me.btncerca.TabIndex = 3
        Me.btncerca.Text = "Cerca"
        Me.btncerca.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnimporta)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 417)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 44)
        Me.Panel2.TabIndex = 2
        '
        'btnimporta
        '
        Me.btnimporta.Location = New System.Drawing.Point(682, 8)
        Me.btnimporta.Name = "btnimporta"
        Me.btnimporta.Size = New System.Drawing.Size(90, 28)
        Me.btnimporta.TabIndex = 0
        Me.btnimporta.Text = "Importa"
        Me.btnimporta.UseVisualStyleBackColor = True
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.tipodoc, Me.numero, Me.data, Me.imponibile, Me.totale, Me.residuo, Me.anno, Me.allega, Me.pagato, Me.seleziona})
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Location = New System.Drawing.Point(0, 64)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(784, 353)
        Me.dtgrid.TabIndex = 1
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'tipodoc
        '
        Me.tipodoc.HeaderText = "Documento"
        Me.tipodoc.Name = "tipodoc"
        Me.tipodoc.ReadOnly = True
        '
        'numero
        '
        Me.numero.HeaderText = "Numero"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'data
        '
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'imponibile
        '
        Me.imponibile.HeaderText = "Imponibile"
        Me.imponibile.Name = "imponibile"
        Me.imponibile.ReadOnly = True
        '
        'totale
        '
        Me.totale.HeaderText = "Totale"
        Me.totale.Name = "totale"
        Me.totale.ReadOnly = True
        '
        'residuo
        '
        Me.residuo.HeaderText = "Residuo"
        Me.residuo.Name = "residuo"
        Me.residuo.ReadOnly = True
        '
        'anno
        '
        Me.anno.HeaderText = "Anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'allega
        '
        Me.allega.HeaderText = "Allega"
        Me.allega.Name = "allega"
        Me.allega.FillWeight = 40.0!
        '
        'pagato
        '
        Me.pagato.HeaderText = "Pagato"
        Me.pagato.Name = "pagato"
        Me.pagato.FillWeight = 40.0!
        '
        'seleziona
        '
        Me.seleziona.HeaderText = "Seleziona"
        Me.seleziona.Name = "seleziona"
        Me.seleziona.FillWeight = 40.0!
        '
        'view_lista_documenti_allegati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "view_lista_documenti_allegati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documenti da allegare"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblsoggetto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents btncerca As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnimporta As System.Windows.Forms.Button
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imponibile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents residuo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents allega As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pagato As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents seleziona As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
