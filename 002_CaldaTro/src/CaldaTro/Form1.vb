Namespace CaldaTro
''' <summary>
''' Picks a colour by red, green and blue and gives it to the faces or bodies the user then picks.
''' </summary>
Public Class Form1

    Private Sub ButtonFaces_Click(sender As Object, e As EventArgs) Handles ButtonFaces.Click
        Dim colorIndex As Integer = PaletteIndex()
        If colorIndex <> -1 AndAlso Not AttachColorFace(colorIndex) Then MessageBox.Show(Failed)
    End Sub

    Private Sub ButtonBodies_Click(sender As Object, e As EventArgs) Handles ButtonBodies.Click
        Dim colorIndex As Integer = PaletteIndex()
        If colorIndex <> -1 AndAlso Not AttachColorBody(colorIndex) Then MessageBox.Show(Failed)
    End Sub

    Private Const Failed As String = "Das Färben ist fehlgeschlagen."

    ''' <summary>
    ''' Keeps the colour the boxes show in rgb_color and returns its palette index; -1, after a
    ''' message, when the palette does not hold it. Mono's boxes may not yet have taken a typed
    ''' digit into Value, so each channel is read from its text.
    ''' </summary>
    Private Function PaletteIndex() As Integer
        rgb_color = {CInt(Val(NumericRed.Text)), CInt(Val(NumericGreen.Text)), CInt(Val(NumericBlue.Text))}
        PaletteIndex = GetColorIndex(rgb_color(0), rgb_color(1), rgb_color(2))
        If PaletteIndex = -1 Then MessageBox.Show("Die Farbe ist nicht in der Palette.")
    End Function
End Class
End Namespace
