' Declares the controls and per-instance state of the view_prodotti form. The constructor builds
' the controls, and Dispose releases the designer's component container before the base form
' cleans up. Each control is held in a WithEvents field. Alongside the controls sit a
' tabella_articoli instance, a manager_tabella_articoli created from stringa_di_connesione, three
' Boolean flags and an image path string. The field initializers run before the constructor body,
' so mng already exists when InitializeComponent runs.
Imports ixtelio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before any control field is read, because until then every
    ''' WithEvents field is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose runs even if releasing the container throws.
        Try
            ' The container is released only on an explicit dispose (disposing True), not when
            ' called from finalization. It is also skipped when components was never assigned and
            ' is still Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any handler with a Handles clause for a field is
    ''' attached when a control is assigned to it. Assigning a different control later moves the
    ''' handler to the new one.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbcatsian As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmborsian As System.Windows.Forms.ComboBox
    Friend WithEvents dtgriorspsian As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite its name, this field is a TextBox, so it offers free text rather than a list of
    ''' items.
    ''' </summary>
    Friend WithEvents cmbfornitore As System.Windows.Forms.TextBox
    Friend WithEvents chksian As System.Windows.Forms.CheckBox
    Friend WithEvents btnreg As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnorspec As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnaddum As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btncercaanag As System.Windows.Forms.Button
    Friend WithEvents btnagganag As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbbio As System.Windows.Forms.RadioButton
    Friend WithEvents rbdop As System.Windows.Forms.RadioButton
    Friend WithEvents rbacqua As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ImportaListinoCediToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaListinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaListinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents rbf5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbf4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbf3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbf2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txttiplist As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

    ''' <summary>
    ''' A new tabella_articoli is created for each form instance, and because the field is Public,
    ''' code outside the form can read or replace it.
    ''' </summary>
    Public info_articoli As New tabella_articoli

    ''' <summary>
    ''' Starts as True for every new form instance.
    ''' </summary>
    Dim nuovo As Boolean = True
    ''' <summary>
    ''' Built with stringa_di_connesione as a field initializer, so an exception from its
    ''' constructor makes New fail and the form is never created.
    ''' </summary>
    Dim mng As New manager_tabella_articoli(stringa_di_connesione)

    ''' <summary>
    ''' Starts as False for each instance.
    ''' </summary>
    Dim eseguiop As Boolean = False

    ''' <summary>
    ''' Stays Nothing until something assigns a path.
    ''' </summary>
    Dim pathimg As String
    ''' <summary>
    ''' Starts as False for each instance.
    ''' </summary>
    Dim tastiera As Boolean = False

End Class
