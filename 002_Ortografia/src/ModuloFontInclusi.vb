Imports System
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing


''' <summary>
''' Loads the two bundled font files on first use and builds fonts from the first family of each.
''' </summary>
Module ModuloFontInclusi


    Dim MiaPrivateFontCollection1 As PrivateFontCollection = Nothing
    Dim MiaPrivateFontCollection2 As PrivateFontCollection = Nothing


    Public ReadOnly Property CaricaMaiuscolo(ByVal DimensioneFont As Single, Optional ByVal style As FontStyle = FontStyle.Regular) As Font
        Get
            ' Carica il font se necessario:
            If MiaPrivateFontCollection1 Is Nothing Then LoadFont()
            ' Each call returns a new Font owned by the caller. It is built from the family's name:
            ' Mono's libgdiplus cannot measure or draw a family taken from a PrivateFontCollection.
            Return New Font(MiaPrivateFontCollection1.Families(0).Name, DimensioneFont, style)
        End Get
    End Property


    Public ReadOnly Property CaricaCorsivo(ByVal DimensioneFont As Single, Optional ByVal style As FontStyle = FontStyle.Regular) As Font
        Get
            ' Carica il font se necessario:
            If MiaPrivateFontCollection2 Is Nothing Then LoadFont()
            Return New Font(MiaPrivateFontCollection2.Families(0).Name, DimensioneFont, style)
        End Get
    End Property


    ''' <summary>
    ''' Loads both files together, so the first call of either property fills both collections. A
    ''' load error is swallowed.
    ''' </summary>
    Private Sub LoadFont()

        Try
            ' carica il font se necessario:
            MiaPrivateFontCollection1 = New PrivateFontCollection()
            MiaPrivateFontCollection1.AddFontFile(My.Application.Info.DirectoryPath & "\Font\Maiuscolo.ttf")


            MiaPrivateFontCollection2 = New PrivateFontCollection()
            MiaPrivateFontCollection2.AddFontFile(My.Application.Info.DirectoryPath & "\Font\Cursif.ttf")

        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

End Module
