<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_declassa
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_declassa))
        Me.txtnmanno = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btnannatt = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtartcar = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtannatacarico = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btncercarecscar = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtrecscarico = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsgeneralottorec = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssegnaLottoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtarticoloscarico = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtannatascarico = New System.Windows.Forms.TextBox()
        Me.txtqtascarico = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.txtdtopz = New System.Windows.Forms.MaskedTextBox()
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
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.CambioCategoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambioOrigineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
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
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(875, 297)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 153.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel12, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtartcar, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtannatacarico, 4, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 74)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(869, 37)
        Me.TableLayoutPanel3.TabIndex = 191
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.btnannullannata)
        Me.Panel12.Controls.Add(Me.btnannatt)
        Me.Panel12.Location = New System.Drawing.Point(719, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(90, 28)
        Me.Panel12.TabIndex = 192
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(2, 1)
        Me.btnannullannata.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(28, 25)
        Me.btnannullannata.TabIndex = 121
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'btnannatt
        '
        Me.btnannatt.Image = My.Resources.Resources._16bin
        Me.btnannatt.Location = New System.Drawing.Point(60, 0)
        Me.btnannatt.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannatt.Name = "btnannatt"
        Me.btnannatt.Size = New System.Drawing.Size(28, 25)
        Me.btnannatt.TabIndex = 120
        Me.btnannatt.TabStop = False
        Me.btnannatt.UseVisualStyleBackColor = True
        Me.btnannatt.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 5)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 192
        Me.Label8.Text = "Articolo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtartcar
        '
        Me.txtartcar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtartcar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtartcar.Location = New System.Drawing.Point(49, 6)
        Me.txtartcar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtartcar.Name = "txtartcar"
        Me.txtartcar.ReadOnly = True
        Me.txtartcar.Size = New System.Drawing.Size(479, 20)
        Me.txtartcar.TabIndex = 192
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(533, 2)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 194
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(566, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 195
        Me.Label7.Text = "Annata"
        '
        'txtannatacarico
        '
        Me.txtannatacarico.Location = New System.Drawing.Point(613, 6)
        Me.txtannatacarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtannatacarico.Name = "txtannatacarico"
        Me.txtannatacarico.ReadOnly = True
        Me.txtannatacarico.Size = New System.Drawing.Size(100, 20)
        Me.txtannatacarico.TabIndex = 196
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btncercarecscar, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtrecscarico, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtarticoloscarico, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtannatascarico, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtqtascarico, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 8, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(869, 37)
        Me.TableLayoutPanel2.TabIndex = 190
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(699, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(62, 28)
        Me.Panel1.TabIndex = 194
        Me.Panel1.Visible = False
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
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(31, 0)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 121
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btncercarecscar
        '
        Me.btncercarecscar.Image = My.Resources.Resources._16bin
        Me.btncercarecscar.Location = New System.Drawing.Point(196, 2)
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
        Me.Label11.Location = New System.Drawing.Point(229, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(42, 22)
        Me.Label11.TabIndex = 187
        Me.Label11.Text = "Articolo"
        '
        'txtrecscarico
        '
        Me.txtrecscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtrecscarico.ContextMenuStrip = Me.ContextMenuStrip5
        Me.txtrecscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrecscarico.Location = New System.Drawing.Point(112, 6)
        Me.txtrecscarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtrecscarico.Name = "txtrecscarico"
        Me.txtrecscarico.ReadOnly = True
        Me.txtrecscarico.Size = New System.Drawing.Size(80, 20)
        Me.txtrecscarico.TabIndex = 5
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
        Me.txtarticoloscarico.Location = New System.Drawing.Point(277, 6)
        Me.txtarticoloscarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtarticoloscarico.Name = "txtarticoloscarico"
        Me.txtarticoloscarico.ReadOnly = True
        Me.txtarticoloscarico.Size = New System.Drawing.Size(283, 20)
        Me.txtarticoloscarico.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(566, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(41, 22)
        Me.Label4.TabIndex = 194
        Me.Label4.Text = "Annata"
        '
        'txtannatascarico
        '
        Me.txtannatascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatascarico.Location = New System.Drawing.Point(613, 6)
        Me.txtannatascarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtannatascarico.Name = "txtannatascarico"
        Me.txtannatascarico.ReadOnly = True
        Me.txtannatascarico.Size = New System.Drawing.Size(80, 20)
        Me.txtannatascarico.TabIndex = 10
        '
        'txtqtascarico
        '
        Me.txtqtascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtascarico.Location = New System.Drawing.Point(797, 6)
        Me.txtqtascarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqtascarico.Name = "txtqtascarico"
        Me.txtqtascarico.ReadOnly = True
        Me.txtqtascarico.Size = New System.Drawing.Size(69, 20)
        Me.txtqtascarico.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(767, 0)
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
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(869, 34)
        Me.TableLayoutPanel1.TabIndex = 189
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(265, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LinkLabel3.Size = New System.Drawing.Size(53, 18)
        Me.LinkLabel3.TabIndex = 200
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Data opz."
        '
        'txtdtopz
        '
        Me.txtdtopz.Location = New System.Drawing.Point(324, 6)
        Me.txtdtopz.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtopz.Mask = "00/00/0000"
        Me.txtdtopz.Name = "txtdtopz"
        Me.txtdtopz.Size = New System.Drawing.Size(76, 20)
        Me.txtdtopz.TabIndex = 192
        Me.txtdtopz.ValidatingType = GetType(Date)
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16bin
        Me.btnaggmag.Location = New System.Drawing.Point(839, 2)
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
        Me.txtora.Location = New System.Drawing.Point(438, 6)
        Me.txtora.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtora.Mask = "00:00"
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(40, 20)
        Me.txtora.TabIndex = 3
        Me.txtora.ValidatingType = GetType(Date)
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmagazzino.Location = New System.Drawing.Point(520, 6)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(315, 20)
        Me.cmbmagazzino.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(408, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(24, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ora"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(484, 0)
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.ToolStripSeparator1, Me.btnsalva, Me.ToolStripSeparator3, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(883, 70)
        Me.ToolStrip1.TabIndex = 199
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambioCategoriaToolStripMenuItem, Me.CambioOrigineToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.calend
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 67)
        Me.ToolStripButton1.Text = "Ultima Op."
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'CambioCategoriaToolStripMenuItem
        '
        Me.CambioCategoriaToolStripMenuItem.Name = "CambioCategoriaToolStripMenuItem"
        Me.CambioCategoriaToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.CambioCategoriaToolStripMenuItem.Text = "O1-Cambio categoria/Qualifica"
        '
        'CambioOrigineToolStripMenuItem
        '
        Me.CambioOrigineToolStripMenuItem.Name = "CambioOrigineToolStripMenuItem"
        Me.CambioOrigineToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.CambioOrigineToolStripMenuItem.Text = "N-Cambio origine/declassamento DOP"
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(883, 323)
        Me.TabControl1.TabIndex = 200
        '
        'view_declassa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 393)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_declassa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Declassa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtnmanno As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbilitaPerModificaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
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
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtartcar As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CambioCategoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambioOrigineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtannatacarico As System.Windows.Forms.TextBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btnannullannata As System.Windows.Forms.Button
    Friend WithEvents btnannatt As System.Windows.Forms.Button
    Friend WithEvents txtdtopz As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlsgeneralottorec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssegnaLottoManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
