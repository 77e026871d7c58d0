' Italian spelling exercise menu for H usage. Loading lays out the form, painting fills it with a
' horizontal gradient, and showing restyles the buttons and stores "UsoH" in the shared QualeMenu.
' Each wired button writes the chosen exercise label into the shared QualeEsercizio, then opens
' the matching exercise form and closes this menu. The label is assigned before Show, so it is
' already set when the next form appears. Several exercise forms are reused for different labels.
Imports System.Windows.Forms
Imports System.Drawing
Imports LibIvana

Friend Class FormMenuH
    ''' <summary>
    ''' The gradient is redrawn with QualiColori.Colore2 on every repaint, so it stays correct after
    ''' resizing or uncovering.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        '------------------------------------------------------------------------+
        '                Immagine                                                |
        '------------------------------------------------------------------------+
        SfumaFormOrizzontale(QualiColori.Colore2, Me, e.Graphics())
    End Sub
    '----------------------------------------------------------------------------+
    '                 Carica                                                     |
    '----------------------------------------------------------------------------+
    Private Sub FormMenuH_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------+
        '                 allinea lo schermo                                     |
        '------------------------------------------------------------------------+
        ImpostaForm(Me)
    End Sub
    '----------------------------------------------------------------------------+
    '                 indietro                                                   |
    '----------------------------------------------------------------------------+
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        ' Going back opens FormMenu through its default instance before this menu closes, so a
        ' form stays visible throughout.
        With FormMenu
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' The label pairs the two forms being contrasted, separated by two spaces. Buttons 1, 2, 3
        ' and 7 all share formEsercizioDueGruppi4 and differ only in this string.
        QualeEsercizio = "o  ho"
        With formEsercizioDueGruppi4
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        QualeEsercizio = "a  ha"
        With formEsercizioDueGruppi4
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        QualeEsercizio = "ai  hai"
        With formEsercizioDueGruppi4
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click
        QualeEsercizio = "anno  hanno"
        With formEsercizioDueGruppi4
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs)
        QualeEsercizio = "f  v"
        With formEsercizioDueLettere
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        ' The review exercise uses formEsercizioRipasso3 instead of the two-group form.
        QualeEsercizio = "Ripasso uso dell'H"
        With formEsercizioRipasso3
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        ' This sentence exercise uses formEsercizioFrasi2 with a label that names no pair.
        QualeEsercizio = "Uso dell'H"
        With formEsercizioFrasi2
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs)
        QualeEsercizio = "se  sè"
        With formEsercizioFrasi2
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As EventArgs)
        QualeEsercizio = "ne  nè"
        With formEsercizioFrasi2
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub FormMenuH_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim ctr As Control
        ' The font is sized from Button1, so every button ends up at Button1's size, whatever size
        ' it was designed with.
        FontDaUtilizzare = CreaFont(Button1.Font.Size)
        '------------------------------------------------------------------------+
        '             Cambia il font a tutti i bottoni 
        '------------------------------------------------------------------------+
        Try
            ' Me.Controls holds only direct children, so a button placed inside a panel or group
            ' box would keep its old font.
            For Each ctr In Me.Controls
                If TypeOf ctr Is Button Then
                    ctr.Font = FontDaUtilizzare
                End If
            Next
        Catch ex As Exception
            ' If the first pass throws, the same loop is tried once more. A second failure is
            ' swallowed, so the menu name below is still saved.
            Try
                For Each ctr In Me.Controls
                    If TypeOf ctr Is Button Then
                        ctr.Font = FontDaUtilizzare
                    End If
                Next
            Catch ex2 As Exception
            End Try
        End Try
        '------------------------------------------------------------------------+
        '    salva
        '------------------------------------------------------------------------+
        QualeMenu = "UsoH"
    End Sub
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs)
        QualeEsercizio = "mb  mp"
        With formEsercizioDueGruppi1
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As EventArgs)
        QualeEsercizio = "Ripasso accento"
        With formEsercizioRipassoQuattroColonne
            .Show()
        End With
        Me.Close()
    End Sub
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As EventArgs)
        QualeEsercizio = "Suoni simili"
        With formEsercizioFrasi1
            .Show()
        End With
        Me.Close()
    End Sub
End Class
