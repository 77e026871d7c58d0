' Menu of apostrophe exercises: each exercise button stores a key in the shared QualeEsercizio,
' shows the matching exercise form and closes this menu, so the exercise form reads the key only
' after the menu has set it. On Shown, every button gets a font built from Button1's size, and
' QualeMenu is set to record this menu.
Imports LibIvana.clsColoriForm
Friend Class FormMenuApostrofo

    ' Form: Menu degli esercizi sull'apostrofo
    '
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Repaints the background as a horizontal gradient in the Celestini colour set on every
        ' paint.
        SfumaFormOrizzontale(QualiColori.Celestini, Me, e.Graphics)
    End Sub

    Private Sub mnuOpzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormConfigura.Show()
        Me.Close()
    End Sub

    Private Sub mnuDocum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start(My.Application.Info.DirectoryPath & "\Ortografia.pdf")
    End Sub

    Private Sub FormMenuApostrofo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FormMenu.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        QualeEsercizio = "lo  la  l'"
        formEsercizioTreGruppi.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        QualeEsercizio = "un  un'"
        formEsercizioDueGruppi4.Show()
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button3 and Button7 open the same form, so only the QualeEsercizio key tells their
        ' exercises apart.
        QualeEsercizio = "Preposizioni"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        QualeEsercizio = "Apostrofo"
        formEsercizioFrasi2.Show()
        Me.Close()
    End Sub

    Private Sub FormMenuApostrofo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' CInt rounds the size, so 12.75 becomes 13 and 12.5 becomes 12.
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))
        Try
            For Each Ctrl As Control In Me.Controls
                If TypeOf (Ctrl) Is Button Then
                    Ctrl.Font = FontDaUtilizzare
                End If
            Next
        Catch ex As Exception
            ' Runs the loop once more if the first pass throws; a second failure is ignored, so
            ' some buttons may keep their old font.
            Try
                For Each Ctrl As Control In Me.Controls
                    If TypeOf (Ctrl) Is Button Then
                        Ctrl.Font = FontDaUtilizzare
                    End If
                Next
            Catch ex2 As Exception
            End Try
        End Try

        ' Runs even when both font passes fail, because every exception above is caught.
        QualeMenu = "Apostrofo"
    End Sub

End Class
