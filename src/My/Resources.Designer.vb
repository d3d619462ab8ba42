Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  強型別資源類別，用於查詢當地語系化字串等。
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  傳回這個類別使用的 ResourceManager 執行個體。
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("RM_Generic_Save_Editor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>刪除按鈕的文字 (繁體)。</summary>
        Friend ReadOnly Property del() As String
            Get
                Return ResourceManager.GetString("del")
            End Get
        End Property

        '''<summary>刪除按鈕的文字 (簡體)。</summary>
        Friend ReadOnly Property del2() As String
            Get
                Return ResourceManager.GetString("del2")
            End Get
        End Property

        '''<summary>找不到存檔時的訊息 (繁體)。</summary>
        Friend ReadOnly Property fileNotFound() As String
            Get
                Return ResourceManager.GetString("fileNotFound")
            End Get
        End Property

        '''<summary>找不到存檔時的訊息 (簡體)。</summary>
        Friend ReadOnly Property fileNotFound2() As String
            Get
                Return ResourceManager.GetString("fileNotFound2")
            End Get
        End Property
    End Module
End Namespace
