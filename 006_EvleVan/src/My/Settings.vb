' Exposes the application's configuration values through one shared, synchronized settings
' instance reached as My.Settings. In Windows Forms builds, the first read of Default attaches a
' shutdown handler that saves the settings if the application is set to save on exit. Values are
' read and written by key through the base class indexer, so each key must match its property
' name.
Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Wrapped by Synchronized so that reads and writes from several threads go through one
        ''' locked instance, and Default hands every caller this same object.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    ''' <summary>
    ''' Becomes True once the shutdown handler is attached, and is read before taking the lock so
    ''' later calls skip locking.
    ''' </summary>
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        ' Save runs only when the application is configured to save settings on exit; otherwise
        ' changed user-scoped values are not written at shutdown.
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
                        ' Checked again inside the lock because two threads can both pass the
                        ' first check; without it the handler would be attached twice and Save
                        ' would run twice.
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
        
        ''' <summary>
        ''' Address of the licence server that clLicence asks (the stand-in in stubs/LicenceServer here).
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:27070/")>  _
        Public ReadOnly Property licenceserver() As String
            Get
                Return CType(Me("licenceserver"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Producttype() As Long
            Get
                ' User-scoped with a default of "0", so a user with no stored value reads 0; CType
                ' turns the indexer's Object into a Long.
                Return CType(Me("Producttype"),Long)
            End Get
            Set
                ' The new value stays in memory until Save is called, for instance by the shutdown
                ' handler above.
                Me("Producttype") = value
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
        Friend ReadOnly Property Settings() As Global.EvleVan.My.MySettings
            Get
                ' Goes through Default rather than the field, so the Windows Forms auto-save
                ' handler is attached on first use.
                Return Global.EvleVan.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
