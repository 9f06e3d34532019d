Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "Automatische My.Settings-Speicherfunktion"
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("695, 500")>  _
        Public Property reg_frmFPC_LastSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("reg_frmFPC_LastSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("reg_frmFPC_LastSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("80, 80")>  _
        Public Property reg_frmFPC_LastLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("reg_frmFPC_LastLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("reg_frmFPC_LastLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("English")>  _
        Public Property reg_strLanguage() As String
            Get
                Return CType(Me("reg_strLanguage"),String)
            End Get
            Set
                Me("reg_strLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PathList.pfl")>  _
        Public Property reg_strPathCheckingFile() As String
            Get
                Return CType(Me("reg_strPathCheckingFile"),String)
            End Get
            Set
                Me("reg_strPathCheckingFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_txtTemplatePath() As String
            Get
                Return CType(Me("reg_txtTemplatePath"),String)
            End Get
            Set
                Me("reg_txtTemplatePath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property reg_strPriority() As String
            Get
                Return CType(Me("reg_strPriority"),String)
            End Get
            Set
                Me("reg_strPriority") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShouldUpgrade() As Boolean
            Get
                Return CType(Me("ShouldUpgrade"),Boolean)
            End Get
            Set
                Me("ShouldUpgrade") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_strEMailAccount() As String
            Get
                Return CType(Me("reg_strEMailAccount"),String)
            End Get
            Set
                Me("reg_strEMailAccount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_strEMailPW() As String
            Get
                Return CType(Me("reg_strEMailPW"),String)
            End Get
            Set
                Me("reg_strEMailPW") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_strEMailDomain() As String
            Get
                Return CType(Me("reg_strEMailDomain"),String)
            End Get
            Set
                Me("reg_strEMailDomain") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property reg_chkEncrypted() As Boolean
            Get
                Return CType(Me("reg_chkEncrypted"),Boolean)
            End Get
            Set
                Me("reg_chkEncrypted") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_strEMailEntryPW() As String
            Get
                Return CType(Me("reg_strEMailEntryPW"),String)
            End Get
            Set
                Me("reg_strEMailEntryPW") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property reg_chkActivateEMail() As Boolean
            Get
                Return CType(Me("reg_chkActivateEMail"),Boolean)
            End Get
            Set
                Me("reg_chkActivateEMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_strEMailServer() As String
            Get
                Return CType(Me("reg_strEMailServer"),String)
            End Get
            Set
                Me("reg_strEMailServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property reg_chkSSL() As Boolean
            Get
                Return CType(Me("reg_chkSSL"),Boolean)
            End Get
            Set
                Me("reg_chkSSL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property reg_strPort() As String
            Get
                Return CType(Me("reg_strPort"),String)
            End Get
            Set
                Me("reg_strPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property reg_strEMailSender() As String
            Get
                Return CType(Me("reg_strEMailSender"),String)
            End Get
            Set
                Me("reg_strEMailSender") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property reg_chkSendEMailAlways() As Boolean
            Get
                Return CType(Me("reg_chkSendEMailAlways"),Boolean)
            End Get
            Set
                Me("reg_chkSendEMailAlways") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property reg_chkThumbs() As Boolean
            Get
                Return CType(Me("reg_chkThumbs"),Boolean)
            End Get
            Set
                Me("reg_chkThumbs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property reg_chkHideResWind() As Boolean
            Get
                Return CType(Me("reg_chkHideResWind"),Boolean)
            End Get
            Set
                Me("reg_chkHideResWind") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.FindPathChanges.My.MySettings
            Get
                Return Global.FindPathChanges.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
