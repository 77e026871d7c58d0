''' <summary>
''' Menu of letter-group spelling exercises: each exercise button stores a text key in the shared
''' QualeEsercizio variable, shows the matching exercise form and closes this menu. Most buttons
''' open formEsercizioDueGruppi2 with a two-group key such as "gn  ni"; one opens a five-group form,
''' one a review form, one a sentence form, and Button5 goes back to FormMenu. When the form is
''' first shown, every button placed directly on it gets a font sized from Button1, and QualeMenu is
''' set to "Gruppi".
''' </summary>
Class FormMenuGruppi
    ''' <summary>
    ''' Repaints the whole background as a horizontal gradient in the library's AzzurroCupo scheme
    ''' on every paint; the base OnPaint is not called here.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.AzzurroCupo, Me, e.Graphics)
    End Sub


    Private Sub mnuOpzioni_Click(sender As System.Object, e As System.EventArgs)
        FormConfigura.Show()
        Me.Close()
    End Sub

    Private Sub mnuDocum_Click(sender As System.Object, e As System.EventArgs)
        ' Process.Start on a file path opens it with the program Windows associates with PDF
        ' files; it throws if the file cannot be opened, and nothing here catches that.
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\Ortografia.pdf")

    End Sub

    Private Sub FormMenuGruppi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load runs before Shown, so this shared setup is done before the font change below.
        ImpostaForm(Me)
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FormMenu.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The key is stored exactly as written, double spaces included; the key is assigned before
        ' the exercise form is shown and this menu closed.
        QualeEsercizio = "gna  gne  gni  gno   gnu"
        formEsercizioCinqueGruppi.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        QualeEsercizio = "gn  ni"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        QualeEsercizio = "gli  li"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        QualeEsercizio = "sc  s"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        QualeEsercizio = "sci  sce"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        QualeEsercizio = "sce  scie"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        QualeEsercizio = "sca  scia"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        QualeEsercizio = "sco  scio"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        QualeEsercizio = "scu  sciu"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub me_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' CInt rounds the Single size to the nearest integer with ties going to even, so 12.5
        ' becomes 12 and 13.5 becomes 14.
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))

        Try

            ' Only controls directly in Me.Controls are visited, so buttons inside panels or group
            ' boxes keep their own font.
            For Each c As Control In Me.Controls
                If TypeOf (c) Is Button Then
                    c.Font = FontDaUtilizzare
                End If
            Next
        Catch ex As Exception
            ' On any error the same loop runs once more; a second failure is swallowed and the
            ' method still continues.
            Try
                For Each c As Control In Me.Controls
                    If TypeOf (c) Is Button Then
                        c.Font = FontDaUtilizzare
                    End If
                Next
            Catch ex2 As Exception
            End Try

        End Try
        ' Reached in every case because both font attempts are inside Try blocks.
        QualeMenu = "Gruppi"

    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        QualeEsercizio = "schi  sci"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        ' Unlike the other keys, this one names the review exercise as a whole rather than a pair
        ' of groups.
        QualeEsercizio = "Ripasso Gruppi"
        formEsercizioRipassoDueColonne.Show()
        Me.Close()

    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        QualeEsercizio = "Gruppi"
        formEsercizioFrasi1.Show()
        Me.Close()

    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        QualeEsercizio = "sche  sce"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        QualeEsercizio = "sbr  spr"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        QualeEsercizio = "scr  sgr"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        QualeEsercizio = "sdr  str"
        formEsercizioDueGruppi2.Show()
        Me.Close()

    End Sub
End Class
