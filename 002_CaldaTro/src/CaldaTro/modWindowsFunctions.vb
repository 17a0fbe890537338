' Makes a form topmost above other windows through the Win32 SetWindowPos call, leaving its
' position and size unchanged.
Namespace CaldaTro
Module modWindowsFunctions

    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal CX As Integer, ByVal CY As Integer, ByVal wFlags As Integer) As Integer



    Private Const HWND_TOPMOST As Short = -1
    Private Const SWP_NOSIZE As Integer = 1
    Private Const SWP_NOMOVE As Integer = 2
    Private Const SWP_SHOWWINDOW As Integer = &H40

    Public Sub ShowForm(ByRef win As Form)
        Dim rtn As Integer

        System.Windows.Forms.Application.DoEvents()
        ' SWP_NOSIZE and SWP_NOMOVE make SetWindowPos ignore the zero coordinates and sizes, so
        ' only the topmost order and visibility change.
        rtn = SetWindowPos(win.Handle.ToInt32, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE Or SWP_SHOWWINDOW)
    End Sub

End Module
End Namespace
