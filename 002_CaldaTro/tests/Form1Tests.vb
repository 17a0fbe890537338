Public Class Form1Tests
    Public Sub New()
        OpenPart()
    End Sub

    <Fact>
    Public Sub TheButtonsColourWithTheChannelsTheWindowShows()
        Using form As New Form1
            form.Show()
            form.NumericRed.Value = 255
            form.NumericGreen.Value = 255
            ' One digit typed over a taken value: Mono shows it but keeps the old Value.
            form.NumericRed.Text = "0"
            form.NumericGreen.Text = "0"
            form.NumericBlue.Text = "255"
            Assert.Equal({"Wähle Körper", "body 2 colour 3 faces 0 0 0 0 0 0"}, Run("2", Sub() form.ButtonBodies.PerformClick()))
        End Using
    End Sub
End Class
