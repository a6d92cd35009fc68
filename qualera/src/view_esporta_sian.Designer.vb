<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_esporta_sian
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsesporta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsseleziona = New System.Windows.Forms.ToolStripButton()
        Me.tlsdeseleziona = New System.Windows.Forms.ToolStripButton()
        Me.dtgrid = New qualera.custom_grid()
        Me.c_invia = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c30 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c31 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c32 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c33 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c34 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c35 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c36 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c37 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c38 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c39 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c40 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsesporta, Me.ToolStripSeparator1, Me.tlsseleziona, Me.tlsdeseleziona})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'tlsesporta
        '
        Me.tlsesporta.Name = "tlsesporta"
        Me.tlsesporta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsesporta.Text = "Crea file Sian"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tlsseleziona
        '
        Me.tlsseleziona.Name = "tlsseleziona"
        Me.tlsseleziona.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsseleziona.Text = "Seleziona tutto"
        '
        'tlsdeseleziona
        '
        Me.tlsdeseleziona.Name = "tlsdeseleziona"
        Me.tlsdeseleziona.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsdeseleziona.Text = "Deseleziona tutto"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c_invia, Me.c01, Me.c02, Me.c03, Me.c04, Me.c05, Me.c06, Me.c07, Me.c08, Me.c09, Me.c10, Me.c11, Me.c12, Me.c13, Me.c14, Me.c15, Me.c16, Me.c17, Me.c18, Me.c19, Me.c20, Me.c21, Me.c22, Me.c23, Me.c24, Me.c25, Me.c26, Me.c27, Me.c28, Me.c29, Me.c30, Me.c31, Me.c32, Me.c33, Me.c34, Me.c35, Me.c36, Me.c37, Me.c38, Me.c39, Me.c40, Me.c41, Me.c42, Me.c43, Me.c44, Me.c45, Me.c46, Me.c47, Me.c48, Me.c49, Me.c50, Me.c51, Me.c52})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.TabIndex = 1
        '
        'c_invia
        '
        Me.c_invia.HeaderText = "Invia"
        Me.c_invia.Name = "c_invia"
        Me.c_invia.ReadOnly = False
        Me.c_invia.FillWeight = 30!
        '
        'c01
        '
        Me.c01.HeaderText = "CUAA"
        Me.c01.Name = "c01"
        Me.c01.ReadOnly = False
        '
        'c02
        '
        Me.c02.HeaderText = "Stabilimento"
        Me.c02.Name = "c02"
        Me.c02.ReadOnly = False
        '
        'c03
        '
        Me.c03.HeaderText = "N. operazione"
        Me.c03.Name = "c03"
        Me.c03.ReadOnly = False
        '
        'c04
        '
        Me.c04.HeaderText = "Data operazione"
        Me.c04.Name = "c04"
        Me.c04.ReadOnly = False
        '
        'c05
        '
        Me.c05.HeaderText = "N. documento"
        Me.c05.Name = "c05"
        Me.c05.ReadOnly = False
        '
        'c06
        '
        Me.c06.HeaderText = "Data documento"
        Me.c06.Name = "c06"
        Me.c06.ReadOnly = False
        '
        'c07
        '
        Me.c07.HeaderText = "Codice operazione"
        Me.c07.Name = "c07"
        Me.c07.ReadOnly = False
        '
        'c08
        '
        Me.c08.HeaderText = "Fornitore/cliente"
        Me.c08.Name = "c08"
        Me.c08.ReadOnly = False
        '
        'c09
        '
        Me.c09.HeaderText = "Committente"
        Me.c09.Name = "c09"
        Me.c09.ReadOnly = False
        '
        'c10
        '
        Me.c10.HeaderText = "Carico olive"
        Me.c10.Name = "c10"
        Me.c10.ReadOnly = False
        '
        'c11
        '
        Me.c11.HeaderText = "Scarico olive"
        Me.c11.Name = "c11"
        Me.c11.ReadOnly = False
        '
        'c12
        '
        Me.c12.HeaderText = "Recipiente"
        Me.c12.Name = "c12"
        Me.c12.ReadOnly = False
        '
        'c13
        '
        Me.c13.HeaderText = "Recipiente dest."
        Me.c13.Name = "c13"
        Me.c13.ReadOnly = False
        '
        'c14
        '
        Me.c14.HeaderText = "Stabilimento dest."
        Me.c14.Name = "c14"
        Me.c14.ReadOnly = False
        '
        'c15
        '
        Me.c15.HeaderText = "Categoria"
        Me.c15.Name = "c15"
        Me.c15.ReadOnly = False
        '
        'c16
        '
        Me.c16.HeaderText = "Categoria dest."
        Me.c16.Name = "c16"
        Me.c16.ReadOnly = False
        '
        'c17
        '
        Me.c17.HeaderText = "Origine"
        Me.c17.Name = "c17"
        Me.c17.ReadOnly = False
        '
        'c18
        '
        Me.c18.HeaderText = "Origine spec."
        Me.c18.Name = "c18"
        Me.c18.ReadOnly = False
        '
        'c19
        '
        Me.c19.HeaderText = "Origine dest."
        Me.c19.Name = "c19"
        Me.c19.ReadOnly = False
        '
        'c20
        '
        Me.c20.HeaderText = "Origine spec. dest."
        Me.c20.Name = "c20"
        Me.c20.ReadOnly = False
        '
        'c21
        '
        Me.c21.HeaderText = "Carico sansa"
        Me.c21.Name = "c21"
        Me.c21.ReadOnly = False
        '
        'c22
        '
        Me.c22.HeaderText = "Scarico sansa"
        Me.c22.Name = "c22"
        Me.c22.ReadOnly = False
        '
        'c23
        '
        Me.c23.HeaderText = "Carico olio sfuso"
        Me.c23.Name = "c23"
        Me.c23.ReadOnly = False
        '
        'c24
        '
        Me.c24.HeaderText = "Scarico olio sfuso"
        Me.c24.Name = "c24"
        Me.c24.ReadOnly = False
        '
        'c25
        '
        Me.c25.HeaderText = "Carico confezionato"
        Me.c25.Name = "c25"
        Me.c25.ReadOnly = False
        '
        'c26
        '
        Me.c26.HeaderText = "Scarico confezionato"
        Me.c26.Name = "c26"
        Me.c26.ReadOnly = False
        '
        'c27
        '
        Me.c27.HeaderText = "Perdite"
        Me.c27.Name = "c27"
        Me.c27.ReadOnly = False
        '
        'c28
        '
        Me.c28.HeaderText = "Lotto"
        Me.c28.Name = "c28"
        Me.c28.ReadOnly = False
        '
        'c29
        '
        Me.c29.HeaderText = "Note"
        Me.c29.Name = "c29"
        Me.c29.ReadOnly = False
        '
        'c30
        '
        Me.c30.HeaderText = "Conto terzi"
        Me.c30.Name = "c30"
        Me.c30.ReadOnly = True
        '
        'c31
        '
        Me.c31.HeaderText = "Prima spremitura"
        Me.c31.Name = "c31"
        Me.c31.ReadOnly = True
        '
        'c32
        '
        Me.c32.HeaderText = "Prima spremitura dest."
        Me.c32.Name = "c32"
        Me.c32.ReadOnly = True
        '
        'c33
        '
        Me.c33.HeaderText = "Estratto a freddo"
        Me.c33.Name = "c33"
        Me.c33.ReadOnly = True
        '
        'c34
        '
        Me.c34.HeaderText = "Estratto a freddo dest."
        Me.c34.Name = "c34"
        Me.c34.ReadOnly = True
        '
        'c35
        '
        Me.c35.HeaderText = "Biologico"
        Me.c35.Name = "c35"
        Me.c35.ReadOnly = True
        '
        'c36
        '
        Me.c36.HeaderText = "Biologico dest."
        Me.c36.Name = "c36"
        Me.c36.ReadOnly = True
        '
        'c37
        '
        Me.c37.HeaderText = "In conversione"
        Me.c37.Name = "c37"
        Me.c37.ReadOnly = True
        '
        'c38
        '
        Me.c38.HeaderText = "In conversione dest."
        Me.c38.Name = "c38"
        Me.c38.ReadOnly = True
        '
        'c39
        '
        Me.c39.HeaderText = "Non etichettato"
        Me.c39.Name = "c39"
        Me.c39.ReadOnly = True
        '
        'c40
        '
        Me.c40.HeaderText = "Flag 2"
        Me.c40.Name = "c40"
        Me.c40.ReadOnly = True
        '
        'c41
        '
        Me.c41.HeaderText = "Data raccolta"
        Me.c41.Name = "c41"
        Me.c41.ReadOnly = False
        '
        'c42
        '
        Me.c42.HeaderText = "Data molitura"
        Me.c42.Name = "c42"
        Me.c42.ReadOnly = False
        '
        'c43
        '
        Me.c43.HeaderText = "Annata"
        Me.c43.Name = "c43"
        Me.c43.ReadOnly = False
        '
        'c44
        '
        Me.c44.HeaderText = "Collarini dal"
        Me.c44.Name = "c44"
        Me.c44.ReadOnly = False
        '
        'c45
        '
        Me.c45.HeaderText = "Collarini al"
        Me.c45.Name = "c45"
        Me.c45.ReadOnly = False
        '
        'c46
        '
        Me.c46.HeaderText = "Capacità confezione"
        Me.c46.Name = "c46"
        Me.c46.ReadOnly = False
        '
        'c47
        '
        Me.c47.HeaderText = "Data certificato"
        Me.c47.Name = "c47"
        Me.c47.ReadOnly = False
        '
        'c48
        '
        Me.c48.HeaderText = "N. certificato"
        Me.c48.Name = "c48"
        Me.c48.ReadOnly = False
        '
        'c49
        '
        Me.c49.HeaderText = "Tipo (I/C)"
        Me.c49.Name = "c49"
        Me.c49.ReadOnly = False
        '
        'c50
        '
        Me.c50.HeaderText = "id_magazzino"
        Me.c50.Name = "c50"
        Me.c50.Visible = False
        Me.c50.ReadOnly = True
        '
        'c51
        '
        Me.c51.HeaderText = "id_operazione_precedente"
        Me.c51.Name = "c51"
        Me.c51.Visible = False
        Me.c51.ReadOnly = True
        '
        'c52
        '
        Me.c52.HeaderText = "anno"
        Me.c52.Name = "c52"
        Me.c52.Visible = False
        Me.c52.ReadOnly = True
        '
        'view_esporta_sian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_esporta_sian"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esporta registro Sian"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsesporta As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsseleziona As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsdeseleziona As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents c_invia As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c30 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c31 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c32 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c33 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c34 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c35 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c36 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c37 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c38 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c39 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c40 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c52 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
