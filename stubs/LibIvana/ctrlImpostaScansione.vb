' Stand-in written for this project, replacing the outside library LibIvana's class ctrlImpostaScansione.
Public Class ctrlImpostaScansione
    Inherits UserControl

    Public Enum EnumTipoInput
        Keyboard = 0
        Mouse = 1
        Joystick = 2
        Altro = 3
    End Enum

    Private GruppoInput As New GroupBox
    Private OpzioniInput(3) As RadioButton
    Private EtichettaIntervallo As New Label
    Private NumeroIntervallo As New NumericUpDown
    Private SceltaCursore As New CheckBox
    Private SceltaClic As New CheckBox

    Public Sub New()
        Me.Size = New Size(533, 369)

        ' The program reads setting 0..3 as Mouse, Tastiera, BiTasto, MonoTasto.
        Dim Didascalie() As String = {"Mouse", "Tastiera (frecce e Invio)", "Due sensori (Spazio e Invio)", "Un sensore a scansione (Spazio)"}

        GruppoInput.Text = "Tipo di input"
        GruppoInput.BackColor = Color.Transparent
        GruppoInput.SetBounds(10, 10, 400, 160)
        For i As Integer = 0 To 3
            OpzioniInput(i) = New RadioButton
            OpzioniInput(i).Text = Didascalie(i)
            OpzioniInput(i).AutoSize = True
            OpzioniInput(i).Location = New Point(15, 25 + i * 32)
            GruppoInput.Controls.Add(OpzioniInput(i))
        Next
        OpzioniInput(0).Checked = True

        EtichettaIntervallo.Text = "Intervallo di scansione (x 0,25 s)"
        EtichettaIntervallo.AutoSize = True
        EtichettaIntervallo.BackColor = Color.Transparent
        EtichettaIntervallo.Location = New Point(10, 190)

        NumeroIntervallo.Minimum = 1
        NumeroIntervallo.Maximum = 40
        NumeroIntervallo.Value = 4
        NumeroIntervallo.SetBounds(260, 187, 60, 25)

        SceltaCursore.Text = "Cursore personalizzato"
        SceltaCursore.AutoSize = True
        SceltaCursore.BackColor = Color.Transparent
        SceltaCursore.Location = New Point(10, 230)

        SceltaClic.Text = "Utilizza clic"
        SceltaClic.AutoSize = True
        SceltaClic.BackColor = Color.Transparent
        SceltaClic.Location = New Point(10, 265)

        Me.Controls.Add(GruppoInput)
        Me.Controls.Add(EtichettaIntervallo)
        Me.Controls.Add(NumeroIntervallo)
        Me.Controls.Add(SceltaCursore)
        Me.Controls.Add(SceltaClic)
    End Sub

    Public Property TipoInput As EnumTipoInput
        Get
            For i As Integer = 0 To 3
                If OpzioniInput(i).Checked Then Return CType(i, EnumTipoInput)
            Next
            Return EnumTipoInput.Keyboard
        End Get
        Set(ByVal value As EnumTipoInput)
            Dim Indice As Integer = CInt(value)
            If Indice < 0 OrElse Indice > 3 Then Indice = 0
            OpzioniInput(Indice).Checked = True
        End Set
    End Property

    Public Property IntervalloScansione As Integer
        Get
            Return CInt(NumeroIntervallo.Value)
        End Get
        Set(ByVal value As Integer)
            NumeroIntervallo.Value = Math.Min(40, Math.Max(1, value))
        End Set
    End Property

    Public Property UtilizzaCursorePersonalizzato As Boolean
        Get
            Return SceltaCursore.Checked
        End Get
        Set(ByVal value As Boolean)
            SceltaCursore.Checked = value
        End Set
    End Property

    Public Property UtilizzaClic As Boolean
        Get
            Return SceltaClic.Checked
        End Get
        Set(ByVal value As Boolean)
            SceltaClic.Checked = value
        End Set
    End Property

    Public Property VisualizzaControlloPerClic As Boolean
        Get
            Return SceltaClic.Visible
        End Get
        Set(ByVal value As Boolean)
            SceltaClic.Visible = value
        End Set
    End Property

End Class
