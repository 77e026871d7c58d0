<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formEsercizioCinqueGruppi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents mnuaumenta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuriduci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFont As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents LabelParola As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.CtrlCinqueSintesiAvanti1 = New libTastiere.CtrlCinqueSintesiAvanti()
        Me.ButtonModello = New System.Windows.Forms.Button()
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
        Me.LabelParola.Size = New System.Drawing.Size(902, 189)
        Me.LabelParola.TabIndex = 30
        Me.LabelParola.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelParola.UseCompatibleTextRendering = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 19.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(373, 383)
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
        Me.CtrlEsattiErratiOrizzontale1.Location = New System.Drawing.Point(69, 581)
        Me.CtrlEsattiErratiOrizzontale1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CtrlEsattiErratiOrizzontale1.Name = "CtrlEsattiErratiOrizzontale1"
        Me.CtrlEsattiErratiOrizzontale1.Size = New System.Drawing.Size(251, 82)
        Me.CtrlEsattiErratiOrizzontale1.StringaErrati = "Errati"
        Me.CtrlEsattiErratiOrizzontale1.StringaEsatti = "Esatti"
        Me.CtrlEsattiErratiOrizzontale1.TabIndex = 78
        '
        'CtrlCinqueSintesiAvanti1
        '
        Me.CtrlCinqueSintesiAvanti1.BackColor = System.Drawing.Color.Transparent
        Me.CtrlCinqueSintesiAvanti1.ColorePulsante = System.Drawing.Color.WhiteSmoke
        Me.CtrlCinqueSintesiAvanti1.ColoreScansione = System.Drawing.Color.Red
        Me.CtrlCinqueSintesiAvanti1.FontPulsanti = New System.Drawing.Font("Verdana", 18.0!)
        Me.CtrlCinqueSintesiAvanti1.IntervalloScansione = 4
        Me.CtrlCinqueSintesiAvanti1.Location = New System.Drawing.Point(12, 362)
        Me.CtrlCinqueSintesiAvanti1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CtrlCinqueSintesiAvanti1.Name = "CtrlCinqueSintesiAvanti1"
        Me.CtrlCinqueSintesiAvanti1.PulsantiVisibili = True
        Me.CtrlCinqueSintesiAvanti1.Size = New System.Drawing.Size(930, 332)
        Me.CtrlCinqueSintesiAvanti1.TabIndex = 79
        Me.CtrlCinqueSintesiAvanti1.Testo1 = ""
        Me.CtrlCinqueSintesiAvanti1.Testo2 = ""
        Me.CtrlCinqueSintesiAvanti1.Testo3 = ""
        Me.CtrlCinqueSintesiAvanti1.Testo4 = ""
        Me.CtrlCinqueSintesiAvanti1.Testo5 = ""
        Me.CtrlCinqueSintesiAvanti1.TipoInput = libTastiere.CtrlCinqueSintesiAvanti.TipologiaInput.Tastiera
        Me.CtrlCinqueSintesiAvanti1.UsaSintesiVocale = True
        '
        'ButtonModello
        '
        Me.ButtonModello.Font = New System.Drawing.Font("Verdana", 28.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonModello.Location = New System.Drawing.Point(69, 306)
        Me.ButtonModello.Name = "ButtonModello"
        Me.ButtonModello.Size = New System.Drawing.Size(161, 87)
        Me.ButtonModello.TabIndex = 80
        Me.ButtonModello.Text = "g"
        Me.ButtonModello.UseCompatibleTextRendering = True
        Me.ButtonModello.UseVisualStyleBackColor = True
        Me.ButtonModello.Visible = False
        '
        'formEsercizioCinqueGruppi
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
        Me.Controls.Add(Me.CtrlCinqueSintesiAvanti1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 35)
        Me.Name = "formEsercizioCinqueGruppi"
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
    Friend WithEvents CtrlCinqueSintesiAvanti1 As libTastiere.CtrlCinqueSintesiAvanti
    Friend WithEvents ButtonModello As System.Windows.Forms.Button
End Class
