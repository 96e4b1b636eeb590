Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
        ' SaveMySettingsOnExit: the settings are saved when the application shuts down.
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property 保存フォルダ選択_M() As Boolean
            Get
                Return CType(Me("保存フォルダ選択_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("保存フォルダ選択_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 保存フォルダ名_M() As String
            Get
                Return CType(Me("保存フォルダ名_M"), String)
            End Get
            Set(value As String)
                Me("保存フォルダ名_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property 保存ファイル名_M() As Boolean
            Get
                Return CType(Me("保存ファイル名_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("保存ファイル名_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ファイル語尾_拡張音源_M() As Boolean
            Get
                Return CType(Me("ファイル語尾_拡張音源_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ファイル語尾_拡張音源_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ファイル語尾_PCM_M() As Boolean
            Get
                Return CType(Me("ファイル語尾_PCM_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ファイル語尾_PCM_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ファイル語尾_BGM_M() As Boolean
            Get
                Return CType(Me("ファイル語尾_BGM_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ファイル語尾_BGM_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ファイル語尾_曲数1_M() As Boolean
            Get
                Return CType(Me("ファイル語尾_曲数1_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ファイル語尾_曲数1_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ファイル語尾_曲数2_M() As Boolean
            Get
                Return CType(Me("ファイル語尾_曲数2_M"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ファイル語尾_曲数2_M") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property コピーライト_M() As Integer
            Get
                Return CType(Me("コピーライト_M"), Integer)
            End Get
            Set(value As Integer)
                Me("コピーライト_M") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.ファミコン音楽V2.My.MySettings
            Get
                Return Global.ファミコン音楽V2.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
