Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Réglages de l'utilisateur (portée utilisateur : Save les conserve, la grille des préférences les édite).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

        ' Enregistrement automatique à la fermeture, si My.Application.SaveMySettingsOnExit le demande
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        ' Mono's Save writes a setting still at its default value as an empty value, read back as ""
        ' or Color.Empty: there each value is set to itself first so that it is written out.
        Public Overrides Sub Save()
            If Global.System.Type.GetType("Mono.Runtime") IsNot Nothing Then
                For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                    Me(p.Name) = Me(p.Name)
                Next
            End If
            MyBase.Save()
        End Sub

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

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("le, la, les, l', un, une, des, du, de, d', au, aux, et, ou, mais, donc, or, ni, car, à, en, dans, par, pour, sur, avec, sans, sous, ce, cet, cette, ces, qui, que, qu', quoi, dont, il, elle, ils, elles, on, je, tu, nous, vous, se, son, sa, ses, leur, leurs, est, sont, ont, ne, pas, plus")>
        Public Property Stopwords() As String
            Get
                Return CType(Me("Stopwords"), String)
            End Get
            Set(value As String)
                Me("Stopwords") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property EcranDémarrage() As Boolean
            Get
                Return CType(Me("EcranDémarrage"), Boolean)
            End Get
            Set(value As Boolean)
                Me("EcranDémarrage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("----------")>
        Public Property SéparateurDeLignes() As String
            Get
                Return CType(Me("SéparateurDeLignes"), String)
            End Get
            Set(value As String)
                Me("SéparateurDeLignes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>
        Public Property Accolades() As Global.System.Drawing.Color
            Get
                Return CType(Me("Accolades"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("Accolades") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>
        Public Property Pipes() As Global.System.Drawing.Color
            Get
                Return CType(Me("Pipes"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("Pipes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("DarkGreen")>
        Public Property Variantes() As Global.System.Drawing.Color
            Get
                Return CType(Me("Variantes"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("Variantes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("DarkOrange")>
        Public Property Variables() As Global.System.Drawing.Color
            Get
                Return CType(Me("Variables"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("Variables") = value
            End Set
        End Property

    End Class

End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.BriveLia.My.MySettings
            Get
                Return Global.BriveLia.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
