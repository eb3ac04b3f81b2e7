Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "Funcionalidad para autoguardar de My.Settings"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>  _
        Public ReadOnly Property ServidorDB() As String
            Get
                Return CType(Me("ServidorDB"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FtpUsuario() As String
            Get
                Return CType(Me("FtpUsuario"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FtpClave() As String
            Get
                Return CType(Me("FtpClave"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosAlumnosUsuario() As String
            Get
                Return CType(Me("FotosAlumnosUsuario"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosAlumnosClave() As String
            Get
                Return CType(Me("FotosAlumnosClave"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosInactivosUsuario() As String
            Get
                Return CType(Me("FotosInactivosUsuario"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosInactivosClave() As String
            Get
                Return CType(Me("FotosInactivosClave"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosEgresadosUsuario() As String
            Get
                Return CType(Me("FotosEgresadosUsuario"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosEgresadosClave() As String
            Get
                Return CType(Me("FotosEgresadosClave"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosFonoaudiologiaUsuario() As String
            Get
                Return CType(Me("FotosFonoaudiologiaUsuario"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute()>  _
        Public ReadOnly Property FotosFonoaudiologiaClave() As String
            Get
                Return CType(Me("FotosFonoaudiologiaClave"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.CalriLia.My.MySettings
            Get
                Return Global.CalriLia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
