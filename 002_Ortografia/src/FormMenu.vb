''' <summary>
''' Main menu of the program: it paints its own gradient background and sends the user to the other
''' sections. Each section button shows the matching sub-menu through its default form instance and
''' then closes this menu. When the menu is shown, it builds one font from the size of Button1's
''' font and gives it to every button placed directly on the form. The exit button closes FormVoce
''' and ends the application.
''' </summary>
Friend Class FormMenu

    '*** codice inserito in OnPaint per colorare la form a piacimento ***
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The gradient is redrawn on every paint, using the Graphics that the event supplies, so
        ' it is drawn again after each resize or redraw.
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.Verde_minerale, Me, e.Graphics)
    End Sub
    '********************************************


    Private Sub mnuInformazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInformazioni.Click
        ' Shows the information box with the program title, the version text and a gray colour
        ' choice.
        LibIvana.clsInformazioni.InformazioniMie("Ortografia MSP", "versione 2.5", LibIvana.clsInformazioni.QualiColori.gray, True)
    End Sub

    Private Sub FormMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FormVoce.Close()
        ' Any exception raised while closing this form after Application.Exit is ignored.
        Application.Exit()
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' The sub-menu is shown before this form closes, so one window stays open the whole time.
        ' The other section buttons below follow the same order.
        FormMenuGruppi.Show()

        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        FormMenuSuoniSimili.Show()

        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        FormMenuChiGhi.Show()

        Me.Close()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        FormMenuDoppie.Show()

        Me.Close()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        FormMenuCQ.Show()

        Me.Close()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        FormMenuAccento.Show()

        Me.Close()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        FormMenuApostrofo.Show()

        Me.Close()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        FormMenuH.Show()

        Me.Close()

    End Sub

    Private Sub FormMenu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' CInt rounds the button's font size to a whole number, so 11.25 becomes 11. The resulting
        ' font is stored in the shared FontDaUtilizzare.
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))

        'modifica effettuata 17/05/2013 in sostituzione dei tre quadratini comparsi sul pc in rete

        Try
            ' The loop only covers controls placed directly on the form. Buttons inside panels or
            ' group boxes are not reached.
            For Each Control As Control In Me.Controls
                If TypeOf Control Is Button Then
                    Control.Font = FontDaUtilizzare
                End If
            Next
        Catch ex As Exception
            ' If the first pass fails, the same pass is tried once more. A second failure is
            ' ignored, and buttons already updated keep the new font.
            Try
                For Each Control As Control In Me.Controls
                    If TypeOf Control Is Button Then
                        Control.Font = FontDaUtilizzare
                    End If
                Next
            Catch ex1 As Exception

            End Try

        End Try

    End Sub

    Private Sub mnuOpzioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpzioni.Click

        ' The options form opens in the same way as the sub-menus.
        FormConfigura.Show()

        Me.Close()
    End Sub
End Class
