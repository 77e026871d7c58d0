''' <summary>
''' A menu of spelling exercises that pairs letters and letter groups such as c/q, drawn with a pink
''' horizontal gradient. Each wired button stores an exercise key in the shared QualeEsercizio
''' string, opens the matching exercise form and closes this menu. Button5 returns to FormMenu
''' instead. When the form is shown, every top-level button gets a font from CreaFont, and QualeMenu
''' is set to "CQ".
''' </summary>
Friend Class FormMenuCQ
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The gradient is redrawn on every paint, so it follows resizes without extra code.
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.Rosa, Me, e.Graphics)
    End Sub

    Private Sub mnuOpzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call FormConfigura.Show()
        Call Me.Close()
    End Sub

    Private Sub mnuDocum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The PDF is looked up next to the executable and opened through the shell, so opening
        ' depends on an application being associated with PDF files.
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Ortografia.pdf")
    End Sub

	Private Sub FormMenuCQ_Load(sender As Object, e As System.EventArgs) Handles Me.Load
		Call ModuloBase.ImpostaForm(Me)
	End Sub

	Private Sub Button5_Click(sender As Object, e As System.EventArgs) Handles Button5.Click
		Call FormMenu.Show()
		Call Me.Close()
	End Sub

	Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
		' The key, internal spaces included, is assigned before Show so it is already set when the
		' exercise form starts.
		QualeEsercizio = "c  q"
		Call formEsercizioDueLettere.Show()
        Call Me.Close()
	End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
		QualeEsercizio = "qu  cqu"
		' Several keys share formEsercizioDueGruppi4, so only the key tells these buttons apart.
		Call formEsercizioDueGruppi4.Show()
		Call Me.Close()
	End Sub

	Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
		QualeEsercizio = "cuo  quo"
		Call formEsercizioDueGruppi4.Show()
		Call Me.Close()
	End Sub

	Private Sub Button7_Click(sender As Object, e As System.EventArgs) Handles Button7.Click
		QualeEsercizio = "cui  qui"
		Call formEsercizioDueGruppi4.Show()
		Call Me.Close()
	End Sub

	Private Sub Button6_Click(sender As Object, e As System.EventArgs)
		QualeEsercizio = "f  v"
		Call formEsercizioDueLettere.Show()
		Call Me.Close()
	End Sub

	Private Sub Button4_Click(sender As Object, e As System.EventArgs)
		QualeEsercizio = "s  z"
		Call formEsercizioDueLettere.Show()
		Call Me.Close()
	End Sub

	Private Sub Button9_Click(sender As Object, e As System.EventArgs)
		QualeEsercizio = "c  g  duro"
		Call formEsercizioDueLettere.Show()
		Call Me.Close()
	End Sub

	Private Sub Button8_Click(sender As Object, e As System.EventArgs)
		QualeEsercizio = "c  g  dolce"
		Call formEsercizioDueLettere.Show()
		Call Me.Close()
	End Sub

	Private Sub Button10_Click(sender As Object, e As System.EventArgs)
		QualeEsercizio = "q  g"
		Call formEsercizioDueLettere.Show()
		Call Me.Close()
	End Sub

	Private Sub FormMenuCQ_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
		' CInt rounds the size to the nearest whole number, halves to even: 11.25 gives 11, 10.5
		' gives 10.
		FontDaUtilizzare = CreaFont(CInt(Button1.Font.Size))

		Try
			' Only direct children are visited, so buttons inside panels or group boxes keep their
			' font.
			For Each lCurControl As Control In Me.Controls
				If TypeOf (lCurControl) Is Button Then
					lCurControl.Font = FontDaUtilizzare
				End If
			Next
		Catch ex As Exception
			' The same loop is tried once more; a second failure is swallowed and the remaining
			' buttons keep their font.
			Try
				For Each lCurControl As Control In Me.Controls
					If TypeOf (lCurControl) Is Button Then
						lCurControl.Font = FontDaUtilizzare
					End If
				Next
			Catch ex1 As Exception
			End Try
		End Try
	
		' Set after the font loop, so it is recorded even if both attempts fail.
		QualeMenu = "CQ"
	End Sub

	Private Sub Button11_Click(sender As Object, e As System.EventArgs)
		QualeEsercizio = "mb  mp"
		Call formEsercizioDueGruppi1.Show()
		Call Me.Close()
	End Sub

	Private Sub Button12_Click(sender As Object, e As System.EventArgs) Handles Button12.Click
		QualeEsercizio = "Ripasso C Q"
		Call formEsercizioRipassoDueColonne.Show()
        Call Me.Close()
	End Sub

    Private Sub Button13_Click(sender As Object, e As System.EventArgs) Handles Button13.Click
        QualeEsercizio = "C  Q"
        Call formEsercizioFrasi1.Show()
        Call Me.Close()
    End Sub
End Class
