' Settings screen that loads the stored speech, sound, letter-case and scan options into its
' controls when shown, and saves them back to My.Settings. The two check boxes write their setting
' as soon as they change. The radio buttons and the scan control are written back only by the Esci
' menu item, which then returns to FormMenu. Every close, including the one made by Esci, makes
' FormVoce reapply the stored voice.
#Region " Imports generati dal Tracker "
Imports LibIvana.ctrlImpostaScansione
#End Region

Friend Class FormConfigura

    ''' <summary>
    ''' Settings are read before Close so the controls still hold the user's choices; FormMenu is
    ''' shown first so a window remains visible.
    ''' </summary>
    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        RecuperaMaiuscoMinuscoloCorsivo()
        RecuperaImpostazioniScansione()
        FormMenu.Show()
        Close()
    End Sub

#Region " Finestra Voce "

    ''' <summary>
    ''' Close() in the Esci handler raises this event as well, so the voice is re-selected from
    ''' NomeVoce however the form is closed.
    ''' </summary>
    Private Sub FormConfigura_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormVoce.ImpostaVoce()
    End Sub

    Private Sub FormConfigura_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Both fonts take RadioButton7's current size, so the three options keep the same size.
        RadioButton6.Font = CaricaMaiuscolo(RadioButton7.Font.Size)
        RadioButton7.Font = CaricaCorsivo(RadioButton7.Font.Size)
        ImpostaMaiuscoMinuscoloCorsivo()
        ' Assigning Checked raises CheckedChanged only when the value differs, and that handler
        ' just writes the same value back.
        CheckBoxSuoni.Checked = My.Settings.SuoniRinforzo
        CheckBoxSintesivocale.Checked = My.Settings.UtilizzaSintesiVocale

        ImpostaControlliScansione()
    End Sub

#End Region

#Region " Impostazioni didattiche "

    ''' <summary>
    ''' Codes 0, 1 and 2 map to RadioButton5, 6 and 7, mirroring ImpostaMaiuscoMinuscoloCorsivo; if
    ''' none is checked the setting stays unchanged.
    ''' </summary>
    Private Sub RecuperaMaiuscoMinuscoloCorsivo()
        If RadioButton5.Checked Then My.Settings.MinuscoloMaiuscoloCorsivo = 0
        If RadioButton6.Checked Then My.Settings.MinuscoloMaiuscoloCorsivo = 1
        If RadioButton7.Checked Then My.Settings.MinuscoloMaiuscoloCorsivo = 2
    End Sub

    Private Sub ImpostaMaiuscoMinuscoloCorsivo()
        ' Any code other than 0 to 2 leaves the radio buttons as they were.
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                RadioButton5.Checked = True
            Case 1
                RadioButton6.Checked = True
            Case 2
                RadioButton7.Checked = True
        End Select
    End Sub

#End Region

#Region " Impostazioni scanner "

    Private Sub ImpostaControlliScansione()
        ' Codes 0 to 3 map to Keyboard, Mouse, Joystick and Altro; any other code keeps the
        ' control's current TipoInput.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlImpostaScansione1.TipoInput = EnumTipoInput.Keyboard
            Case 1
                CtrlImpostaScansione1.TipoInput = EnumTipoInput.Mouse
            Case 2
                CtrlImpostaScansione1.TipoInput = EnumTipoInput.Joystick
            Case 3
                CtrlImpostaScansione1.TipoInput = EnumTipoInput.Altro
        End Select
        CtrlImpostaScansione1.IntervalloScansione = My.Settings.IntervalloScansione
        CtrlImpostaScansione1.UtilizzaCursorePersonalizzato = My.Settings.UtilizzaCursorePersonalizzato
    End Sub

    Private Sub RecuperaImpostazioniScansione()
        ' This is the inverse of the mapping in ImpostaControlliScansione, so a saved code reloads
        ' to the same input type.
        Select Case CtrlImpostaScansione1.TipoInput
            Case EnumTipoInput.Keyboard
                My.Settings.TipoInput = 0
            Case EnumTipoInput.Mouse
                My.Settings.TipoInput = 1
            Case EnumTipoInput.Joystick
                My.Settings.TipoInput = 2
            Case EnumTipoInput.Altro
                My.Settings.TipoInput = 3
        End Select
        My.Settings.IntervalloScansione = CtrlImpostaScansione1.IntervalloScansione
        My.Settings.UtilizzaCursorePersonalizzato = CtrlImpostaScansione1.UtilizzaCursorePersonalizzato
    End Sub

#End Region

#Region " Impostazioni didattiche "

    Private Sub CheckBoxSuoni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSuoni.CheckedChanged
        My.Settings.SuoniRinforzo = CheckBoxSuoni.Checked
    End Sub

    Private Sub CheckBoxSintesivocale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSintesivocale.CheckedChanged
        My.Settings.UtilizzaSintesiVocale = CheckBoxSintesivocale.Checked
    End Sub


#End Region

    
End Class
