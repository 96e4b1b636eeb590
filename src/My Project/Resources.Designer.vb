Namespace My.Resources

    '''<summary>
    '''  The tab-separated game databases, each read from a text file under Resources\.
    '''</summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ファミコン音楽V2.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property nsf_21_nes_v2() As String
            Get
                Return ResourceManager.GetString("nsf_21_nes_v2")
            End Get
        End Property

        Friend ReadOnly Property nsf_22_fds_v21() As String
            Get
                Return ResourceManager.GetString("nsf_22_fds_v21")
            End Get
        End Property

        Friend ReadOnly Property nsf_23_fds_hacker_v2() As String
            Get
                Return ResourceManager.GetString("nsf_23_fds_hacker_v2")
            End Get
        End Property

    End Module

End Namespace
