Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class LangResource

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("InstallTool.LangResource", GetType(LangResource).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 安裝失敗，未發現 .net framework 4.5 確認是否安裝完整。.
        '''</summary>
        Friend Shared ReadOnly Property DotNet45Missing() As String
            Get
                Return ResourceManager.GetString("DotNet45Missing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to {0}無法完整複製 {1}.
        '''</summary>
        Friend Shared ReadOnly Property FailCopy() As String
            Get
                Return ResourceManager.GetString("FailCopy", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ini_ApplicationName沒有設定.
        '''</summary>
        Friend Shared ReadOnly Property IniNotFound() As String
            Get
                Return ResourceManager.GetString("IniNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 無法複製安裝路徑，安裝中斷..
        '''</summary>
        Friend Shared ReadOnly Property InstallFailCopyInstallFolder() As String
            Get
                Return ResourceManager.GetString("InstallFailCopyInstallFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 無法複製regisration檔案，安裝中斷..
        '''</summary>
        Friend Shared ReadOnly Property InstallFailCopyRegAsm() As String
            Get
                Return ResourceManager.GetString("InstallFailCopyRegAsm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 成功安裝，但是請以系統管理員權限開啟,例:windows7 需要於程式上方按右鍵選擇以系統管理員開啟.
        '''</summary>
        Friend Shared ReadOnly Property InstallSuccess() As String
            Get
                Return ResourceManager.GetString("InstallSuccess", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RegAsm.exe 無法複製:{0} .
        '''</summary>
        Friend Shared ReadOnly Property RegAsmFailCopy() As String
            Get
                Return ResourceManager.GetString("RegAsmFailCopy", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 無法存取RegAsm.exe:{0} 安裝中斷.
        '''</summary>
        Friend Shared ReadOnly Property RegAsmNoRead() As String
            Get
                Return ResourceManager.GetString("RegAsmNoRead", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 無法存取來源:{0} 安裝中斷.
        '''</summary>
        Friend Shared ReadOnly Property SourceNoRead() As String
            Get
                Return ResourceManager.GetString("SourceNoRead", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 成功更新, 需重新啟動程式才會生效.
        '''</summary>
        Friend Shared ReadOnly Property UpdateSuccess() As String
            Get
                Return ResourceManager.GetString("UpdateSuccess", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
