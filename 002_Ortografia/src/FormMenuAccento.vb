''' <summary>
''' Menu form for the accent exercises: each exercise button writes a label into the shared
''' QualeEsercizio variable, opens the form that runs that kind of exercise and then closes this
''' menu. Button5 returns to FormMenu instead. When the form is first shown, it gives its buttons
''' one common font and records "Accento" in QualeMenu. Painting fills the background with a
''' light-blue horizontal gradient.
''' </summary>
Class FormMenuAccento

    '----------------------------------------------------------------------------
    'COLORAZIONE FORM -EFFETTO SFUMATURA- 
    '----------------------------------------------------------------------------
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Passes the form itself and the paint Graphics, so the gradient is drawn again on every
        ' repaint.
        Call LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.AzzurroChiaro, Me, e.Graphics)
    End Sub
 
   
    Private Sub mnuOpzioni_Click(sender As System.Object, e As System.EventArgs)
        FormConfigura.Show()
        Me.Close()
    End Sub

    Private Sub mnuDocum_Click(sender As System.Object, e As System.EventArgs)
        ' Builds the path by joining the executable's folder and a backslash with Ortografia.pdf,
        ' then opens that file.
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Ortografia.pdf")
    End Sub

    Private Sub FormMenuAccento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call ImpostaForm(Me)
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        FormMenu.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Button1 and Button13 both open formEsercizioFrasi1 and differ only in the label they
        ' store.
        QualeEsercizio = "Accento"
        formEsercizioFrasi1.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The label is assigned before Show, so it is already set when the next form opens.
        ' Buttons 2, 3, 4, 7, 8, 9 and 10 all open formEsercizioFrasi2 and differ only in this
        ' string.
        QualeEsercizio = "e  è"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        QualeEsercizio = "la  là  li  lì"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        QualeEsercizio = "si  sì"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs)
        QualeEsercizio = "f  v"
        formEsercizioDueLettere.Show()
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        QualeEsercizio = "da  dà"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        QualeEsercizio = "di  dì"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        QualeEsercizio = "se  sè"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        QualeEsercizio = "ne  nè"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Me_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        'Visualizza pulsante premuto tutto standard come dimensione font
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size)) 'Valore arbitrario preso da pulsante 1

        ' FontDaUtilizzare takes Button1's size rounded by CInt: 8.25 gives 8, and 9.75 gives 10.
        ' The loop reaches only controls placed directly on the form, so buttons inside panels or
        ' group boxes keep their own font.
        Try
            For Each ctl As Control In Me.Controls
                If TypeOf ctl Is Button Then
                    ctl.Font = FontDaUtilizzare
                End If
            Next
        Catch ex As Exception
            ' If setting a font throws, the whole pass is repeated once from the first control. A
            ' second failure is swallowed, so the handler still goes on to set QualeMenu.
            Try
                For Each ctl As Control In Me.Controls
                    If TypeOf ctl Is Button Then
                        ctl.Font = FontDaUtilizzare
                    End If
                Next
            Catch ex2 As Exception
            End Try
        End Try


        QualeMenu = "Accento" ' questa variabile globale viene letta dal menu configura i colori, lo devo impostare su qualsiasi form, sono menu o sono esercizi

    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        QualeEsercizio = "mb  mp"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        QualeEsercizio = "Ripasso accento"
        ' Button12 is the only entry that opens the four-column review form.
        formEsercizioRipassoQuattroColonne.Show()
        Me.Close()
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs)
        QualeEsercizio = "Suoni simili"
        formEsercizioFrasi1.Show()
        Me.Close()
    End Sub
End Class
