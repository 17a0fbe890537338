' Copies an application folder to a user-chosen install path and then registers it, with a shorter
' update action that only copies the files. Form1_Load switches the thread's UI culture, calls
' LoadIni with the shared FileFolder and AppName fields, and proposes a default path built from
' AppName. Both install buttons check the .NET version first and stop at the first step that
' fails, showing a localized message.
Imports System.Globalization
Imports System.Threading

Public Class Form1

    ''' <summary>
    ''' Passed to LoadIni on load and then used as the copy source by both Button1 and Button4.
    ''' </summary>
    Dim FileFolder As String
    Dim AppName As String

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Reg_asm As String
        Dim Install_Path As String

        Reg_asm = Nothing
        Install_Path = TextBox1.Text
        ' The trailing backslash lets helpers append file names such as "Regasm.exe" directly; a
        ' path already ending in "\" gets a second one.
        Install_Path = Install_Path & "\"


        'check dot net version!
        If (Check_DotNetVersion() = False) Then
            Exit Sub
        End If

        ' Reg_asm starts as Nothing here and is passed to FindRegAsm before CopyRegAsm receives
        ' it.
        FindRegAsm(Reg_asm)

        'Begin install!
        If (CopyFolder(FileFolder, Install_Path) = False) Then
            MessageBox.Show(My.Resources.LangResource.InstallFailCopyInstallFolder)
            Exit Sub
        End If

        If (CopyRegAsm(Reg_asm, Install_Path) = False) Then
            MessageBox.Show(My.Resources.LangResource.InstallFailCopyRegAsm)
            Exit Sub
        End If


        ' Reached only when both copies succeeded. A registration or menu that fails ends the install.
        If (RunRegAsm(Install_Path) = False) Then
            MessageBox.Show(String.Format(My.Resources.LangResource.RegAsmNoRead, Install_Path & "Regasm.exe"))
            Exit Sub
        End If
        If (CreateMenu(Install_Path) = False) Then
            MessageBox.Show(String.Format(My.Resources.LangResource.FailCopy, "menu.ini", Install_Path))
            Exit Sub
        End If

        MessageBox.Show(My.Resources.LangResource.InstallSuccess)
    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(sender As Object, e As EventArgs) Handles FolderBrowserDialog1.HelpRequest
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim CurrentCultureName As String

        CurrentCultureName = CultureInfo.CurrentCulture.Name

        ' Change the current thread's current UI culture
        ' to the culture of the CultureInfo object.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(CurrentCultureName)

        LoadIni(FileFolder, AppName)
        ' AppName must be set by LoadIni first, or the default path ends at the base folder.
        TextBox1.Text = "C:\VISI2016R1\" & AppName
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    ''' <summary>
    ''' The update runs only the version check and folder copy, skipping RegAsm and the menu.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim Install_Path As String

        Install_Path = TextBox1.Text
        Install_Path = Install_Path & "\"


        'check dot net version!
        If (Check_DotNetVersion() = False) Then
            Exit Sub
        End If

        'Begin install!
        If (CopyFolder(FileFolder, Install_Path) = False) Then
            MessageBox.Show(My.Resources.LangResource.InstallFailCopyInstallFolder)
            Exit Sub
        End If

        MessageBox.Show(My.Resources.LangResource.UpdateSuccess)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Unlike the help handler, this dialog lets the user create a new folder.
        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub
End Class
