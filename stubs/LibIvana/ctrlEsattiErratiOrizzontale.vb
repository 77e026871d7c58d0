' Stand-in written for this project, replacing the outside library LibIvana's class ctrlEsattiErratiOrizzontale.
Public Class ctrlEsattiErratiOrizzontale
    Inherits UserControl

    Private EtichettaEsatti As New Label
    Private EtichettaErrati As New Label
    Private Faccia As New PictureBox

    Private ImmagineSi As Image
    Private ImmagineNo As Image

    Private mStringaEsatti As String = "Esatti"
    Private mStringaErrati As String = "Errati"
    Private mColoreEtichette As Color = Color.Black
    Private mDimensioneFont As Integer = 10
    Private mQuantiEsatti As Integer
    Private mQuantiErrati As Integer

    Public Sub New()
        Me.Size = New Size(251, 82)

        EtichettaEsatti.AutoSize = False
        EtichettaEsatti.TextAlign = ContentAlignment.MiddleLeft
        EtichettaEsatti.BackColor = Color.Transparent
        EtichettaErrati.AutoSize = False
        EtichettaErrati.TextAlign = ContentAlignment.MiddleLeft
        EtichettaErrati.BackColor = Color.Transparent

        Faccia.SizeMode = PictureBoxSizeMode.Zoom
        Faccia.BackColor = Color.Transparent
        Faccia.Visible = False

        Me.Controls.Add(EtichettaEsatti)
        Me.Controls.Add(EtichettaErrati)
        Me.Controls.Add(Faccia)

        DimensioneFont = 10
        AggiornaEtichette()
        Disponi()
    End Sub

    Public Property StringaEsatti As String
        Get
            Return mStringaEsatti
        End Get
        Set(ByVal value As String)
            mStringaEsatti = value
            AggiornaEtichette()
        End Set
    End Property

    Public Property StringaErrati As String
        Get
            Return mStringaErrati
        End Get
        Set(ByVal value As String)
            mStringaErrati = value
            AggiornaEtichette()
        End Set
    End Property

    Public Property ColoreEtichette As Color
        Get
            Return mColoreEtichette
        End Get
        Set(ByVal value As Color)
            mColoreEtichette = value
            EtichettaEsatti.ForeColor = value
            EtichettaErrati.ForeColor = value
        End Set
    End Property

    Public Property DimensioneFont As Integer
        Get
            Return mDimensioneFont
        End Get
        Set(ByVal value As Integer)
            If value < 1 Then value = 1
            mDimensioneFont = value
            Dim NuovoFont As New Font(Me.Font.FontFamily, value, FontStyle.Bold)
            EtichettaEsatti.Font = NuovoFont
            EtichettaErrati.Font = NuovoFont
        End Set
    End Property

    Public ReadOnly Property QuantiEsatti As Integer
        Get
            Return mQuantiEsatti
        End Get
    End Property

    Public ReadOnly Property QuantiErrati As Integer
        Get
            Return mQuantiErrati
        End Get
    End Property

    Public Sub Azzera()
        mQuantiEsatti = 0
        mQuantiErrati = 0
        AggiornaEtichette()
        NessunaFaccia()
    End Sub

    Public Sub Esatto()
        mQuantiEsatti += 1
        AggiornaEtichette()
        Faccia.Image = ImmagineSi
        Faccia.Visible = True
    End Sub

    Public Sub Errato()
        mQuantiErrati += 1
        AggiornaEtichette()
        Faccia.Image = ImmagineNo
        Faccia.Visible = True
    End Sub

    Public Sub NessunaFaccia()
        Faccia.Visible = False
    End Sub

    Public Sub ImpostaImmagini(ByVal FileSi As String, ByVal FileNo As String)
        ImmagineSi = CaricaImmagine(FileSi)
        ImmagineNo = CaricaImmagine(FileNo)
    End Sub

    ' Reads through a FileStream (MONO_IOMAP resolves the backslashes) and copies to a Bitmap
    ' so the stream can close; a missing file gives Nothing.
    Private Function CaricaImmagine(ByVal NomeFile As String) As Image
        If Not IO.File.Exists(NomeFile) Then Return Nothing
        Using Flusso As New IO.FileStream(NomeFile, IO.FileMode.Open, IO.FileAccess.Read)
            Using Originale As Image = Image.FromStream(Flusso)
                Return New Bitmap(Originale)
            End Using
        End Using
    End Function

    Private Sub AggiornaEtichette()
        EtichettaEsatti.Text = mStringaEsatti & " " & mQuantiEsatti.ToString()
        EtichettaErrati.Text = mStringaErrati & " " & mQuantiErrati.ToString()
    End Sub

    Private Sub Disponi()
        Dim Lato As Integer = Math.Max(1, Me.ClientSize.Height)
        Dim Larghezza As Integer = Math.Max(0, (Me.ClientSize.Width - Lato) \ 2)
        EtichettaEsatti.SetBounds(0, 0, Larghezza, Lato)
        EtichettaErrati.SetBounds(Larghezza, 0, Larghezza, Lato)
        Faccia.SetBounds(Larghezza * 2, 0, Lato, Lato)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Disponi()
    End Sub

End Class
