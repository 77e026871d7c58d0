''' <summary>
''' A menu form for the double-letter exercises. Each button stores a code in the shared
''' QualeEsercizio, shows the matching exercise form and closes this menu. Most buttons pass a
''' single letter to formEsercizioDueGruppi3, one sends "Ripasso Doppie" to
''' formEsercizioRipassoQuattroColonne, and one sends "Doppie" to formEsercizioFrasi1. When shown,
''' the form gives its buttons a common font and records QualeMenu as "Doppie". The code is always
''' assigned before the next form is shown and this one closed.
''' </summary>
Friend Class FormMenuDoppie
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Background painting is handed to LibIvana's clsColoriForm on every repaint, with the
        ' Turchese choice, this form and the paint Graphics.
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.Turchese, Me, e.Graphics)
    End Sub

    Private Sub mnuOpzioni_Click(sender As System.Object, e As System.EventArgs)
        FormConfigura.Show()
        Me.Close()
    End Sub

    Private Sub FormMenuDoppie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs the shared ImpostaForm setup on this form at load, which is before the Shown
        ' handler applies fonts.
        ImpostaForm(Me)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Returns to FormMenu without touching QualeEsercizio.
        FormMenu.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each letter button follows this pattern: Button1 sends "b" to formEsercizioDueGruppi3.
        QualeEsercizio = "b"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        QualeEsercizio = "c"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        QualeEsercizio = "d"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        QualeEsercizio = "f"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        QualeEsercizio = "g"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        QualeEsercizio = "l"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        QualeEsercizio = "m"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        QualeEsercizio = "n"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        QualeEsercizio = "p"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' CInt rounds the current size rather than truncating, so a Button1 size of 12.75 asks
        ' CreaFont for 13.
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))
        Try
            ' Me.Controls holds only direct children, so buttons nested inside containers keep
            ' their own font.
            For Each ctrlObj As Control In Me.Controls
                If TypeOf ctrlObj Is Button Then
                    ctrlObj.Font = FontDaUtilizzare
                End If
            Next
        Catch
            ' A failure in the first pass leads to one identical retry. A second failure is
            ' swallowed, which can leave some buttons on their old font.
            Try
                For Each ctrlObj As Control In Me.Controls
                    If TypeOf ctrlObj Is Button Then
                        ctrlObj.Font = FontDaUtilizzare
                    End If
                Next
            Catch
            End Try
        End Try
        ' QualeMenu is set even when both font passes failed, because every exception is caught
        ' above.
        QualeMenu = "Doppie"
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        QualeEsercizio = "r"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The review exercise takes a multi-word code instead of a letter and opens a different
        ' form.
        QualeEsercizio = "Ripasso Doppie"
        formEsercizioRipassoQuattroColonne.Show()
        Me.Close()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' The sentence exercise reuses the menu's name "Doppie" as its code.
        QualeEsercizio = "Doppie"
        formEsercizioFrasi1.Show()
        Me.Close()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        QualeEsercizio = "s"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        QualeEsercizio = "t"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        QualeEsercizio = "v"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' The last letter button, "z", follows the same pattern.
        QualeEsercizio = "z"
        formEsercizioDueGruppi3.Show()
        Me.Close()
    End Sub
End Class
