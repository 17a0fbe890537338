<Collection("InstallTool")>
Public Class Form1Tests
    <Fact>
    Public Sub StartShowsTheInstallNameFromInstallIni()
        File.WriteAllLines(Path.Combine(InstallTool.My.Application.Info.DirectoryPath, "install.ini"), {"InstallPath=""CaldaTro""", "InstallName=""CaldaTro"""})
        Using form As New Form1
            form.Show()
            Assert.Equal("C:\VISI2016R1\CaldaTro", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        File.WriteAllLines(Path.Combine(InstallTool.My.Application.Info.DirectoryPath, "install.ini"), {"InstallPath=""CaldaTro""", "InstallName=""CaldaTro"""})
        Dim form As New Form1
        form.Show()
        form.Button2.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
