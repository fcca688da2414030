' Holds the application's typed, user-scoped settings in one shared store built on
' ApplicationSettingsBase, with defaults taken from each property's attribute. Each property reads
' and writes that store by its string key and casts the stored Object to the declared type. In
' WindowsForms builds, the first read of Default attaches a shutdown handler that saves the
' settings. The module exposes My.Settings, which returns Default, so every caller uses the same
' instance.
Option Strict On
Option Explicit On

Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' The one shared instance is wrapped by Synchronized, so access to its values is
        ''' serialized across threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    ''' <summary>
    ''' This is set once the Shutdown handler is attached. It keeps Default from adding the handler
    ''' again, which would save the settings more than once at shutdown.
    ''' </summary>
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        ' The handler runs at application shutdown and saves only when SaveMySettingsOnExit is
        ' true. If that flag is off, changes are lost unless some caller saves them.
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               ' This is double-checked locking. The outer test skips the lock on every later
               ' read, and the inner test stops two threads that both passed the outer test from
               ' both attaching the handler.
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
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property PlacemarkScale() As Integer
            Get
                ' The key must match the property name exactly. Until a user value is saved, the
                ' default text "25" from the attribute is converted, so this returns 25.
                Return CType(Me("PlacemarkScale"),Integer)
            End Get
            Set
                Me("PlacemarkScale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property KnownCellsFile() As String
            Get
                Return CType(Me("KnownCellsFile"),String)
            End Get
            Set
                Me("KnownCellsFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SkipKnownCells() As Boolean
            Get
                ' This stays False until a user value is stored, because the attribute default is
                ' "False".
                Return CType(Me("SkipKnownCells"),Boolean)
            End Get
            Set
                Me("SkipKnownCells") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SegPosIndex() As Integer
            Get
                ' A fresh user store returns 0 here, from the attribute default.
                Return CType(Me("SegPosIndex"),Integer)
            End Get
            Set
                Me("SegPosIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property MinCells() As Integer
            Get
                ' A fresh user store returns 10 here, from the attribute default.
                Return CType(Me("MinCells"),Integer)
            End Get
            Set
                Me("MinCells") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.CellTrackLogWin.My.MySettings
            Get
                ' Going through Default means the first use of My.Settings also attaches the
                ' save-on-shutdown handler.
                Return Global.CellTrackLogWin.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
