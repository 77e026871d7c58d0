' Stand-in written for this project, replacing the outside library LibIvana's class clsColoriForm.
Public Module clsColoriForm

    Public Enum QualiColori
        Arancione
        Azzurro
        AzzurroChiaro
        AzzurroCupo
        BiancoAzzurro
        BluViolaRosa
        Celestini
        Colore2
        Colori4
        ColoriChiari
        Mogano
        PaleTurquoise
        Plum
        Rosa
        Rosso
        Turchese
        VerdeChiaro
        Verde_minerale
        Verdi
        Viola_Lavanda
    End Enum

    Public Sub SfumaFormOrizzontale(ByVal Colore As QualiColori, ByVal Form As Form, ByVal g As Graphics)
        Dim Area As Rectangle = Form.ClientRectangle
        If Area.Width <= 0 OrElse Area.Height <= 0 Then Return

        Dim Colore1, Colore2 As Color
        Select Case Colore
            Case QualiColori.Arancione : Colore1 = Color.PeachPuff : Colore2 = Color.SandyBrown
            Case QualiColori.Azzurro : Colore1 = Color.AliceBlue : Colore2 = Color.LightSkyBlue
            Case QualiColori.AzzurroChiaro : Colore1 = Color.White : Colore2 = Color.LightBlue
            Case QualiColori.AzzurroCupo : Colore1 = Color.LightSteelBlue : Colore2 = Color.SteelBlue
            Case QualiColori.BiancoAzzurro : Colore1 = Color.White : Colore2 = Color.PowderBlue
            Case QualiColori.BluViolaRosa : Colore1 = Color.LightSteelBlue : Colore2 = Color.Pink
            Case QualiColori.Celestini : Colore1 = Color.LightCyan : Colore2 = Color.LightSkyBlue
            Case QualiColori.Colore2 : Colore1 = Color.LemonChiffon : Colore2 = Color.LightSkyBlue
            Case QualiColori.Colori4 : Colore1 = Color.MistyRose : Colore2 = Color.PaleGreen
            Case QualiColori.ColoriChiari : Colore1 = Color.Ivory : Colore2 = Color.Lavender
            Case QualiColori.Mogano : Colore1 = Color.BurlyWood : Colore2 = Color.Sienna
            Case QualiColori.PaleTurquoise : Colore1 = Color.White : Colore2 = Color.PaleTurquoise
            Case QualiColori.Plum : Colore1 = Color.Thistle : Colore2 = Color.Plum
            Case QualiColori.Rosa : Colore1 = Color.LavenderBlush : Colore2 = Color.Pink
            Case QualiColori.Rosso : Colore1 = Color.MistyRose : Colore2 = Color.LightCoral
            Case QualiColori.Turchese : Colore1 = Color.PaleTurquoise : Colore2 = Color.MediumTurquoise
            Case QualiColori.VerdeChiaro : Colore1 = Color.Honeydew : Colore2 = Color.LightGreen
            Case QualiColori.Verde_minerale : Colore1 = Color.MintCream : Colore2 = Color.MediumAquamarine
            Case QualiColori.Verdi : Colore1 = Color.PaleGreen : Colore2 = Color.MediumSeaGreen
            Case QualiColori.Viola_Lavanda : Colore1 = Color.Lavender : Colore2 = Color.MediumPurple
            Case Else : Colore1 = Color.White : Colore2 = Color.LightGray
        End Select

        Using Pennello As New Drawing2D.LinearGradientBrush(Area, Colore1, Colore2, Drawing2D.LinearGradientMode.Horizontal)
            g.FillRectangle(Pennello, Area)
        End Using
    End Sub

End Module
