' Menu form for the similar-sounds exercises. Each exercise button writes a label into the shared
' QualeEsercizio, opens the matching exercise form and closes this menu. The label is set before
' Show, so it is already in place when the exercise form is displayed. On Shown, the form applies
' a common font to its buttons and records itself in QualeMenu.
Imports LibIvana.clsColoriForm

Friend Class FormMenuSuoniSimili

    ''' <summary>
    ''' Every repaint fills the form background with a horizontal Plum gradient.
    ''' </summary>
    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        SfumaFormOrizzontale(QualiColori.Plum, Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Opens the configuration form and closes this menu.
    ''' </summary>
    Private Sub mnuOpzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormConfigura.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the PDF in the application folder with the shell's default handler.
    ''' </summary>
    Private Sub mnuDocum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' apre il manuale
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Ortografia.pdf")
    End Sub

    Private Sub FormMenuSuoniSimili_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ImpostaForm(Me)
    End Sub

    ''' <summary>
    ''' Returns to the main menu.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        FormMenu.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' These buttons all open formEsercizioDueLettere. They differ only by the QualeEsercizio text,
    ''' so each string must be kept exactly as written, including the double spaces.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        QualeEsercizio = "b  p"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        QualeEsercizio = "l  r"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        QualeEsercizio = "m  n"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click
        QualeEsercizio = "d  t"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        QualeEsercizio = "f  v"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        QualeEsercizio = "s  z"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' "c  g  duro" and "c  g  dolce" differ only by their last word.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        QualeEsercizio = "c  g  duro"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        QualeEsercizio = "c  g  dolce"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button10.Click
        QualeEsercizio = "q  g"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub FormMenuSuoniSimili_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' CInt rounds Button1's font size to a whole number, e.g. 14.25 becomes 14. The new font
        ' goes to each Button directly in Me.Controls; buttons inside containers are not reached.
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))
        Try
            For Each ctl As Control In Me.Controls
                If TypeOf ctl Is Button Then
                    ctl.Font = FontDaUtilizzare
                End If
            Next ctl
        Catch ex As Exception
            ' Retries the same loop once; a second exception is swallowed so the menu still opens.
            Try
                For Each ctl As Control In Me.Controls
                    If TypeOf ctl Is Button Then
                        ctl.Font = FontDaUtilizzare
                    End If
                Next ctl
            Catch ex2 As Exception
            End Try
        End Try
        ' Records this menu as the current one.
        QualeMenu = "SuoniSimili"
    End Sub

    ''' <summary>
    ''' The "mb  mp" pair opens formEsercizioDueGruppi1 instead of the two-letter form.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        QualeEsercizio = "mb  mp"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the two-column review for the whole group.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button12.Click
        QualeEsercizio = "Ripasso suoni simili"
        formEsercizioRipassoDueColonne.Show()
        Me.Close()
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button13.Click
        QualeEsercizio = "Suoni simili"
        formEsercizioFrasi1.Show()
        Me.Close()
    End Sub
End Class
