<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_sposta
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_sposta))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtgiaccarico = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtreccarico = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsgeneralottorec = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssegnaLottoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtartcarico = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtannatacarico = New System.Windows.Forms.TextBox()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtgiacenza = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btncercarecscar = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtrecscarico = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsassegnalottomanuale = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtarticoloscarico = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtannatascarico = New System.Windows.Forms.TextBox()
        Me.txtqtascarico = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.txtdtopz = New System.Windows.Forms.MaskedTextBox()
        Me.txtnmanno = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaggmag = New System.Windows.Forms.Button()
        Me.txtora = New System.Windows.Forms.MaskedTextBox()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdisp = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(910, 335)
        Me.TabControl1.TabIndex = 198
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtgiaccarico)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.txtdisp)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(902, 309)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtgiaccarico
        '
        Me.txtgiaccarico.Location = New System.Drawing.Point(687, 206)
        Me.txtgiaccarico.Name = "txtgiaccarico"
        Me.txtgiaccarico.Size = New System.Drawing.Size(100, 20)
        Me.txtgiaccarico.TabIndex = 192
        Me.txtgiaccarico.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 11
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel12, 9, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtreccarico, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtartcarico, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtannatacarico, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtnote, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 74)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(896, 85)
        Me.TableLayoutPanel3.TabIndex = 191
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label14.Location = New System.Drawing.Point(75, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 51)
        Me.Label14.TabIndex = 193
        Me.Label14.Text = "Note"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Button4)
        Me.Panel12.Controls.Add(Me.btnannullannata)
        Me.Panel12.Location = New System.Drawing.Point(811, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(62, 28)
        Me.Panel12.TabIndex = 193
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(2, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 195
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(31, 0)
        Me.btnannullannata.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(28, 25)
        Me.btnannullannata.TabIndex = 121
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(206, 2)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 194
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtreccarico
        '
        Me.txtreccarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtreccarico.ContextMenuStrip = Me.ContextMenuStrip5
        Me.txtreccarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtreccarico.Location = New System.Drawing.Point(110, 6)
        Me.txtreccarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtreccarico.Name = "txtreccarico"
        Me.txtreccarico.ReadOnly = True
        Me.txtreccarico.Size = New System.Drawing.Size(92, 20)
        Me.txtreccarico.TabIndex = 5
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsgeneralottorec, Me.AssegnaLottoManualeToolStripMenuItem})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(196, 48)
        '
        'tlsgeneralottorec
        '
        Me.tlsgeneralottorec.Name = "tlsgeneralottorec"
        Me.tlsgeneralottorec.Size = New System.Drawing.Size(195, 22)
        Me.tlsgeneralottorec.Text = "Genera lotto"
        '
        'AssegnaLottoManualeToolStripMenuItem
        '
        Me.AssegnaLottoManualeToolStripMenuItem.Name = "AssegnaLottoManualeToolStripMenuItem"
        Me.AssegnaLottoManualeToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.AssegnaLottoManualeToolStripMenuItem.Text = "Assegna lotto manuale"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 5)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 192
        Me.Label8.Text = "Recipiente di  carico"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtartcarico
        '
        Me.txtartcarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtartcarico.Location = New System.Drawing.Point(287, 6)
        Me.txtartcarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtartcarico.Name = "txtartcarico"
        Me.txtartcarico.ReadOnly = True
        Me.txtartcarico.Size = New System.Drawing.Size(388, 20)
        Me.txtartcarico.TabIndex = 197
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(239, 5)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 193
        Me.Label10.Text = "Articolo"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(681, 5)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 198
        Me.Label12.Text = "Annata"
        '
        'txtannatacarico
        '
        Me.txtannatacarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatacarico.Location = New System.Drawing.Point(728, 6)
        Me.txtannatacarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtannatacarico.Name = "txtannatacarico"
        Me.txtannatacarico.ReadOnly = True
        Me.txtannatacarico.Size = New System.Drawing.Size(77, 20)
        Me.txtannatacarico.TabIndex = 199
        '
        'txtnote
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtnote, 6)
        Me.txtnote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnote.Location = New System.Drawing.Point(111, 37)
        Me.txtnote.MaxLength = 300
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(564, 45)
        Me.txtnote.TabIndex = 200
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 12
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtgiacenza, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btncercarecscar, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtrecscarico, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtarticoloscarico, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtannatascarico, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtqtascarico, 11, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 10, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(896, 37)
        Me.TableLayoutPanel2.TabIndex = 190
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(726, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(62, 28)
        Me.Panel1.TabIndex = 197
        Me.Panel1.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(3, 0)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 195
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(32, 0)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 121
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtgiacenza
        '
        Me.txtgiacenza.Location = New System.Drawing.Point(297, 6)
        Me.txtgiacenza.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtgiacenza.Name = "txtgiacenza"
        Me.txtgiacenza.ReadOnly = True
        Me.txtgiacenza.Size = New System.Drawing.Size(96, 20)
        Me.txtgiacenza.TabIndex = 192
        Me.txtgiacenza.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(239, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(52, 22)
        Me.Label9.TabIndex = 192
        Me.Label9.Text = "Giacenza"
        Me.Label9.Visible = False
        '
        'btncercarecscar
        '
        Me.btncercarecscar.Image = My.Resources.Resources._16bin
        Me.btncercarecscar.Location = New System.Drawing.Point(206, 2)
        Me.btncercarecscar.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercarecscar.Name = "btncercarecscar"
        Me.btncercarecscar.Size = New System.Drawing.Size(28, 25)
        Me.btncercarecscar.TabIndex = 193
        Me.btncercarecscar.TabStop = False
        Me.btncercarecscar.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(399, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(42, 22)
        Me.Label11.TabIndex = 187
        Me.Label11.Text = "Articolo"
        '
        'txtrecscarico
        '
        Me.txtrecscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtrecscarico.ContextMenuStrip = Me.ContextMenuStrip6
        Me.txtrecscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrecscarico.Location = New System.Drawing.Point(112, 6)
        Me.txtrecscarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtrecscarico.Name = "txtrecscarico"
        Me.txtrecscarico.ReadOnly = True
        Me.txtrecscarico.Size = New System.Drawing.Size(90, 20)
        Me.txtrecscarico.TabIndex = 5
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsassegnalottomanuale})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(224, 26)
        '
        'tlsassegnalottomanuale
        '
        Me.tlsassegnalottomanuale.Name = "tlsassegnalottomanuale"
        Me.tlsassegnalottomanuale.Size = New System.Drawing.Size(223, 22)
        Me.tlsassegnalottomanuale.Text = "Assegna lotto manualmente"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(2, 5)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 13)
        Me.Label13.TabIndex = 192
        Me.Label13.Text = "Recipiente di scarico"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtarticoloscarico
        '
        Me.txtarticoloscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtarticoloscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtarticoloscarico.Location = New System.Drawing.Point(447, 6)
        Me.txtarticoloscarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtarticoloscarico.Name = "txtarticoloscarico"
        Me.txtarticoloscarico.ReadOnly = True
        Me.txtarticoloscarico.Size = New System.Drawing.Size(150, 20)
        Me.txtarticoloscarico.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(603, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(41, 22)
        Me.Label4.TabIndex = 194
        Me.Label4.Text = "Annata"
        '
        'txtannatascarico
        '
        Me.txtannatascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatascarico.Location = New System.Drawing.Point(650, 6)
        Me.txtannatascarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtannatascarico.Name = "txtannatascarico"
        Me.txtannatascarico.ReadOnly = True
        Me.txtannatascarico.Size = New System.Drawing.Size(70, 20)
        Me.txtannatascarico.TabIndex = 10
        '
        'txtqtascarico
        '
        Me.txtqtascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtascarico.Location = New System.Drawing.Point(824, 6)
        Me.txtqtascarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqtascarico.Name = "txtqtascarico"
        Me.txtqtascarico.Size = New System.Drawing.Size(69, 20)
        Me.txtqtascarico.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(794, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(24, 22)
        Me.Label5.TabIndex = 196
        Me.Label5.Text = "Qtà"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 11
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdtopz, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnmanno, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnaggmag, 10, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtora, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbmagazzino, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnum, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(896, 34)
        Me.TableLayoutPanel1.TabIndex = 189
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(265, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LinkLabel3.Size = New System.Drawing.Size(53, 18)
        Me.LinkLabel3.TabIndex = 194
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Data opz."
        '
        'txtdtopz
        '
        Me.txtdtopz.Location = New System.Drawing.Point(324, 6)
        Me.txtdtopz.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtopz.Mask = "00/00/0000"
        Me.txtdtopz.Name = "txtdtopz"
        Me.txtdtopz.Size = New System.Drawing.Size(70, 20)
        Me.txtdtopz.TabIndex = 193
        Me.txtdtopz.ValidatingType = GetType(Date)
        '
        'txtnmanno
        '
        Me.txtnmanno.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtnmanno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnmanno.Location = New System.Drawing.Point(56, 6)
        Me.txtnmanno.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnmanno.Name = "txtnmanno"
        Me.txtnmanno.ReadOnly = True
        Me.txtnmanno.Size = New System.Drawing.Size(79, 20)
        Me.txtnmanno.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbilitaPerModificaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 26)
        '
        'AbilitaPerModificaToolStripMenuItem
        '
        Me.AbilitaPerModificaToolStripMenuItem.Name = "AbilitaPerModificaToolStripMenuItem"
        Me.AbilitaPerModificaToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AbilitaPerModificaToolStripMenuItem.Text = "Abilita per modifica"
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16bin
        Me.btnaggmag.Location = New System.Drawing.Point(866, 2)
        Me.btnaggmag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(28, 25)
        Me.btnaggmag.TabIndex = 163
        Me.btnaggmag.TabStop = False
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'txtora
        '
        Me.txtora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtora.Location = New System.Drawing.Point(433, 6)
        Me.txtora.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtora.Mask = "00:00"
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(43, 20)
        Me.txtora.TabIndex = 3
        Me.txtora.ValidatingType = GetType(Date)
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmagazzino.Location = New System.Drawing.Point(518, 6)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(344, 20)
        Me.cmbmagazzino.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(403, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(24, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ora"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(482, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label19.Size = New System.Drawing.Size(31, 18)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Mag."
        '
        'txtnum
        '
        Me.txtnum.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Location = New System.Drawing.Point(200, 6)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.ReadOnly = True
        Me.txtnum.Size = New System.Drawing.Size(59, 20)
        Me.txtnum.TabIndex = 1
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbilitaPerModificaToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(179, 26)
        '
        'AbilitaPerModificaToolStripMenuItem1
        '
        Me.AbilitaPerModificaToolStripMenuItem1.Name = "AbilitaPerModificaToolStripMenuItem1"
        Me.AbilitaPerModificaToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.AbilitaPerModificaToolStripMenuItem1.Text = "Abilita per modifica"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(141, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(53, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Numero   "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(47, 18)
        Me.Label6.TabIndex = 193
        Me.Label6.Text = "N.°Anno"
        '
        'txtdisp
        '
        Me.txtdisp.Location = New System.Drawing.Point(70, 168)
        Me.txtdisp.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdisp.Name = "txtdisp"
        Me.txtdisp.ReadOnly = True
        Me.txtdisp.Size = New System.Drawing.Size(100, 20)
        Me.txtdisp.TabIndex = 196
        Me.txtdisp.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 171)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 195
        Me.Label7.Text = "Disponibilità"
        Me.Label7.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.ToolStripSeparator1, Me.btnsalva, Me.ToolStripSeparator3, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip1.TabIndex = 197
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Size = New System.Drawing.Size(52, 67)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(62, 67)
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'btncerca
        '
        Me.btncerca.Image = My.Resources.Resources.cerca
        Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncerca.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btncerca.Size = New System.Drawing.Size(62, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        Me.ToolStripSeparator4.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.calend
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(68, 67)
        Me.ToolStripButton1.Text = "Ultima Op."
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.chect
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(74, 67)
        Me.ToolStripButton2.Text = "Salva regola"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'view_sposta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 405)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_sposta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Travasa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtreccarico As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btncercarecscar As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtrecscarico As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtarticoloscarico As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtannatascarico As System.Windows.Forms.TextBox
    Friend WithEvents txtqtascarico As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtnmanno As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbilitaPerModificaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnaggmag As System.Windows.Forms.Button
    Friend WithEvents txtora As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtnum As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbilitaPerModificaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtdisp As System.Windows.Forms.TextBox
    Friend WithEvents txtgiacenza As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtgiaccarico As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtartcarico As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtannatacarico As System.Windows.Forms.TextBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btnannullannata As System.Windows.Forms.Button
    Friend WithEvents txtdtopz As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlsgeneralottorec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssegnaLottoManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlsassegnalottomanuale As System.Windows.Forms.ToolStripMenuItem
End Class
