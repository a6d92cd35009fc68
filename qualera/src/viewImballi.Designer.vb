<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewImballi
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
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.peso_netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.peso_lordo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tara = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtcerca)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 38)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cerca"
        '
        'txtcerca
        '
        Me.txtcerca.Location = New System.Drawing.Point(55, 9)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(300, 20)
        Me.txtcerca.TabIndex = 1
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.descrizione, Me.peso_netto, Me.peso_lordo, Me.tara})
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Location = New System.Drawing.Point(0, 38)
        Me.dtgrid.MultiSelect = False
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(584, 373)
        Me.dtgrid.TabIndex = 1
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'descrizione
        '
        Me.descrizione.HeaderText = "Descrizione"
        Me.descrizione.Name = "descrizione"
        Me.descrizione.ReadOnly = True
        '
        'peso_netto
        '
        Me.peso_netto.HeaderText = "Peso netto"
        Me.peso_netto.Name = "peso_netto"
        Me.peso_netto.ReadOnly = True
        '
        'peso_lordo
        '
        Me.peso_lordo.HeaderText = "Peso lordo"
        Me.peso_lordo.Name = "peso_lordo"
        Me.peso_lordo.ReadOnly = True
        '
        'tara
        '
        Me.tara.HeaderText = "Tara"
        Me.tara.Name = "tara"
        Me.tara.ReadOnly = True
        '
        'viewImballi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 411)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "viewImballi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imballi"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcerca As System.Windows.Forms.TextBox
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents peso_netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents peso_lordo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tara As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
