' Stand-in written for this project, replacing the outside library LibIvana's class clsInformazioni.
Public Class clsInformazioni

    Public Enum QualiColori
        gray
    End Enum

    Public Shared Sub InformazioniMie(ByVal NomeProgramma As String, ByVal Versione As String, ByVal Colore As QualiColori, ByVal Modale As Boolean)
        Dim Finestra As New Form
        Finestra.Text = "Informazioni"
        Finestra.FormBorderStyle = FormBorderStyle.FixedDialog
        Finestra.StartPosition = FormStartPosition.CenterScreen
        Finestra.MaximizeBox = False
        Finestra.MinimizeBox = False
        Finestra.ShowInTaskbar = False
        Finestra.ClientSize = New Size(320, 150)

        Finestra.BackColor = Color.FromName(Colore.ToString)

        Dim EtichettaNome As New Label
        EtichettaNome.Text = NomeProgramma
        EtichettaNome.Font = New Font(Finestra.Font.FontFamily, 14, FontStyle.Bold)
        EtichettaNome.TextAlign = ContentAlignment.MiddleCenter
        EtichettaNome.SetBounds(10, 15, 300, 35)

        Dim EtichettaVersione As New Label
        EtichettaVersione.Text = Versione
        EtichettaVersione.TextAlign = ContentAlignment.MiddleCenter
        EtichettaVersione.SetBounds(10, 55, 300, 25)

        Dim BottoneOK As New Button
        BottoneOK.Text = "OK"
        BottoneOK.DialogResult = DialogResult.OK
        BottoneOK.BackColor = SystemColors.Control
        BottoneOK.SetBounds(120, 100, 80, 30)
        AddHandler BottoneOK.Click, Sub() Finestra.Close()

        Finestra.Controls.Add(EtichettaNome)
        Finestra.Controls.Add(EtichettaVersione)
        Finestra.Controls.Add(BottoneOK)
        Finestra.AcceptButton = BottoneOK

        If Modale Then
            Finestra.ShowDialog()
            Finestra.Dispose()
        Else
            Finestra.Show()
        End If
    End Sub

End Class
