Namespace My

    ' User-scoped settings, kept between runs by My.Settings.Save().
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        ' Mono writes a setting that was only read as empty, so each is set to its own value first.
        Private Sub MySettings_SettingsSaving(sender As Object, e As Global.System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property AutoUpdate() As Integer
            Get
                Return CType(Me("AutoUpdate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("AutoUpdate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property UseProxy() As Integer
            Get
                Return CType(Me("UseProxy"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UseProxy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ProfileInUse() As Integer
            Get
                Return CType(Me("ProfileInUse"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ProfileInUse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property TIF_Enc_Comp() As Integer
            Get
                Return CType(Me("TIF_Enc_Comp"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TIF_Enc_Comp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("UK")>
        Public Property LangToUse() As String
            Get
                Return CType(Me("LangToUse"), String)
            End Get
            Set(ByVal value As String)
                Me("LangToUse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_DDS() As String
            Get
                Return CType(Me("Output_DDS"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_DDS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_PCX() As String
            Get
                Return CType(Me("Output_PCX"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_PCX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_PSD() As String
            Get
                Return CType(Me("Output_PSD"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_PSD") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_RAW() As String
            Get
                Return CType(Me("Output_RAW"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_RAW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_TARGA() As String
            Get
                Return CType(Me("Output_TARGA"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_TARGA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_WBMP() As String
            Get
                Return CType(Me("Output_WBMP"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_WBMP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PNG")>
        Public Property Output_WMF() As String
            Get
                Return CType(Me("Output_WMF"), String)
            End Get
            Set(ByVal value As String)
                Me("Output_WMF") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PreviousPaths() As String
            Get
                Return CType(Me("PreviousPaths"), String)
            End Get
            Set(ByVal value As String)
                Me("PreviousPaths") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PreviousProfile() As String
            Get
                Return CType(Me("PreviousProfile"), String)
            End Get
            Set(ByVal value As String)
                Me("PreviousProfile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PreviousConversionSettings() As String
            Get
                Return CType(Me("PreviousConversionSettings"), String)
            End Get
            Set(ByVal value As String)
                Me("PreviousConversionSettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ProxyUserName() As String
            Get
                Return CType(Me("ProxyUserName"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyUserName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ProxyDomain() As String
            Get
                Return CType(Me("ProxyDomain"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyDomain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ProxyServer() As String
            Get
                Return CType(Me("ProxyServer"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ProxyPort() As String
            Get
                Return CType(Me("ProxyPort"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ProxyUserPassword() As String
            Get
                Return CType(Me("ProxyUserPassword"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyUserPassword") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.CymeVel.My.MySettings
            Get
                Return Global.CymeVel.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
