Imports Ortografia
Imports LibIvana.ctrlImpostaScansione

''' <summary>
''' Each test drives the program's forms by clicking their controls from code and then checks which
''' forms are open through Application.OpenForms, so the outcome depends on forms opening, hiding
''' and closing as the clicks make them.
''' </summary>
Public Class AvvioConfiguraTests

    <Fact>
    Public Sub Avvio_apre_il_menu_e_chiude_la_finestra_iniziale()
        SuThreadInterfaccia(Sub()
                                My_Settings.MinuscoloMaiuscoloCorsivo = 0
                                Ortografia.My.MyProject.Forms.FormAvvio.Show()
                                Attendi()
                                Ortografia.My.MyProject.Forms.FormAvvio.Button1.PerformClick()
                                Attendi()
                                ' Single throws unless exactly one FormMenu is open, so this check
                                ' also fails when the menu never opened or was opened twice.
                                Assert.True(Application.OpenForms.OfType(Of FormMenu).Single().Visible)
                                Assert.Empty(Application.OpenForms.OfType(Of FormAvvio))
                            End Sub)
    End Sub

    <Fact>
    Public Sub Ogni_menu_di_argomento_si_apre_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                My_Settings.MinuscoloMaiuscoloCorsivo = 0
                                Dim Menu As FormMenu = Ortografia.My.MyProject.Forms.FormMenu
                                Menu.Show()
                                Attendi()
                                ' Eight menu buttons are mapped to the topic form type each one is
                                ' expected to open, and they are visited one after another.
                                Dim Percorsi As New Dictionary(Of Button, Type) From {
                                    {Menu.Button1, GetType(FormMenuSuoniSimili)}, {Menu.Button2, GetType(FormMenuChiGhi)},
                                    {Menu.Button3, GetType(FormMenuGruppi)}, {Menu.Button4, GetType(FormMenuAccento)},
                                    {Menu.Button6, GetType(FormMenuCQ)}, {Menu.Button7, GetType(FormMenuDoppie)},
                                    {Menu.Button8, GetType(FormMenuH)}, {Menu.Button9, GetType(FormMenuApostrofo)}}
                                For Each Percorso In Percorsi
                                    ' The menu is looked up again on every pass, and its button is
                                    ' found by name, because the menu is expected to leave
                                    ' OpenForms while a topic is open (checked below). Coming back
                                    ' may show the same form or a new instance, and the loop works
                                    ' either way.
                                    Dim Aperto As Form = Application.OpenForms.OfType(Of FormMenu).Single()
                                    ' Controls(name) searches only the form's direct children. A
                                    ' name that is not found gives Nothing, and the click then
                                    ' fails with a NullReferenceException.
                                    CType(Aperto.Controls(Percorso.Key.Name), Button).PerformClick()
                                    Attendi()
                                    ' The type is compared with Is, so only that exact type
                                    ' matches and a derived form does not count. None or several
                                    ' matches make Single throw.
                                    Dim Argomento As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType() Is Percorso.Value)
                                    Assert.True(Argomento.Visible)
                                    Assert.Empty(Application.OpenForms.OfType(Of FormMenu))
                                    ' Find with True also searches nested containers, and Single
                                    ' requires exactly one control named Button5 anywhere on the
                                    ' topic form.
                                    CType(Argomento.Controls.Find("Button5", True).Single(), Button).PerformClick()
                                    Attendi()
                                    ' The back button must close and dispose the topic form;
                                    ' merely hiding it would fail here.
                                    Assert.True(Argomento.IsDisposed)
                                Next
                                Assert.True(Application.OpenForms.OfType(Of FormMenu).Single().Visible)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Configura_salva_le_scelte_e_le_ripresenta()
        SuThreadInterfaccia(Sub()
                                ' The starting values are set so that every later check sees a
                                ' change. Setting 2 is expected to show as RadioButton7, and
                                ' choosing RadioButton5 is expected to store 0.
                                My_Settings.MinuscoloMaiuscoloCorsivo = 2
                                My_Settings.TipoInput = 0
                                My_Settings.SuoniRinforzo = True
                                Dim Configura As FormConfigura = Ortografia.My.MyProject.Forms.FormConfigura
                                Configura.Show()
                                Attendi()
                                Assert.True(Configura.RadioButton7.Checked)
                                Configura.RadioButton5.Checked = True
                                Configura.CheckBoxSuoni.Checked = False
                                ' Joystick has the value 2 in EnumTipoInput, which is why the
                                ' TipoInput setting is expected to be 2 afterwards.
                                Configura.CtrlImpostaScansione1.TipoInput = EnumTipoInput.Joystick
                                Configura.CtrlImpostaScansione1.IntervalloScansione = 7
                                Configura.EsciToolStripMenuItem.PerformClick()
                                Attendi()
                                Assert.True(Configura.IsDisposed)
                                Assert.True(Application.OpenForms.OfType(Of FormMenu).Single().Visible)
                                Assert.Equal(0, My_Settings.MinuscoloMaiuscoloCorsivo)
                                Assert.Equal(2, My_Settings.TipoInput)
                                Assert.Equal(7, My_Settings.IntervalloScansione)
                                Assert.False(My_Settings.SuoniRinforzo)

                                ' Save followed by Reload reads the values back from storage, so
                                ' the second form is checked against persisted settings rather
                                ' than values held only in memory.
                                My_Settings.Save()
                                My_Settings.Reload()
                                ' My.Forms gives a new instance once the previous one has been
                                ' disposed, so this shows a freshly built FormConfigura that has
                                ' to load the settings itself.
                                Configura = Ortografia.My.MyProject.Forms.FormConfigura
                                Configura.Show()
                                Attendi()
                                Assert.True(Configura.RadioButton5.Checked)
                                Assert.False(Configura.CheckBoxSuoni.Checked)
                                Assert.Equal(EnumTipoInput.Joystick, Configura.CtrlImpostaScansione1.TipoInput)
                                Assert.Equal(7, Configura.CtrlImpostaScansione1.IntervalloScansione)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Maiuscolo_disegna_la_parola_dell_esercizio_in_lettere_maiuscole()
        SuThreadInterfaccia(Sub()
                                My_Settings.MinuscoloMaiuscoloCorsivo = 1
                                My_Settings.UtilizzaSintesiVocale = False
                                Dim Menu As FormMenuSuoniSimili = Ortografia.My.MyProject.Forms.FormMenuSuoniSimili
                                Menu.Show()
                                Attendi()
                                Menu.Button1.PerformClick()
                                Attendi()
                                Dim Parola As Label = Application.OpenForms.OfType(Of formEsercizioDueLettere).Single().LabelParola
                                ' The word must contain at least one lowercase letter; otherwise
                                ' the comparison below would hold trivially.
                                Assert.NotEqual(Parola.Text.ToUpper, Parola.Text)
                                ' Drawing must leave ink, so a blank or empty label cannot pass.
                                Assert.NotEqual(Disegna("", Parola.Font), Disegna(Parola.Text, Parola.Font))
                                ' Equal row profiles for the word and for its uppercase form,
                                ' drawn in the label's own font, show that the font renders
                                ' lowercase letters as capitals.
                                Assert.Equal(Disegna(Parola.Text.ToUpper, Parola.Font), Disegna(Parola.Text, Parola.Font))
                            End Sub)
    End Sub

    ''' <summary>
    ''' The text drawn in that font, black on white, as the ink of each row: a letter whose capital
    ''' stands a pixel left or right (Bebas Neue's t and T) counts the same, one of another height not.
    ''' </summary>
    Private Shared Function Disegna(ByVal Testo As String, ByVal Carattere As Font) As Integer()
        ' Text that extends past 1600 by 300 pixels is cut off and does not count.
        Using Figura As New Bitmap(1600, 300), g As Graphics = Graphics.FromImage(Figura)
            g.Clear(Color.White)
            g.DrawString(Testo, Carattere, Brushes.Black, 0, 0)
            ' Locking as Format32bppArgb stores 4 bytes per pixel in blue, green, red, alpha
            ' order, so x*4 reads the blue byte. That is enough for black ink on white.
            Dim Dati = Figura.LockBits(New Rectangle(Point.Empty, Figura.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
            Dim Pixel(Dati.Stride * Dati.Height - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(Dati.Scan0, Pixel, 0, Pixel.Length)
            Figura.UnlockBits(Dati)
            ' Each row adds up 255 minus the blue byte of every pixel: white gives 0 and black
            ' gives 255. A row with 3 black pixels and the rest white sums to 765, while
            ' anti-aliased grey adds a part. Because the sum ignores where the ink sits in the
            ' row, a horizontal shift does not change it. Indexing by Stride skips any row
            ' padding.
            Return Enumerable.Range(0, Dati.Height).Select(Function(y) Enumerable.Range(0, Dati.Width).Sum(Function(x) 255 - CInt(Pixel(y * Dati.Stride + x * 4)))).ToArray()
        End Using
    End Function

End Class
