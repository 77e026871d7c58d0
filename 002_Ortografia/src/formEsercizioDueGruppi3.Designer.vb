<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formEsercizioDueGruppi3
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents mnuaumenta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuriduci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFont As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents LabelParola As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.UsaCasellaDiTestoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaumenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuriduci = New System.Windows.Forms.ToolStripMenuItem()
        Me.EserciziCompletatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriFoglioOpenOfficeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaSchedaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCol = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGrigio = New System.Windows.Forms.ToolStripMenuItem()
        Me.WinFormResizer1 = New FengariSystem.Windows.Forms.WinFormResizer(Me.components)
        Me.LabelParola = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CtrlEsattiErratiOrizzontale1 = New LibIvana.ctrlEsattiErratiOrizzontale()
        Me.ButtonModello = New System.Windows.Forms.Button()
        Me.CtrlDueSintesiAvanti1 = New libTastiere.CtrlDueSintesiAvanti()
        Me.MainMenu1.SuspendLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsaCasellaDiTestoToolStripMenuItem, Me.mnuFont, Me.EserciziCompletatiToolStripMenuItem, Me.StampaSchedaToolStripMenuItem, Me.mnuEsci})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(947, 24)
        Me.MainMenu1.TabIndex = 42
        '
        'UsaCasellaDiTestoToolStripMenuItem
        '
        Me.UsaCasellaDiTestoToolStripMenuItem.Name = "UsaCasellaDiTestoToolStripMenuItem"
        Me.UsaCasellaDiTestoToolStripMenuItem.Size = New System.Drawing.Size(118, 20)
        Me.UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
        '
        'mnuFont
        '
        Me.mnuFont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuaumenta, Me.mnuriduci})
        Me.mnuFont.Name = "mnuFont"
        Me.mnuFont.Size = New System.Drawing.Size(43, 20)
        Me.mnuFont.Text = "&Font"
        '
        'mnuaumenta
        '
        Me.mnuaumenta.Name = "mnuaumenta"
        Me.mnuaumenta.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Oemplus), System.Windows.Forms.Keys)
        Me.mnuaumenta.Size = New System.Drawing.Size(212, 22)
        Me.mnuaumenta.Text = "aumenta"
        '
        'mnuriduci
        '
        Me.mnuriduci.Name = "mnuriduci"
        Me.mnuriduci.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.OemMinus), System.Windows.Forms.Keys)
        Me.mnuriduci.Size = New System.Drawing.Size(212, 22)
        Me.mnuriduci.Text = "riduci"
        '
        'EserciziCompletatiToolStripMenuItem
        '
        Me.EserciziCompletatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriFoglioOpenOfficeToolStripMenuItem, Me.SalvaPDFToolStripMenuItem})
        Me.EserciziCompletatiToolStripMenuItem.Name = "EserciziCompletatiToolStripMenuItem"
        Me.EserciziCompletatiToolStripMenuItem.Size = New System.Drawing.Size(117, 20)
        Me.EserciziCompletatiToolStripMenuItem.Text = "E&sercizi completati"
        '
        'ApriFoglioOpenOfficeToolStripMenuItem
        '
        Me.ApriFoglioOpenOfficeToolStripMenuItem.Name = "ApriFoglioOpenOfficeToolStripMenuItem"
        Me.ApriFoglioOpenOfficeToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ApriFoglioOpenOfficeToolStripMenuItem.Text = "Apri foglio OpenOffice"
        '
        'SalvaPDFToolStripMenuItem
        '
        Me.SalvaPDFToolStripMenuItem.Name = "SalvaPDFToolStripMenuItem"
        Me.SalvaPDFToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SalvaPDFToolStripMenuItem.Text = "Salva PDF"
        '
        'StampaSchedaToolStripMenuItem
        '
        Me.StampaSchedaToolStripMenuItem.Name = "StampaSchedaToolStripMenuItem"
        Me.StampaSchedaToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.StampaSchedaToolStripMenuItem.Text = "Stampa scheda"
        '
        'mnuEsci
        '
        Me.mnuEsci.Name = "mnuEsci"
        Me.mnuEsci.Size = New System.Drawing.Size(39, 20)
        Me.mnuEsci.Text = "&Esci"
        '
        'mnuCol
        '
        Me.mnuCol.Name = "mnuCol"
        Me.mnuCol.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCol.Size = New System.Drawing.Size(227, 24)
        Me.mnuCol.Text = "Colori"
        '
        'mnuGrigio
        '
        Me.mnuGrigio.Name = "mnuGrigio"
        Me.mnuGrigio.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuGrigio.Size = New System.Drawing.Size(227, 24)
        Me.mnuGrigio.Text = "Scala di grigi"
        '
        'WinFormResizer1
        '
        Me.WinFormResizer1.Name = "WinFormResizer1"
        Me.WinFormResizer1.ReferenceDpi = 120
        Me.WinFormResizer1.ReferenceHeight = 900
        Me.WinFormResizer1.ReferenceWidth = 1440
        Me.WinFormResizer1.SaveTargetBounds = False
        Me.WinFormResizer1.Target = Me
        '
        'LabelParola
        '
        Me.LabelParola.BackColor = System.Drawing.SystemColors.Window
        Me.LabelParola.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelParola.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelParola.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold)
        Me.LabelParola.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelParola.Location = New System.Drawing.Point(12, 49)
        Me.LabelParola.Name = "LabelParola"
        Me.LabelParola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelParola.Size = New System.Drawing.Size(902, 219)
        Me.LabelParola.TabIndex = 30
        Me.LabelParola.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelParola.UseCompatibleTextRendering = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 19.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(373, 378)
        Me.TextBox1.MaxLength = 2
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 40)
        Me.TextBox1.TabIndex = 74
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'CtrlEsattiErratiOrizzontale1
        '
        Me.CtrlEsattiErratiOrizzontale1.BackColor = System.Drawing.Color.Transparent
        Me.CtrlEsattiErratiOrizzontale1.ColoreEtichette = System.Drawing.Color.Black
        Me.CtrlEsattiErratiOrizzontale1.DimensioneFont = 10
        Me.CtrlEsattiErratiOrizzontale1.Location = New System.Drawing.Point(79, 598)
        Me.CtrlEsattiErratiOrizzontale1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CtrlEsattiErratiOrizzontale1.Name = "CtrlEsattiErratiOrizzontale1"
        Me.CtrlEsattiErratiOrizzontale1.Size = New System.Drawing.Size(251, 82)
        Me.CtrlEsattiErratiOrizzontale1.StringaErrati = "Errati"
        Me.CtrlEsattiErratiOrizzontale1.StringaEsatti = "Esatti"
        Me.CtrlEsattiErratiOrizzontale1.TabIndex = 75
        '
        'ButtonModello
        '
        Me.ButtonModello.Font = New System.Drawing.Font("Verdana", 28.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonModello.Location = New System.Drawing.Point(139, 251)
        Me.ButtonModello.Name = "ButtonModello"
        Me.ButtonModello.Size = New System.Drawing.Size(161, 87)
        Me.ButtonModello.TabIndex = 78
        Me.ButtonModello.Text = "g"
        Me.ButtonModello.UseCompatibleTextRendering = True
        Me.ButtonModello.UseVisualStyleBackColor = True
        Me.ButtonModello.Visible = False
        '
        'CtrlDueSintesiAvanti1
        '
        Me.CtrlDueSintesiAvanti1.BackColor = System.Drawing.Color.Transparent
        Me.CtrlDueSintesiAvanti1.ColorePulsante = System.Drawing.Color.WhiteSmoke
        Me.CtrlDueSintesiAvanti1.ColoreScansione = System.Drawing.Color.Red
        Me.CtrlDueSintesiAvanti1.FontPulsanti = New System.Drawing.Font("Verdana", 18.0!)
        Me.CtrlDueSintesiAvanti1.IntervalloScansione = 4
        Me.CtrlDueSintesiAvanti1.Location = New System.Drawing.Point(79, 362)
        Me.CtrlDueSintesiAvanti1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CtrlDueSintesiAvanti1.Name = "CtrlDueSintesiAvanti1"
        Me.CtrlDueSintesiAvanti1.PulsantiVisibili = True
        Me.CtrlDueSintesiAvanti1.Size = New System.Drawing.Size(830, 332)
        Me.CtrlDueSintesiAvanti1.TabIndex = 79
        Me.CtrlDueSintesiAvanti1.Testo1 = ""
        Me.CtrlDueSintesiAvanti1.Testo2 = ""
        Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
        Me.CtrlDueSintesiAvanti1.UsaSintesiVocale = True
        '
        'formEsercizioDueGruppi3
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.PaleTurquoise
        Me.ClientSize = New System.Drawing.Size(947, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonModello)
        Me.Controls.Add(Me.CtrlEsattiErratiOrizzontale1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LabelParola)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.CtrlDueSintesiAvanti1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 35)
        Me.Name = "formEsercizioDueGruppi3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents mnuEsci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCol As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGrigio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WinFormResizer1 As FengariSystem.Windows.Forms.WinFormResizer
    Friend WithEvents EserciziCompletatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriFoglioOpenOfficeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaSchedaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsaCasellaDiTestoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CtrlEsattiErratiOrizzontale1 As LibIvana.ctrlEsattiErratiOrizzontale
    Friend WithEvents ButtonModello As System.Windows.Forms.Button
    Friend WithEvents CtrlDueSintesiAvanti1 As libTastiere.CtrlDueSintesiAvanti
End Class
