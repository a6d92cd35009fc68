<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_nomeclatore_sian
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_nomeclatore_sian))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chklav = New System.Windows.Forms.CheckBox()
        Me.chkdoc = New System.Windows.Forms.CheckBox()
        Me.chkconf = New System.Windows.Forms.CheckBox()
        Me.chksian = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbregscar = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkscar = New System.Windows.Forms.CheckBox()
        Me.cmbregcar = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkcar = New System.Windows.Forms.CheckBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cdsian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.confz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ndoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ldoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.chklav)
        Me.Panel1.Controls.Add(Me.chkdoc)
        Me.Panel1.Controls.Add(Me.chkconf)
        Me.Panel1.Controls.Add(Me.chksian)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.cmbregscar)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkscar)
        Me.Panel1.Controls.Add(Me.cmbregcar)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.chkcar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(890, 117)
        Me.Panel1.TabIndex = 24
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(57, 65)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(453, 21)
        Me.TextBox1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Cerca"
        '
        'chklav
        '
        Me.chklav.AutoSize = True
        Me.chklav.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklav.ForeColor = System.Drawing.Color.Red
        Me.chklav.Location = New System.Drawing.Point(453, 30)
        Me.chklav.Name = "chklav"
        Me.chklav.Size = New System.Drawing.Size(57, 20)
        Me.chklav.TabIndex = 54
        Me.chklav.Text = "Tutti"
        Me.chklav.UseVisualStyleBackColor = True
        '
        'chkdoc
        '
        Me.chkdoc.AutoSize = True
        Me.chkdoc.Location = New System.Drawing.Point(337, 30)
        Me.chkdoc.Name = "chkdoc"
        Me.chkdoc.Size = New System.Drawing.Size(90, 19)
        Me.chkdoc.TabIndex = 53
        Me.chkdoc.Text = "Documento"
        Me.chkdoc.UseVisualStyleBackColor = True
        '
        'chkconf
        '
        Me.chkconf.AutoSize = True
        Me.chkconf.Location = New System.Drawing.Point(183, 30)
        Me.chkconf.Name = "chkconf"
        Me.chkconf.Size = New System.Drawing.Size(123, 19)
        Me.chkconf.TabIndex = 52
        Me.chkconf.Text = "Confezionamento"
        Me.chkconf.UseVisualStyleBackColor = True
        '
        'chksian
        '
        Me.chksian.AutoSize = True
        Me.chksian.Location = New System.Drawing.Point(797, 75)
        Me.chksian.Name = "chksian"
        Me.chksian.Size = New System.Drawing.Size(51, 19)
        Me.chksian.TabIndex = 51
        Me.chksian.Text = "Sian"
        Me.chksian.UseVisualStyleBackColor = True
        Me.chksian.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.cerca
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(776, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 55)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "Filtra"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbregscar
        '
        Me.cmbregscar.FormattingEnabled = True
        Me.cmbregscar.Location = New System.Drawing.Point(1010, 46)
        Me.cmbregscar.Name = "cmbregscar"
        Me.cmbregscar.Size = New System.Drawing.Size(263, 23)
        Me.cmbregscar.TabIndex = 49
        Me.cmbregscar.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1007, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Registro Scarico"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'chkscar
        '
        Me.chkscar.AutoSize = True
        Me.chkscar.Location = New System.Drawing.Point(86, 29)
        Me.chkscar.Name = "chkscar"
        Me.chkscar.Size = New System.Drawing.Size(67, 19)
        Me.chkscar.TabIndex = 47
        Me.chkscar.Text = "Scarico"
        Me.chkscar.UseVisualStyleBackColor = True
        '
        'cmbregcar
        '
        Me.cmbregcar.FormattingEnabled = True
        Me.cmbregcar.Location = New System.Drawing.Point(721, 46)
        Me.cmbregcar.Name = "cmbregcar"
        Me.cmbregcar.Size = New System.Drawing.Size(282, 23)
        Me.cmbregcar.TabIndex = 46
        Me.cmbregcar.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(718, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 15)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Registro Carico"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'chkcar
        '
        Me.chkcar.AutoSize = True
        Me.chkcar.Location = New System.Drawing.Point(10, 29)
        Me.chkcar.Name = "chkcar"
        Me.chkcar.Size = New System.Drawing.Size(61, 19)
        Me.chkcar.TabIndex = 0
        Me.chkcar.Text = "Carico"
        Me.chkcar.UseVisualStyleBackColor = True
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.cd, Me.codice, Me.cdsian, Me.confz, Me.dc, Me.idop, Me.ndoc, Me.ldoc})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle4
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.White
        Me.dtgrid.Location = New System.Drawing.Point(0, 117)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(890, 485)
        Me.dtgrid.TabIndex = 23
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'cd
        '
        Me.cd.FillWeight = 50.0!
        Me.cd.HeaderText = "Codice"
        Me.cd.Name = "cd"
        Me.cd.ReadOnly = True
        '
        'codice
        '
        Me.codice.FillWeight = 120.0!
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'cdsian
        '
        Me.cdsian.FillWeight = 50.0!
        Me.cdsian.HeaderText = "Codice Sian"
        Me.cdsian.Name = "cdsian"
        Me.cdsian.ReadOnly = True
        '
        'confz
        '
        Me.confz.FillWeight = 50.0!
        Me.confz.HeaderText = "Confez."
        Me.confz.Name = "confz"
        Me.confz.ReadOnly = True
        '
        'dc
        '
        Me.dc.FillWeight = 50.0!
        Me.dc.HeaderText = "Documento"
        Me.dc.Name = "dc"
        Me.dc.ReadOnly = True
        '
        'idop
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.idop.DefaultCellStyle = DataGridViewCellStyle2
        Me.idop.FillWeight = 30.0!
        Me.idop.HeaderText = "Id.Op"
        Me.idop.Name = "idop"
        Me.idop.ReadOnly = True
        '
        'ndoc
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ndoc.DefaultCellStyle = DataGridViewCellStyle5
        Me.ndoc.FillWeight = 30.0!
        Me.ndoc.HeaderText = "N.Doc"
        Me.ndoc.Name = "ndoc"
        Me.ndoc.ReadOnly = True
        '
        'ldoc
        '
        Me.ldoc.FillWeight = 25.0!
        Me.ldoc.HeaderText = "L.Doc"
        Me.ldoc.Name = "ldoc"
        Me.ldoc.ReadOnly = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'view_lista_nomeclatore_sian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 602)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_nomeclatore_sian"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista nomeclatore"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkcar As System.Windows.Forms.CheckBox
    Friend WithEvents cmbregscar As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkscar As System.Windows.Forms.CheckBox
    Friend WithEvents cmbregcar As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chksian As System.Windows.Forms.CheckBox
    Friend WithEvents chkdoc As System.Windows.Forms.CheckBox
    Friend WithEvents chkconf As System.Windows.Forms.CheckBox
    Friend WithEvents chklav As System.Windows.Forms.CheckBox
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cdsian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents confz As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ndoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ldoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
