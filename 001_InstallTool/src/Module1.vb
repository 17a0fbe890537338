Imports System.IO
Module Module1
    ''' <summary>
    ''' Checks if .Net 4.5 is installed
    ''' </summary>
    ''' <returns>Boolean: True=YES, False=NO</returns>
    ''' <remarks></remarks>
    Public Function Check_DotNetVersion() As Boolean
        ' Reads the 32-bit registry view of HKLM, whatever the bitness of the process.
        Using ndpKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32).OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full\")
            Dim releaseKey As Integer = CInt(ndpKey.GetValue("Release"))
            ' A Release value of 378389 (.NET 4.5) or above passes. A missing value converts to 0
            ' and fails the check.
            If (releaseKey >= 378389) Then
                Return True
            Else
                MessageBox.Show(My.Resources.LangResource.DotNet45Missing)
                Return False
            End If
        End Using
    End Function
    ''' <summary>
    ''' Runs batchfile to register controls for Solid Edge
    ''' </summary>
    ''' <param name="InstallPath">Path of the batchdile to be executed</param>
    ''' <returns>True when the batch file ran and exited with 0; False when it could not be started (the elevation was declined) or failed</returns>
    ''' <remarks></remarks>
    Public Function RunRegAsm(ByVal InstallPath As String) As Boolean
        Dim StartInfo As New ProcessStartInfo
        Dim Proc As New Process
        With StartInfo
            .UseShellExecute = True
            .FileName = InstallPath & "\Reg.bat"
            .WindowStyle = ProcessWindowStyle.Normal
            ' The runas verb only takes effect with UseShellExecute set to True.
            .Verb = "runas"
            .Arguments = "> install.log"
        End With
        ' Waits for the batch file to finish.
        Try
            Proc = Process.Start(StartInfo)
        Catch ex As System.ComponentModel.Win32Exception
            Return False
        End Try
        Proc.WaitForExit()
        Return Proc.ExitCode = 0
    End Function
    ''' <summary>
    ''' Finds the newest version of Regasm inside the Windows folder
    ''' </summary>
    ''' <param name="PathToExe">Output path for the regasm.exe</param>
    ''' <remarks></remarks>
    Public Sub FindRegAsm(ByRef PathToExe As String)
        Dim FileName As String
        Dim Versions As New List(Of List(Of String))
        Versions.Add(New List(Of String))
        Versions.Add(New List(Of String))
        Dim FileVer As FileVersionInfo
        Dim i As Integer
        Dim MaxVer As Integer
        Dim Path As String
        If Environment.Is64BitOperatingSystem Then
            Path = "c:\Windows\Microsoft.NET\Framework64\"
        Else
            Path = "c:\Windows\Microsoft.NET\Framework\"
        End If

        If Not Directory.Exists(Path) Then
            PathToExe = Nothing
            Exit Sub
        End If
        ' Lists files and folders in all subfolders. Matching below is by file name only, ignoring
        ' case.
        Dim Entries As String() = IO.Directory.GetFileSystemEntries(Path, "*", IO.SearchOption.AllDirectories)
        For Each Entry In Entries
            FileName = IO.Path.GetFileName(Entry)
            If String.Compare("regasm.exe", FileName, True) = 0 Then
                FileVer = FileVersionInfo.GetVersionInfo(Entry)
                Versions(0).Add(Entry)
                ' Only the first character of the file version is stored, so "4.0.30319.x" becomes
                ' "4" and "2.0.50727.x" becomes "2". All 4.x copies tie.
                Versions(1).Add(FileVer.FileVersion.Chars(0))
            End If
        Next
        MaxVer = Versions(1).Max
        ' On a tie, IndexOf returns the first match in enumeration order, and that path is used.
        i = Versions(1).IndexOf(MaxVer)
        PathToExe = Versions(0).Item(i)
    End Sub
    ''' <summary>
    ''' Loads out xml-file
    ''' </summary>
    ''' <param name="FileFolder">Output for the Installation Path</param>
    ''' <param name="Name">Output for the Installatioon Name</param>
    ''' <returns>True or False for successfull run</returns>
    ''' <remarks></remarks>
    Public Function LoadIni(ByRef FileFolder As String, ByRef Name As String) As Boolean
        FileFolder = Nothing
        Name = Nothing
        Dim IniPath As String = Nothing
        Dim IniFile As String = Nothing
        Dim j As Integer
        IniPath = My.Application.Info.DirectoryPath
        IniFile = IniPath & "\install.ini"
        If Not IO.File.Exists(IniFile) Then
            MessageBox.Show(My.Resources.LangResource.IniNotFound)
            Return False
        End If
        Dim PathLine, NameLine As Integer
        Dim Lines() As String = IO.File.ReadAllLines(IniFile)
        ' If a key appears on several lines, the last one wins. If it is absent, its line stays 0
        ' and the first line is parsed.
        For j = 1 To Lines.Length
            If Lines(j - 1).StartsWith("InstallPath") Then
                PathLine = j - 1
            End If
        Next
        For j = 1 To Lines.Length
            If Lines(j - 1).StartsWith("InstallName") Then
                NameLine = j - 1
            End If
        Next

        Dim i As Integer = 0
        Dim st, en As Integer
        ' st and en are 1-based positions just after the first and last quote. For
        ' InstallPath="Tools" this gives st=14 and en=20.
        For i = 1 To Lines(PathLine).Length
            If Lines(PathLine).Chars(i - 1) = """" Then
                If st = 0 Then
                    st = i + 1
                Else
                    en = i + 1
                End If
            End If
        Next
        ' Continuing the example, Mid(line, 14, 5) returns "Tools".
        FileFolder = Mid(Lines(PathLine), st, en - st - 1)
        st = 0
        en = 0
        For i = 1 To Lines(NameLine).Length
            If Lines(NameLine).Chars(i - 1) = """" Then
                If st = 0 Then
                    st = i + 1
                Else
                    en = i + 1
                End If
            End If
        Next
        Name = Mid(Lines(NameLine), st, en - st - 1)

        ' In VB, comparing a string to Nothing also matches the empty string, so an empty value
        ' takes the failure branch.
        If Not FileFolder = Nothing Then
            ' The path is taken relative to the folder of this executable.
            FileFolder = My.Application.Info.DirectoryPath & "\" & FileFolder
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies the selected folder to the selected destination
    ''' </summary>
    ''' <returns>True If copy worked, false if failure</returns>
    ''' <remarks></remarks>
    Public Function CopyFolder(ByVal SourceFolder As String, ByVal DestinationFolder As String) As Boolean
        If Not Directory.Exists(SourceFolder) Then
            Return False
        End If
        If Not Directory.Exists(DestinationFolder) Then
            Directory.CreateDirectory(DestinationFolder)
        End If
        Try
            ' Existing files in the destination are overwritten. Any exception is reported as
            ' False.
            My.Computer.FileSystem.CopyDirectory(SourceFolder, DestinationFolder, True)
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Copies a file ,in case the Regasm.exe to a specified destination
    ''' </summary>
    ''' <param name="SourceFile">Path of the file/exe to be copied</param>
    ''' <param name="DestinationFolder">Destination path for the file</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function CopyRegAsm(ByVal SourceFile As String, ByVal DestinationFolder As String) As Boolean
        ' The copy always gets the fixed name Regasm.exe inside the destination folder.
        DestinationFolder &= "\Regasm.exe"
        If Not File.Exists(SourceFile) Then
            Return False
        End If
        Try
            My.Computer.FileSystem.CopyFile(SourceFile, DestinationFolder, True)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Searches all .mnu-files and appends the menu information from menu.ini
    ''' </summary>
    ''' <param name="InstallFolderVISI">Path to the Visi-Folder</param>
    ''' <returns>True or False or nothing</returns>
    ''' <remarks></remarks>
    Public Function CreateMenu(ByVal InstallFolderVISI As String) As Boolean
        Dim MenuPath As String = Nothing
        Dim MenuList As New List(Of String)
        Dim IniPath As String = Nothing
        IniPath = My.Application.Info.DirectoryPath
        MenuPath = IniPath & "\menu.ini"
        If Not File.Exists(MenuPath) Then
            Return False
        End If
        ' menu.ini is read as UTF-8, but AddMenu writes with Encoding.Default. Non-ASCII text is
        ' therefore re-encoded to the system code page.
        Dim Menu() As String = File.ReadAllLines(MenuPath, System.Text.Encoding.UTF8)
        ' A search that reaches a protected folder, as below a drive root, fails the menu.
        Try
            LookForMenu(InstallFolderVISI, MenuList)
        Catch ex As UnauthorizedAccessException
            Return False
        End Try
        AddMenu(MenuList, Menu)
        Return True
    End Function
    ''' <summary>
    ''' Look for all .mnu-files inside the visi-folder
    ''' </summary>
    ''' <param name="Folder">Searchpath, Visi-Folder</param>
    ''' <param name="List">Output of the file paths in a List(of string)</param>
    ''' <remarks></remarks>
    Public Sub LookForMenu(ByVal Folder As String, ByRef List As Object)
        ' Drops a trailing separator, then trims back to the previous backslash. The search then
        ' starts in the parent folder: "C:\CAD\Visi\" becomes "C:\CAD\".
        If Folder.Last = "\" Or Folder.Last = "/" Then
            Folder = Left(Folder, Folder.Length - 1)
        End If
        While Not Folder.Last = "\"
            Folder = Left(Folder, Folder.Length - 1)
        End While
        Dim Entries As String() = IO.Directory.GetFileSystemEntries(Folder, "*", IO.SearchOption.AllDirectories)
        Dim Entry As String
        Dim FileName As String
        For Each Entry In Entries
            FileName = IO.Path.GetFileName(Entry)
            ' Only ext3d.mnu files on a path containing \Ger\ and not containing "Rollback" are
            ' kept. Both Contains checks are case-sensitive.
            If String.Compare("ext3d.mnu", FileName, True) = 0 And Entry.Contains("\Ger\") And Not Entry.Contains("Rollback") Then
                List.Add(Entry)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the menu-entries inside the menu.ini into every file in the List.
    ''' </summary>
    ''' <param name="List">Paths to the mnu-files where the menu entries will be appended</param>
    ''' <param name="menu">Information from the menu.ini</param>
    ''' <remarks></remarks>
    Public Sub AddMenu(ByVal List As Object, ByVal menu() As String)
        Dim i As Integer
        Dim Writer As IO.StreamWriter
        Dim j As Integer
        For i = 0 To List.count - 1
            ' Opens in append mode; a file that already holds the entries is left as it is.
            If File.ReadAllText(List(i), Text.Encoding.Default).Contains(String.Join(Environment.NewLine, menu)) Then Continue For
            Writer = New IO.StreamWriter(List(i), True, Text.Encoding.Default)
            ' A blank line separates the new entries from the existing file content.
            Writer.WriteLine()
            For j = 0 To menu.Count - 1
                Writer.WriteLine(menu(j))
            Next
            Writer.Flush()
            Writer.Close()
        Next
    End Sub
End Module
