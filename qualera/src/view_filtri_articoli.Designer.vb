<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_filtri_articoli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_filtri_articoli))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lnkregistro = New System.Windows.Forms.LinkLabel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.chkef = New System.Windows.Forms.CheckBox
        Me.chkps = New System.Windows.Forms.CheckBox
        Me.chkbio = New System.Windows.Forms.CheckBox
        Me.chkct = New System.Windows.Forms.CheckBox
        Me.chkinconv = New System.Windows.Forms.CheckBox
        Me.chkattivaricerca = New System.Windows.Forms.CheckBox
        Me.lnkcategoria = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkorigine = New System.Windows.Forms.LinkLabel
        Me.lnktipologia = New System.Windows.Forms.LinkLabel
        Me.lnksoggetto = New System.Windows.Forms.LinkLabel
        Me.txtcategoria = New System.Windows.Forms.TextBox
        Me.txtorigine = New System.Windows.Forms.TextBox
        Me.txttipologia = New System.Windows.Forms.TextBox
        Me.txtfornitore = New System.Windows.Forms.TextBox
        Me.txtregistro = New System.Windows.Forms.TextBox
        Me.btnok = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lnkregistro, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkcategoria, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkorigine, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lnktipologia, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lnksoggetto, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcategoria, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtorigine, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txttipologia, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtfornitore, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtregistro, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnok, 2, 7)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(465, 253)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lnkregistro
        '
        Me.lnkregistro.AutoSize = True
        Me.lnkregistro.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkregistro.Location = New System.Drawing.Point(18, 20)
        Me.lnkregistro.Name = "lnkregistro"
        Me.lnkregistro.Size = New System.Drawing.Size(46, 26)
        Me.lnkregistro.TabIndex = 0
        Me.lnkregistro.TabStop = True
        Me.lnkregistro.Text = "Registro"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.chkef, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkps, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkbio, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkct, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkinconv, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkattivaricerca, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(70, 153)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(392, 48)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Location = New System.Drawing.Point(3, 26)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(86, 17)
        Me.chkef.TabIndex = 0
        Me.chkef.Text = "Est. a freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkps
        '
        Me.chkps.AutoSize = True
        Me.chkps.Location = New System.Drawing.Point(95, 26)
        Me.chkps.Name = "chkps"
        Me.chkps.Size = New System.Drawing.Size(88, 17)
        Me.chkps.TabIndex = 1
        Me.chkps.Text = "Prima Sperm."
        Me.chkps.UseVisualStyleBackColor = True
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Location = New System.Drawing.Point(189, 26)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(41, 17)
        Me.chkbio.TabIndex = 2
        Me.chkbio.Text = "Bio"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Location = New System.Drawing.Point(236, 26)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(58, 17)
        Me.chkct.TabIndex = 3
        Me.chkct.Text = "C. terzi"
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chkinconv
        '
        Me.chkinconv.AutoSize = True
        Me.chkinconv.Location = New System.Drawing.Point(300, 26)
        Me.chkinconv.Name = "chkinconv"
        Me.chkinconv.Size = New System.Drawing.Size(68, 17)
        Me.chkinconv.TabIndex = 4
        Me.chkinconv.Text = "In  conv."
        Me.chkinconv.UseVisualStyleBackColor = True
        '
        'chkattivaricerca
        '
        Me.chkattivaricerca.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.chkattivaricerca, 2)
        Me.chkattivaricerca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkattivaricerca.Location = New System.Drawing.Point(3, 3)
        Me.chkattivaricerca.Name = "chkattivaricerca"
        Me.chkattivaricerca.Size = New System.Drawing.Size(180, 17)
        Me.chkattivaricerca.TabIndex = 5
        Me.chkattivaricerca.Text = "Attiva lavorazioni"
        Me.chkattivaricerca.UseVisualStyleBackColor = True
        '
        'lnkcategoria
        '
        Me.lnkcategoria.AutoSize = True
        Me.lnkcategoria.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkcategoria.Location = New System.Drawing.Point(12, 46)
        Me.lnkcategoria.Name = "lnkcategoria"
        Me.lnkcategoria.Size = New System.Drawing.Size(52, 26)
        Me.lnkcategoria.TabIndex = 1
        Me.lnkcategoria.TabStop = True
        Me.lnkcategoria.Text = "Categoria"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(3, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 54)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Lavorazioni"
        '
        'lnkorigine
        '
        Me.lnkorigine.AutoSize = True
        Me.lnkorigine.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkorigine.Location = New System.Drawing.Point(24, 72)
        Me.lnkorigine.Name = "lnkorigine"
        Me.lnkorigine.Size = New System.Drawing.Size(40, 26)
        Me.lnkorigine.TabIndex = 2
        Me.lnkorigine.TabStop = True
        Me.lnkorigine.Text = "Origine"
        '
        'lnktipologia
        '
        Me.lnktipologia.AutoSize = True
        Me.lnktipologia.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnktipologia.Location = New System.Drawing.Point(14, 98)
        Me.lnktipologia.Name = "lnktipologia"
        Me.lnktipologia.Size = New System.Drawing.Size(50, 26)
        Me.lnktipologia.TabIndex = 3
        Me.lnktipologia.TabStop = True
        Me.lnktipologia.Text = "Tipologia"
        '
        'lnksoggetto
        '
        Me.lnksoggetto.AutoSize = True
        Me.lnksoggetto.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnksoggetto.Location = New System.Drawing.Point(14, 124)
        Me.lnksoggetto.Name = "lnksoggetto"
        Me.lnksoggetto.Size = New System.Drawing.Size(50, 26)
        Me.lnksoggetto.TabIndex = 4
        Me.lnksoggetto.TabStop = True
        Me.lnksoggetto.Text = "Soggetto"
        '
        'txtcategoria
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcategoria, 2)
        Me.txtcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcategoria.Location = New System.Drawing.Point(70, 49)
        Me.txtcategoria.Name = "txtcategoria"
        Me.txtcategoria.ReadOnly = True
        Me.txtcategoria.Size = New System.Drawing.Size(392, 20)
        Me.txtcategoria.TabIndex = 7
        '
        'txtorigine
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtorigine, 2)
        Me.txtorigine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtorigine.Location = New System.Drawing.Point(70, 75)
        Me.txtorigine.Name = "txtorigine"
        Me.txtorigine.ReadOnly = True
        Me.txtorigine.Size = New System.Drawing.Size(392, 20)
        Me.txtorigine.TabIndex = 8
        '
        'txttipologia
        '
        Me.txttipologia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipologia.Location = New System.Drawing.Point(70, 101)
        Me.txttipologia.Name = "txttipologia"
        Me.txttipologia.ReadOnly = True
        Me.txttipologia.Size = New System.Drawing.Size(200, 20)
        Me.txttipologia.TabIndex = 9
        '
        'txtfornitore
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtfornitore, 2)
        Me.txtfornitore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfornitore.Location = New System.Drawing.Point(70, 127)
        Me.txtfornitore.Name = "txtfornitore"
        Me.txtfornitore.ReadOnly = True
        Me.txtfornitore.Size = New System.Drawing.Size(392, 20)
        Me.txtfornitore.TabIndex = 10
        '
        'txtregistro
        '
        Me.txtregistro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtregistro.Location = New System.Drawing.Point(70, 23)
        Me.txtregistro.Name = "txtregistro"
        Me.txtregistro.ReadOnly = True
        Me.txtregistro.Size = New System.Drawing.Size(200, 20)
        Me.txtregistro.TabIndex = 6
        '
        'btnok
        '
        Me.btnok.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnok.Image = My.Resources.Resources.check1
        Me.btnok.Location = New System.Drawing.Point(393, 207)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(69, 42)
        Me.btnok.TabIndex = 12
        Me.btnok.Text = "Ok"
        Me.btnok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnok.UseVisualStyleBackColor = True
        '
        'view_filtri_articoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 258)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_filtri_articoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filtri"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lnkregistro As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkcategoria As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkorigine As System.Windows.Forms.LinkLabel
    Friend WithEvents lnktipologia As System.Windows.Forms.LinkLabel
    Friend WithEvents lnksoggetto As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtregistro As System.Windows.Forms.TextBox
    Friend WithEvents txtcategoria As System.Windows.Forms.TextBox
    Friend WithEvents txtorigine As System.Windows.Forms.TextBox
    Friend WithEvents txttipologia As System.Windows.Forms.TextBox
    Friend WithEvents txtfornitore As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkef As System.Windows.Forms.CheckBox
    Friend WithEvents chkps As System.Windows.Forms.CheckBox
    Friend WithEvents chkbio As System.Windows.Forms.CheckBox
    Friend WithEvents chkct As System.Windows.Forms.CheckBox
    Friend WithEvents chkinconv As System.Windows.Forms.CheckBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents chkattivaricerca As System.Windows.Forms.CheckBox
End Class
