''' <summary>
''' Start-up form that names the program's area and folder, locates its archive folder, paints a
''' blue-violet-red horizontal gradient, opens the voice form once displayed, and hands over to the
''' menu form on the button click.
''' </summary>
Friend Class FormAvvio

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.BluViolaRosa, Me, e.Graphics)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FormMenu.Show()
        Me.Close()
    End Sub

    Private Sub FormAvvio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LibIvana.clsGestioneCartelle.NomeArea = "LinguaItaliana\"
        LibIvana.clsGestioneCartelle.NomeProgramma = "Ortografia\"
        LibIvana.clsGestioneCartelle.TrovaCartellaArchivio()
        ImpostaForm(Me)
    End Sub

    Private Sub FormAvvio_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Pending window messages, including this form's first paint, are processed before
        ' FormVoce is shown.
        My.Application.DoEvents()
        FormVoce.Show()
        FormVoce.ImpostaVoce()
    End Sub
End Class
