''' <summary>
''' Checks the install window against an install.ini written beside the executable: shown, it fills
''' the path box from InstallPath, and its second button disposes it. The shared collection keeps
''' xUnit from running these alongside Module1Tests, which rewrite the same file.
''' </summary>
<Collection("InstallTool")>
Public Class Form1Tests
    Private Shared Sub WriteInstallIni()
        File.WriteAllLines(Path.Combine(InstallTool.My.Application.Info.DirectoryPath, "install.ini"), {"InstallPath=""CaldaTro""", "InstallName=""CaldaTro"""})
    End Sub

    <Fact>
    Public Sub StartShowsTheInstallNameFromInstallIni()
        WriteInstallIni()
        Using form As New Form1
            form.Show()
            Assert.Equal("C:\VISI2016R1\CaldaTro", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        WriteInstallIni()
        Dim form As New Form1
        form.Show()
        form.Button2.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
