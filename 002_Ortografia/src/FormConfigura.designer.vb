<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfigura
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConfigura))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WinFormResizer1 = New FengariSystem.Windows.Forms.WinFormResizer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.TabPageModInput = New System.Windows.Forms.TabPage
        Me.CtrlImpostaScansione1 = New LibIvana.ctrlImpostaScansione
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBoxSintesivocale = New System.Windows.Forms.CheckBox
        Me.CheckBoxSuoni = New System.Windows.Forms.CheckBox
        Me.MainMenu1.SuspendLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPageModInput.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsciToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(888, 24)
        Me.MainMenu1.TabIndex = 31
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EsciToolStripMenuItem.Text = "&Esci"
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPageModInput)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(888, 636)
        Me.TabControl1.TabIndex = 34
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.CheckBoxSintesivocale)
        Me.TabPage4.Controls.Add(Me.CheckBoxSuoni)
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(880, 611)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Impostazioni didattiche"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioButton7)
        Me.Panel2.Controls.Add(Me.RadioButton6)
        Me.Panel2.Controls.Add(Me.RadioButton5)
        Me.Panel2.Location = New System.Drawing.Point(31, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 114)
        Me.Panel2.TabIndex = 28
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton7.Location = New System.Drawing.Point(3, 66)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(56, 18)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "corsivo"
        Me.RadioButton7.UseCompatibleTextRendering = True
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(3, 39)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(70, 18)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "maiuscolo"
        Me.RadioButton6.UseCompatibleTextRendering = True
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(3, 9)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "minuscolo"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'TabPageModInput
        '
        Me.TabPageModInput.Controls.Add(Me.CtrlImpostaScansione1)
        Me.TabPageModInput.Location = New System.Drawing.Point(4, 22)
        Me.TabPageModInput.Name = "TabPageModInput"
        Me.TabPageModInput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageModInput.Size = New System.Drawing.Size(880, 606)
        Me.TabPageModInput.TabIndex = 8
        Me.TabPageModInput.Text = "Modalità input"
        Me.TabPageModInput.UseVisualStyleBackColor = True
        '
        'CtrlImpostaScansione1
        '
        Me.CtrlImpostaScansione1.BackColor = System.Drawing.Color.Transparent
        Me.CtrlImpostaScansione1.IntervalloScansione = 4
        Me.CtrlImpostaScansione1.Location = New System.Drawing.Point(66, 78)
        Me.CtrlImpostaScansione1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CtrlImpostaScansione1.Name = "CtrlImpostaScansione1"
        Me.CtrlImpostaScansione1.Size = New System.Drawing.Size(533, 369)
        Me.CtrlImpostaScansione1.TabIndex = 0
        Me.CtrlImpostaScansione1.TipoInput = LibIvana.ctrlImpostaScansione.EnumTipoInput.Keyboard
        Me.CtrlImpostaScansione1.UtilizzaClic = False
        Me.CtrlImpostaScansione1.UtilizzaCursorePersonalizzato = True
        Me.CtrlImpostaScansione1.VisualizzaControlloPerClic = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 362)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(416, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Per modificare immagini e suoni di rinforzo sostituire i file nella cartella del p" & _
            "rogramma."
        '
        'CheckBoxSintesivocale
        '
        Me.CheckBoxSintesivocale.AutoSize = True
        Me.CheckBoxSintesivocale.Location = New System.Drawing.Point(34, 291)
        Me.CheckBoxSintesivocale.Name = "CheckBoxSintesivocale"
        Me.CheckBoxSintesivocale.Size = New System.Drawing.Size(121, 17)
        Me.CheckBoxSintesivocale.TabIndex = 30
        Me.CheckBoxSintesivocale.Text = "Utilizza intesi vocale"
        Me.CheckBoxSintesivocale.UseVisualStyleBackColor = True
        '
        'CheckBoxSuoni
        '
        Me.CheckBoxSuoni.AutoSize = True
        Me.CheckBoxSuoni.Location = New System.Drawing.Point(34, 249)
        Me.CheckBoxSuoni.Name = "CheckBoxSuoni"
        Me.CheckBoxSuoni.Size = New System.Drawing.Size(138, 17)
        Me.CheckBoxSuoni.TabIndex = 29
        Me.CheckBoxSuoni.Text = "Utilizza suoni di rinforzo"
        Me.CheckBoxSuoni.UseVisualStyleBackColor = True
        '
        'FormConfigura
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(888, 660)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(2, 27)
        Me.Name = "FormConfigura"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "tri"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPageModInput.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WinFormResizer1 As FengariSystem.Windows.Forms.WinFormResizer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPageModInput As System.Windows.Forms.TabPage
    Friend WithEvents CtrlImpostaScansione1 As LibIvana.ctrlImpostaScansione
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSintesivocale As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSuoni As System.Windows.Forms.CheckBox
End Class
