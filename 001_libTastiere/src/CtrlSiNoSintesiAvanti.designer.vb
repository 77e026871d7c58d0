<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlSiNoSintesiAvanti
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtrlSiNoSintesiAvanti))
        Me.ButtonParlaSintesi = New System.Windows.Forms.Button()
        Me.ButtonAvanti = New System.Windows.Forms.Button()
        Me.TimerScansione = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonSi = New System.Windows.Forms.Button()
        Me.ButtonNo = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonParlaSintesi
        '
        Me.ButtonParlaSintesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonParlaSintesi.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonParlaSintesi.Image = CType(resources.GetObject("ButtonParlaSintesi.Image"), System.Drawing.Image)
        Me.ButtonParlaSintesi.Location = New System.Drawing.Point(3, 96)
        Me.ButtonParlaSintesi.Name = "ButtonParlaSintesi"
        Me.ButtonParlaSintesi.Size = New System.Drawing.Size(145, 87)
        Me.ButtonParlaSintesi.TabIndex = 78
        Me.ButtonParlaSintesi.UseVisualStyleBackColor = True
        '
        'ButtonAvanti
        '
        Me.ButtonAvanti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonAvanti.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAvanti.Image = CType(resources.GetObject("ButtonAvanti.Image"), System.Drawing.Image)
        Me.ButtonAvanti.Location = New System.Drawing.Point(154, 96)
        Me.ButtonAvanti.Name = "ButtonAvanti"
        Me.ButtonAvanti.Size = New System.Drawing.Size(145, 87)
        Me.ButtonAvanti.TabIndex = 79
        Me.ButtonAvanti.UseVisualStyleBackColor = True
        '
        'TimerScansione
        '
        '
        'ButtonSi
        '
        Me.ButtonSi.BackColor = System.Drawing.Color.Transparent
        Me.ButtonSi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSi.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSi.Image = CType(resources.GetObject("ButtonSi.Image"), System.Drawing.Image)
        Me.ButtonSi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSi.Location = New System.Drawing.Point(3, 3)
        Me.ButtonSi.Name = "ButtonSi"
        Me.ButtonSi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonSi.Size = New System.Drawing.Size(145, 87)
        Me.ButtonSi.TabIndex = 185
        Me.ButtonSi.TabStop = False
        Me.ButtonSi.Text = "VERO"
        Me.ButtonSi.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSi.UseVisualStyleBackColor = False
        '
        'ButtonNo
        '
        Me.ButtonNo.BackColor = System.Drawing.Color.Transparent
        Me.ButtonNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonNo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonNo.Image = CType(resources.GetObject("ButtonNo.Image"), System.Drawing.Image)
        Me.ButtonNo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNo.Location = New System.Drawing.Point(154, 3)
        Me.ButtonNo.Name = "ButtonNo"
        Me.ButtonNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonNo.Size = New System.Drawing.Size(145, 87)
        Me.ButtonNo.TabIndex = 186
        Me.ButtonNo.TabStop = False
        Me.ButtonNo.Text = "FALSO"
        Me.ButtonNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonNo.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSi, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonAvanti, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonParlaSintesi, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonNo, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(302, 186)
        Me.TableLayoutPanel1.TabIndex = 187
        '
        'CtrlSiNoSintesiAvanti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CtrlSiNoSintesiAvanti"
        Me.Size = New System.Drawing.Size(302, 186)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonParlaSintesi As System.Windows.Forms.Button
    Friend WithEvents ButtonAvanti As System.Windows.Forms.Button
    Friend WithEvents TimerScansione As System.Windows.Forms.Timer
    Public WithEvents ButtonSi As System.Windows.Forms.Button
    Public WithEvents ButtonNo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
