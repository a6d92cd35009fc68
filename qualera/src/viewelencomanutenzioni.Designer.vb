<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewelencomanutenzioni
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.chkscaduti = New System.Windows.Forms.CheckBox()
        Me.btncerca = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.idmanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scadenza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datamanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dscliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dstecnico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dstipomanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsarticolomanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seriale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkclientemanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fktecnicomanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkarticolomanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fktipomanu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annotazioni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.chkscaduti)
        Me.Panel1.Controls.Add(Me.btncerca)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 40)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Dal"
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtdal.Location = New System.Drawing.Point(40, 10)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(100, 20)
        Me.txtdal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(150, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Al"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtal.Location = New System.Drawing.Point(175, 10)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(100, 20)
        Me.txtal.TabIndex = 2
        '
        'chkscaduti
        '
        Me.chkscaduti.AutoSize = True
        Me.chkscaduti.Location = New System.Drawing.Point(290, 12)
        Me.chkscaduti.Name = "chkscaduti"
        Me.chkscaduti.TabIndex = 3
        Me.chkscaduti.Text = "Solo scaduti"
        Me.chkscaduti.UseVisualStyleBackColor = True
        Me.chkscaduti.Visible = False
        '
        'btncerca
        '
        Me.btncerca.Location = New System.Drawing.Point(400, 7)
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Size = New System.Drawing.Size(80, 26)
        Me.btncerca.TabIndex = 4
        Me.btncerca.Text = "Cerca"
        Me.btncerca.UseVisualStyleBackColor = True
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idmanu, Me.anno, Me.scadenza, Me.datamanu, Me.dscliente, Me.dstecnico, Me.dstipomanu, Me.dsarticolomanu, Me.seriale, Me.fkclientemanu, Me.fktecnicomanu, Me.fkarticolomanu, Me.fktipomanu, Me.annotazioni})
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Location = New System.Drawing.Point(0, 40)
        Me.dtgrid.MultiSelect = False
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(884, 421)
        Me.dtgrid.TabIndex = 1
        '
        'idmanu
        '
        Me.idmanu.HeaderText = "id"
        Me.idmanu.Name = "idmanu"
        Me.idmanu.ReadOnly = True
        Me.idmanu.Visible = False
        '
        'anno
        '
        Me.anno.HeaderText = "Anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'scadenza
        '
        Me.scadenza.HeaderText = "Scadenza"
        Me.scadenza.Name = "scadenza"
        Me.scadenza.ReadOnly = True
        '
        'datamanu
        '
        Me.datamanu.HeaderText = "Data"
        Me.datamanu.Name = "datamanu"
        Me.datamanu.ReadOnly = True
        '
        'dscliente
        '
        Me.dscliente.HeaderText = "Cliente"
        Me.dscliente.Name = "dscliente"
        Me.dscliente.ReadOnly = True
        '
        'dstecnico
        '
        Me.dstecnico.HeaderText = "Tecnico"
        Me.dstecnico.Name = "dstecnico"
        Me.dstecnico.ReadOnly = True
        '
        'dstipomanu
        '
        Me.dstipomanu.HeaderText = "Manutenzione"
        Me.dstipomanu.Name = "dstipomanu"
        Me.dstipomanu.ReadOnly = True
        '
        'dsarticolomanu
        '
        Me.dsarticolomanu.HeaderText = "Articolo"
        Me.dsarticolomanu.Name = "dsarticolomanu"
        Me.dsarticolomanu.ReadOnly = True
        '
        'seriale
        '
        Me.seriale.HeaderText = "Seriale"
        Me.seriale.Name = "seriale"
        Me.seriale.ReadOnly = True
        '
        'fkclientemanu
        '
        Me.fkclientemanu.HeaderText = "fkcliente"
        Me.fkclientemanu.Name = "fkclientemanu"
        Me.fkclientemanu.ReadOnly = True
        Me.fkclientemanu.Visible = False
        '
        'fktecnicomanu
        '
        Me.fktecnicomanu.HeaderText = "fktecnico"
        Me.fktecnicomanu.Name = "fktecnicomanu"
        Me.fktecnicomanu.ReadOnly = True
        Me.fktecnicomanu.Visible = False
        '
        'fkarticolomanu
        '
        Me.fkarticolomanu.HeaderText = "fkarticolo"
        Me.fkarticolomanu.Name = "fkarticolomanu"
        Me.fkarticolomanu.ReadOnly = True
        Me.fkarticolomanu.Visible = False
        '
        'fktipomanu
        '
        Me.fktipomanu.HeaderText = "fktipo"
        Me.fktipomanu.Name = "fktipomanu"
        Me.fktipomanu.ReadOnly = True
        Me.fktipomanu.Visible = False
        '
        'annotazioni
        '
        Me.annotazioni.HeaderText = "Annotazioni"
        Me.annotazioni.Name = "annotazioni"
        Me.annotazioni.ReadOnly = True
        '
        'viewelencomanutenzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 461)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "viewelencomanutenzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco manutenzioni"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkscaduti As System.Windows.Forms.CheckBox
    Friend WithEvents btncerca As System.Windows.Forms.Button
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents idmanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scadenza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents datamanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dscliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dstecnico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dstipomanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dsarticolomanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents seriale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkclientemanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fktecnicomanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkarticolomanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fktipomanu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annotazioni As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
