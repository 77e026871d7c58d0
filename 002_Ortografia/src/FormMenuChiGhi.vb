' Presents a menu of spelling exercises on the hard and soft c and g sounds. Each exercise button
' writes a key into the shared QualeEsercizio, shows an exercise form and then closes this menu,
' so the key is already set when the exercise form opens. When shown, the form gives every
' top-level button a font built by CreaFont and records its own name in QualeMenu. Painting
' replaces the flat background with a horizontal pale turquoise gradient drawn by the shared
' colour helper.
Imports LibIvana

Friend Class FormMenuChiGhi

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.PaleTurquoise, Me, e.Graphics)
    End Sub

    Private Sub mnuOpzioni_Click(sender As System.Object, e As System.EventArgs)
        ' Show comes before Close, so the next form is open before this menu goes away.
        FormConfigura.Show()
        Me.Close()
    End Sub

    Private Sub mnuDocum_Click(sender As System.Object, e As System.EventArgs)
        ' The PDF is looked up in the application's folder and opened with whatever handler the
        ' system associates with it; Process.Start throws if the file or handler cannot be
        ' started.
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Ortografia.pdf")
    End Sub

    Private Sub FormMenuChiGhi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        FormMenu.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Keys are exact strings with two spaces between the paired sounds, and every two-group
        ' button here follows that pattern.
        QualeEsercizio = "chi  ci"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        QualeEsercizio = "che  ce"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        QualeEsercizio = "ca  cia"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub


    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        QualeEsercizio = "co  cio"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        QualeEsercizio = "cu  ciu"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        QualeEsercizio = "ghi  gi"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        QualeEsercizio = "ghe  ge"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        QualeEsercizio = "ga  gia"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        QualeEsercizio = "go  gio"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub me_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' CInt rounds the button's size to a whole number before CreaFont gets it, so 12.75 pt
        ' becomes 13; this uses banker's rounding, so 10.5 becomes 10.
        FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))
        Try
            ' Only the form's direct children are visited, so buttons nested in panels or group
            ' boxes keep their own font.
            For Each ctrl As Control In Me.Controls
                If TypeOf ctrl Is Button Then
                    ctrl.Font = FontDaUtilizzare
                End If
            Next
        Catch ex As Exception
            ' If the first pass fails, it is repeated once, and a second failure is ignored so the
            ' menu still appears.
            Try
                For Each ctrl As Control In Me.Controls
                    If TypeOf ctrl Is Button Then
                        ctrl.Font = FontDaUtilizzare
                    End If
                Next
            Catch ex1 As Exception

            End Try
        End Try
        ' Recorded on every Shown event, after the fonts are applied.
        QualeMenu = "Suoni Chi Ghi"
    End Sub
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        QualeEsercizio = "gu  giu"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        ' The review exercise opens the two-column review form instead of the two-group form.
        QualeEsercizio = "Ripasso C G"
        formEsercizioRipassoDueColonne.Show()
        Me.Close()
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        ' The sentence exercise goes to its own form with the key "C G".
        QualeEsercizio = "C G"
        formEsercizioFrasi1.Show()
        Me.Close()
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        QualeEsercizio = "ce  cie"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        QualeEsercizio = "ge  gie"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        ' This pair and the next contrast the c and g spellings with each other rather than a hard
        ' sound with a soft one, but they still use the two-group form.
        QualeEsercizio = "chi  ghi"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub

    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        QualeEsercizio = "che  ghe"
        formEsercizioDueGruppi1.Show()
        Me.Close()
    End Sub
End Class
