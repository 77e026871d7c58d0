<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlSeiSintesiAvanti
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

    'richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtrlSeiSintesiAvanti))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ButtonParlaSintesi = New System.Windows.Forms.Button
        Me.ButtonAvanti = New System.Windows.Forms.Button
        Me.TimerScansione = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button1, 3)
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(288, 93)
        Me.Button1.TabIndex = 76
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button2, 3)
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(297, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(288, 93)
        Me.Button2.TabIndex = 77
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ButtonParlaSintesi
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ButtonParlaSintesi, 2)
        Me.ButtonParlaSintesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonParlaSintesi.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonParlaSintesi.Image = CType(resources.GetObject("ButtonParlaSintesi.Image"), System.Drawing.Image)
        Me.ButtonParlaSintesi.Location = New System.Drawing.Point(493, 311)
        Me.ButtonParlaSintesi.Name = "ButtonParlaSintesi"
        Me.ButtonParlaSintesi.Size = New System.Drawing.Size(190, 96)
        Me.ButtonParlaSintesi.TabIndex = 78
        Me.ButtonParlaSintesi.UseVisualStyleBackColor = True
        '
        'ButtonAvanti
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ButtonAvanti, 2)
        Me.ButtonAvanti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonAvanti.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAvanti.Image = CType(resources.GetObject("ButtonAvanti.Image"), System.Drawing.Image)
        Me.ButtonAvanti.Location = New System.Drawing.Point(689, 311)
        Me.ButtonAvanti.Name = "ButtonAvanti"
        Me.ButtonAvanti.Size = New System.Drawing.Size(197, 96)
        Me.ButtonAvanti.TabIndex = 79
        Me.ButtonAvanti.UseVisualStyleBackColor = True
        '
        'TimerScansione
        '
        '
        'Button3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button3, 3)
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(591, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(295, 93)
        Me.Button3.TabIndex = 80
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button4, 3)
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(3, 157)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(288, 93)
        Me.Button4.TabIndex = 81
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button5, 3)
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(297, 157)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(288, 93)
        Me.Button5.TabIndex = 82
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button6, 3)
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(591, 157)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(295, 93)
        Me.Button6.TabIndex = 83
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonAvanti, 7, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonParlaSintesi, 5, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.32432!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.51351!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.32432!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.51351!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.32432!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(889, 410)
        Me.TableLayoutPanel1.TabIndex = 84
        '
        'CtrlSeiSintesiAvanti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CtrlSeiSintesiAvanti"
        Me.Size = New System.Drawing.Size(889, 410)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ButtonParlaSintesi As System.Windows.Forms.Button
    Friend WithEvents ButtonAvanti As System.Windows.Forms.Button
    Friend WithEvents TimerScansione As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
