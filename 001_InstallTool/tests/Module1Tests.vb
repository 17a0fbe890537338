''' <summary>
''' Runs under MONO_IOMAP=all with MONO_REGISTRY_PATH at stubs/registry (the README's test command):
''' paths are handed over in Windows form, as the path box holds them.
''' </summary>
<Collection("InstallTool")>
Public Class Module1Tests
    ''' <summary>
    ''' Each test gets a fresh instance, so each one builds its files under its own random folder in
    ''' the temp directory.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' install.ini and menu.ini go here, next to the executable. The test at the folder's load
    ''' shows that LoadIni resolves InstallPath against this directory.
    ''' </summary>
    Private ReadOnly ExeDir As String = InstallTool.My.Application.Info.DirectoryPath

    ''' <summary>
    ''' Turns the separators into backslashes so paths reach the code in the form the path box
    ''' holds. For example, Work /tmp/x with ("setup", "CaldaTro") gives \tmp\x\setup\CaldaTro.
    ''' </summary>
    Private Function WinPath(ParamArray parts() As String) As String
        Return Path.Combine(Work, Path.Combine(parts)).Replace("/", "\")
    End Function

    ''' <summary>
    ''' Creates any missing parent folders first and returns the path with its forward slashes, for
    ''' reading the result back.
    ''' </summary>
    Private Function MakeFile(ByVal relative As String, ByVal text As String) As String
        Dim full = Path.Combine(Work, relative)
        Directory.CreateDirectory(Path.GetDirectoryName(full))
        File.WriteAllText(full, text)
        Return full
    End Function

    ''' <summary>
    ''' Builds an add-on package under setup/CaldaTro, a VISI2016R1/Ger/ext3d.mnu with the single
    ''' line "old", and a menu.ini with one entry. It returns the package folder in backslash form.
    ''' </summary>
    Private Function AddOnPackage() As String
        MakeFile("setup/CaldaTro/App.exe", "app")
        MakeFile("setup/CaldaTro/Data/part.txt", "part")
        ' Reg.bat is a shell script that changes to its own folder and writes the arguments it
        ' receives to ran.txt, so the test can read what RunRegAsm passed.
        Dim bat = MakeFile("setup/CaldaTro/Reg.bat", "#!/bin/sh" & vbLf & "cd ""$(dirname ""$0"")"" && echo ""$@"" > ran.txt" & vbLf)
        Process.Start("chmod", "+x " & bat).WaitForExit()
        MakeFile("VISI2016R1/Ger/ext3d.mnu", "old" & vbLf)
        File.WriteAllText(Path.Combine(ExeDir, "menu.ini"), "CaldaTro, App.exe" & vbLf)
        Return WinPath("setup", "CaldaTro")
    End Function

    <Fact>
    Public Sub InstallCopiesRegistersAndAddsTheMenu()
        Dim source = AddOnPackage()
        Dim regAsm = MakeFile("fw/v4.0.30319/RegAsm.exe", "regasm")
        ' The install path ends with a backslash, as the code under test receives it.
        Dim installPath = WinPath("VISI2016R1", "Ger", "CaldaTro") & "\"

        Assert.True(Check_DotNetVersion())
        Assert.True(CopyFolder(source, installPath))
        Assert.True(CopyRegAsm(regAsm, installPath))
        Assert.True(RunRegAsm(installPath))
        CreateMenu(installPath)

        Dim target = Path.Combine(Work, "VISI2016R1/Ger/CaldaTro")
        Assert.Equal("part", File.ReadAllText(Path.Combine(target, "Data/part.txt")))
        ' CopyRegAsm stores the copy under the name Regasm.exe inside the install folder.
        Assert.Equal("regasm", File.ReadAllText(Path.Combine(target, "Regasm.exe")))
        ' Reg.bat was run from the copied install folder with the arguments "> install.log".
        Assert.Equal("> install.log", File.ReadAllText(Path.Combine(target, "ran.txt")).Trim())
        ' CreateMenu appends a blank line and then the menu.ini entry after the existing "old"
        ' line.
        Assert.Equal({"old", "", "CaldaTro, App.exe"}, File.ReadAllLines(Path.Combine(Work, "VISI2016R1/Ger/ext3d.mnu")))

        ' A Reg.bat that can't be started, as when the elevation is declined, fails the registration.
        Process.Start("chmod", "-x " & Path.Combine(target, "Reg.bat")).WaitForExit()
        ' Once the execute bit is removed, starting Reg.bat fails and RunRegAsm returns False.
        Assert.False(RunRegAsm(installPath))
    End Sub

    <Fact>
    Public Sub UpdateCopiesOverAnEarlierInstall()
        Dim source = AddOnPackage()
        MakeFile("VISI2016R1/CaldaTro/App.exe", "older app")

        Assert.True(Check_DotNetVersion())
        ' Copying onto a folder that already holds App.exe replaces that file with the package's
        ' version.
        Assert.True(CopyFolder(source, WinPath("VISI2016R1", "CaldaTro") & "\"))
        Assert.Equal("app", File.ReadAllText(Path.Combine(Work, "VISI2016R1/CaldaTro/App.exe")))
    End Sub

    <Fact>
    Public Sub LoadIniTakesTheQuotedValuesAndTheLastLineOfAKey()
        ' InstallPath appears twice; the expected result shows that the later line wins and its
        ' quotes are stripped.
        File.WriteAllLines(Path.Combine(ExeDir, "install.ini"), {"InstallPath=""Old""", "InstallName=""CaldaTro""", "InstallPath=""Add On"""})
        Dim folder As String = Nothing, name As String = Nothing

        Assert.True(LoadIni(folder, name))
        ' The relative value Add On is joined to ExeDir with a backslash.
        Assert.Equal(ExeDir & "\Add On", folder)
        Assert.Equal("CaldaTro", name)
    End Sub

    <Fact>
    Public Sub FindRegAsmTakesTheHighestMajorVersion()
        ' The first character of the file version is compared: 1 for Visual Basic's 10.0 run-time,
        ' 4 for mscorlib.
        Dim previous = Environment.CurrentDirectory
        Dim framework = If(Environment.Is64BitOperatingSystem, "c:\Windows\Microsoft.NET\Framework64\", "c:\Windows\Microsoft.NET\Framework\")
        ' The framework path starts with c: and so is relative on this system. The tree is
        ' therefore built under Work, and the current directory is set to Work below.
        Dim folder = Path.Combine(Work, framework.Replace("\", "/"))
        ' Folders a and c hold copies whose version begins with 1, while b holds one whose version
        ' begins with 4.
        For Each pair In {({"a", GetType(Microsoft.VisualBasic.Strings).Assembly.Location}), ({"b", GetType(Object).Assembly.Location}), ({"c", GetType(Microsoft.VisualBasic.Strings).Assembly.Location})}
            Directory.CreateDirectory(Path.Combine(folder, pair(0)))
            File.Copy(pair(1), Path.Combine(folder, pair(0), "RegAsm.exe"))
        Next
        ' Directory.Exists takes the framework path literally, FileVersionInfo with its slashes turned.
        Process.Start("ln", "-s '" & folder & "' '" & Path.Combine(Work, framework) & "'").WaitForExit()
        Dim found As String = Nothing
        Try
            ' The current directory is process-wide, so it is restored in Finally even if
            ' FindRegAsm throws.
            Environment.CurrentDirectory = Work
            FindRegAsm(found)
        Finally
            Environment.CurrentDirectory = previous
        End Try

        ' Folder b wins because 4 is higher than the 1 of folders a and c.
        Assert.EndsWith("/b/RegAsm.exe", found)
    End Sub

    <Fact>
    Public Sub CopiesFailWithoutTheirSource()
        ' With a missing source, both copies return False and neither creates the target folder.
        Assert.False(CopyFolder(WinPath("missing"), WinPath("target") & "\"))
        Assert.False(CopyRegAsm(WinPath("missing.exe"), WinPath("target") & "\"))
        Assert.False(Directory.Exists(Path.Combine(Work, "target")))
    End Sub

    <Fact>
    Public Sub LookForMenuKeepsGerAndLeavesRollbackOut()
        MakeFile("Ger/ext3d.mnu", "")
        MakeFile("Ger/Rollback/ext3d.mnu", "")
        MakeFile("Ger/other.mnu", "")
        Dim found As New List(Of String)

        ' Given the install path Ger\CaldaTro\, the search runs in the parent folder Ger.
        LookForMenu(WinPath("Ger", "CaldaTro") & "\", found)

        ' Only Ger's own ext3d.mnu is found: the Rollback copy and other.mnu are both left out.
        ' The found path joins the backslash folder and the file name with a forward slash.
        Assert.Equal({WinPath("Ger") & "\/ext3d.mnu"}, found)
    End Sub
End Class
