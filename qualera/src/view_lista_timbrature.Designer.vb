<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_timbrature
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_timbrature))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txttotass = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txttotord = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txttotstrord = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.e1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.U4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ORD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stror = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.delete = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(843, 94)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.88404!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.55389!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.09686!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.27831!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.91405!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotass, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsoggetto, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotord, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotstrord, 4, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(843, 74)
        Me.TableLayoutPanel1.TabIndex = 200
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dipendete"
        '
        'txttotass
        '
        Me.txttotass.BackColor = System.Drawing.Color.MistyRose
        Me.txttotass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotass.Location = New System.Drawing.Point(764, 22)
        Me.txttotass.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.txttotass.Name = "txttotass"
        Me.txttotass.ReadOnly = True
        Me.txttotass.Size = New System.Drawing.Size(76, 20)
        Me.txttotass.TabIndex = 196
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(764, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 199
        Me.Label5.Text = "Totale ass."
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsoggetto.Location = New System.Drawing.Point(3, 22)
        Me.txtsoggetto.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(323, 20)
        Me.txtsoggetto.TabIndex = 190
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Location = New System.Drawing.Point(332, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 39)
        Me.Panel2.TabIndex = 191
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.REFRES
        Me.Button2.Location = New System.Drawing.Point(50, 2)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 28)
        Me.Button2.TabIndex = 193
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(2, 2)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 28)
        Me.Button1.TabIndex = 189
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(442, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 191
        Me.Label2.Text = "Mese"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(442, 22)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 20)
        Me.DateTimePicker1.TabIndex = 192
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(578, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 197
        Me.Label3.Text = "Totale Ord."
        '
        'txttotord
        '
        Me.txttotord.BackColor = System.Drawing.Color.LightGreen
        Me.txttotord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotord.Location = New System.Drawing.Point(578, 22)
        Me.txttotord.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.txttotord.Name = "txttotord"
        Me.txttotord.ReadOnly = True
        Me.txttotord.Size = New System.Drawing.Size(90, 20)
        Me.txttotord.TabIndex = 194
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(674, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "Totale Str."
        '
        'txttotstrord
        '
        Me.txttotstrord.BackColor = System.Drawing.Color.Coral
        Me.txttotstrord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotstrord.Location = New System.Drawing.Point(674, 22)
        Me.txttotstrord.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.txttotstrord.Name = "txttotstrord"
        Me.txttotstrord.ReadOnly = True
        Me.txttotstrord.Size = New System.Drawing.Size(84, 20)
        Me.txttotstrord.TabIndex = 195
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.e1, Me.U1, Me.E2, Me.U2, Me.E3, Me.U3, Me.E4, Me.U4, Me.ORD, Me.stror, Me.ass, Me.anno, Me.delete})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 94)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(843, 269)
        Me.dtgrid.TabIndex = 3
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
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.codice.DefaultCellStyle = DataGridViewCellStyle6
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "Data"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'e1
        '
        Me.e1.FillWeight = 20.0!
        Me.e1.HeaderText = "E1"
        Me.e1.Name = "e1"
        Me.e1.ReadOnly = True
        '
        'U1
        '
        Me.U1.FillWeight = 20.0!
        Me.U1.HeaderText = "U1"
        Me.U1.Name = "U1"
        Me.U1.ReadOnly = True
        '
        'E2
        '
        Me.E2.FillWeight = 20.0!
        Me.E2.HeaderText = "E2"
        Me.E2.Name = "E2"
        Me.E2.ReadOnly = True
        '
        'U2
        '
        Me.U2.FillWeight = 20.0!
        Me.U2.HeaderText = "U2"
        Me.U2.Name = "U2"
        Me.U2.ReadOnly = True
        '
        'E3
        '
        Me.E3.FillWeight = 20.0!
        Me.E3.HeaderText = "E3"
        Me.E3.Name = "E3"
        Me.E3.ReadOnly = True
        '
        'U3
        '
        Me.U3.FillWeight = 20.0!
        Me.U3.HeaderText = "U3"
        Me.U3.Name = "U3"
        Me.U3.ReadOnly = True
        '
        'E4
        '
        Me.E4.FillWeight = 20.0!
        Me.E4.HeaderText = "E4"
        Me.E4.Name = "E4"
        Me.E4.ReadOnly = True
        '
        'U4
        '
        Me.U4.FillWeight = 20.0!
        Me.U4.HeaderText = "U4"
        Me.U4.Name = "U4"
        Me.U4.ReadOnly = True
        '
        'ORD
        '
        Me.ORD.FillWeight = 20.0!
        Me.ORD.HeaderText = "Ord."
        Me.ORD.Name = "ORD"
        Me.ORD.ReadOnly = True
        '
        'stror
        '
        Me.stror.FillWeight = 20.0!
        Me.stror.HeaderText = "Str."
        Me.stror.Name = "stror"
        Me.stror.ReadOnly = True
        '
        'ass
        '
        Me.ass.FillWeight = 20.0!
        Me.ass.HeaderText = "Ass."
        Me.ass.Name = "ass"
        Me.ass.ReadOnly = True
        '
        'anno
        '
        Me.anno.HeaderText = "anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'delete
        '
        Me.delete.FillWeight = 50.0!
        Me.delete.HeaderText = ""
        Me.delete.Name = "delete"
        Me.delete.ReadOnly = True
        Me.delete.Text = "Elimina"
        Me.delete.UseColumnTextForLinkValue = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 363)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(843, 55)
        Me.ToolStrip1.TabIndex = 23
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
        'view_lista_timbrature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(843, 418)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_timbrature"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista timbrature"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txttotass As System.Windows.Forms.TextBox
    Friend WithEvents txttotstrord As System.Windows.Forms.TextBox
    Friend WithEvents txttotord As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents e1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ORD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stror As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents delete As System.Windows.Forms.DataGridViewLinkColumn
End Class
