Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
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
         Global.System.Configuration.DefaultSettingValueAttribute("800")>  _
        Public Property Form1Width() As Integer
            Get
                Return CType(Me("Form1Width"),Integer)
            End Get
            Set
                Me("Form1Width") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("460")>  _
        Public Property Form1Height() As Integer
            Get
                Return CType(Me("Form1Height"),Integer)
            End Get
            Set
                Me("Form1Height") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSPort() As String
            Get
                Return CType(Me("GPSPort"),String)
            End Get
            Set
                Me("GPSPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com1Port() As String
            Get
                Return CType(Me("Com1Port"),String)
            End Get
            Set
                Me("Com1Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com2Port() As String
            Get
                Return CType(Me("Com2Port"),String)
            End Get
            Set
                Me("Com2Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com3Port() As String
            Get
                Return CType(Me("Com3Port"),String)
            End Get
            Set
                Me("Com3Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com4Port() As String
            Get
                Return CType(Me("Com4Port"),String)
            End Get
            Set
                Me("Com4Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com5Port() As String
            Get
                Return CType(Me("Com5Port"),String)
            End Get
            Set
                Me("Com5Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com6Port() As String
            Get
                Return CType(Me("Com6Port"),String)
            End Get
            Set
                Me("Com6Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com7Port() As String
            Get
                Return CType(Me("Com7Port"),String)
            End Get
            Set
                Me("Com7Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Com8Port() As String
            Get
                Return CType(Me("Com8Port"),String)
            End Get
            Set
                Me("Com8Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Com1Visible() As Boolean
            Get
                Return CType(Me("Com1Visible"),Boolean)
            End Get
            Set
                Me("Com1Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Com2Visible() As Boolean
            Get
                Return CType(Me("Com2Visible"),Boolean)
            End Get
            Set
                Me("Com2Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Com3Visible() As Boolean
            Get
                Return CType(Me("Com3Visible"),Boolean)
            End Get
            Set
                Me("Com3Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Com4Visible() As Boolean
            Get
                Return CType(Me("Com4Visible"),Boolean)
            End Get
            Set
                Me("Com4Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Com5Visible() As Boolean
            Get
                Return CType(Me("Com5Visible"),Boolean)
            End Get
            Set
                Me("Com5Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Com6Visible() As Boolean
            Get
                Return CType(Me("Com6Visible"),Boolean)
            End Get
            Set
                Me("Com6Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Com7Visible() As Boolean
            Get
                Return CType(Me("Com7Visible"),Boolean)
            End Get
            Set
                Me("Com7Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Com8Visible() As Boolean
            Get
                Return CType(Me("Com8Visible"),Boolean)
            End Get
            Set
                Me("Com8Visible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property Form1Window() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("Form1Window"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("Form1Window") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GPSVisible() As Boolean
            Get
                Return CType(Me("GPSVisible"),Boolean)
            End Get
            Set
                Me("GPSVisible") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\")>  _
        Public Property CLFDir() As String
            Get
                Return CType(Me("CLFDir"),String)
            End Get
            Set
                Me("CLFDir") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property Form1LastPositon() As Global.System.Drawing.Point
            Get
                Return CType(Me("Form1LastPositon"),Global.System.Drawing.Point)
            End Get
            Set
                Me("Form1LastPositon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BeepOnCellChange() As Boolean
            Get
                Return CType(Me("BeepOnCellChange"),Boolean)
            End Get
            Set
                Me("BeepOnCellChange") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DontLogKnownCells() As Boolean
            Get
                Return CType(Me("DontLogKnownCells"),Boolean)
            End Get
            Set
                Me("DontLogKnownCells") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property LogWithoutGPSFix() As Boolean
            Get
                Return CType(Me("LogWithoutGPSFix"),Boolean)
            End Get
            Set
                Me("LogWithoutGPSFix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800")>  _
        Public Property MapFormWidth() As Integer
            Get
                Return CType(Me("MapFormWidth"),Integer)
            End Get
            Set
                Me("MapFormWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("580")>  _
        Public Property MapFormHeight() As Integer
            Get
                Return CType(Me("MapFormHeight"),Integer)
            End Get
            Set
                Me("MapFormHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property MapFormWindow() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("MapFormWindow"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("MapFormWindow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property MapFormLastPosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("MapFormLastPosition"),Global.System.Drawing.Point)
            End Get
            Set
                Me("MapFormLastPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property MapCenterX() As Single
            Get
                Return CType(Me("MapCenterX"),Single)
            End Get
            Set
                Me("MapCenterX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16")>  _
        Public Property MapZoom() As Integer
            Get
                Return CType(Me("MapZoom"),Integer)
            End Get
            Set
                Me("MapZoom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("h")>  _
        Public Property MapType() As String
            Get
                Return CType(Me("MapType"),String)
            End Get
            Set
                Me("MapType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property MapCenterY() As Single
            Get
                Return CType(Me("MapCenterY"),Single)
            End Get
            Set
                Me("MapCenterY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map1Show() As Boolean
            Get
                Return CType(Me("Map1Show"),Boolean)
            End Get
            Set
                Me("Map1Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map2Show() As Boolean
            Get
                Return CType(Me("Map2Show"),Boolean)
            End Get
            Set
                Me("Map2Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map3Show() As Boolean
            Get
                Return CType(Me("Map3Show"),Boolean)
            End Get
            Set
                Me("Map3Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map4Show() As Boolean
            Get
                Return CType(Me("Map4Show"),Boolean)
            End Get
            Set
                Me("Map4Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map5Show() As Boolean
            Get
                Return CType(Me("Map5Show"),Boolean)
            End Get
            Set
                Me("Map5Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map6Show() As Boolean
            Get
                Return CType(Me("Map6Show"),Boolean)
            End Get
            Set
                Me("Map6Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map7Show() As Boolean
            Get
                Return CType(Me("Map7Show"),Boolean)
            End Get
            Set
                Me("Map7Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Map8Show() As Boolean
            Get
                Return CType(Me("Map8Show"),Boolean)
            End Get
            Set
                Me("Map8Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MapCenterGPS() As Boolean
            Get
                Return CType(Me("MapCenterGPS"),Boolean)
            End Get
            Set
                Me("MapCenterGPS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MapKnownGrey() As Boolean
            Get
                Return CType(Me("MapKnownGrey"),Boolean)
            End Get
            Set
                Me("MapKnownGrey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CallSettingsUpgrade() As Boolean
            Get
                Return CType(Me("CallSettingsUpgrade"),Boolean)
            End Get
            Set
                Me("CallSettingsUpgrade") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BeepOnUnkownCells() As Boolean
            Get
                Return CType(Me("BeepOnUnkownCells"),Boolean)
            End Get
            Set
                Me("BeepOnUnkownCells") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-110")>  _
        Public Property NCellLogMin() As Integer
            Get
                Return CType(Me("NCellLogMin"),Integer)
            End Get
            Set
                Me("NCellLogMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public Property NCellMapMin() As Integer
            Get
                Return CType(Me("NCellMapMin"),Integer)
            End Get
            Set
                Me("NCellMapMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CellMonShow() As Boolean
            Get
                Return CType(Me("CellMonShow"),Boolean)
            End Get
            Set
                Me("CellMonShow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MapNCellsShow() As Boolean
            Get
                Return CType(Me("MapNCellsShow"),Boolean)
            End Get
            Set
                Me("MapNCellsShow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Pin1() As String
            Get
                Return CType(Me("Pin1"),String)
            End Get
            Set
                Me("Pin1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NCellLogSeparate() As Boolean
            Get
                Return CType(Me("NCellLogSeparate"),Boolean)
            End Get
            Set
                Me("NCellLogSeparate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("840")>  _
        Public Property NCellFormWidth() As Integer
            Get
                Return CType(Me("NCellFormWidth"),Integer)
            End Get
            Set
                Me("NCellFormWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("365")>  _
        Public Property NCellFormHeight() As Integer
            Get
                Return CType(Me("NCellFormHeight"),Integer)
            End Get
            Set
                Me("NCellFormHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property NCellFormWindow() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("NCellFormWindow"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("NCellFormWindow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property NCellFormLastPosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("NCellFormLastPosition"),Global.System.Drawing.Point)
            End Get
            Set
                Me("NCellFormLastPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MapHideKnown() As Boolean
            Get
                Return CType(Me("MapHideKnown"),Boolean)
            End Get
            Set
                Me("MapHideKnown") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CLF_PELRILIO\")>  _
        Public Property SaveCLFDir() As String
            Get
                Return CType(Me("SaveCLFDir"),String)
            End Get
            Set
                Me("SaveCLFDir") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SetTimeFromGPS() As Boolean
            Get
                Return CType(Me("SetTimeFromGPS"),Boolean)
            End Get
            Set
                Me("SetTimeFromGPS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2008-08-01")>  _
        Public Property LastUpdateCheck() As Date
            Get
                Return CType(Me("LastUpdateCheck"),Date)
            End Get
            Set
                Me("LastUpdateCheck") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property LastGPSpos() As Global.System.Drawing.SizeF
            Get
                Return CType(Me("LastGPSpos"),Global.System.Drawing.SizeF)
            End Get
            Set
                Me("LastGPSpos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4800")>  _
        Public Property PortSpeedGPS() As Integer
            Get
                Return CType(Me("PortSpeedGPS"),Integer)
            End Get
            Set
                Me("PortSpeedGPS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom1() As Integer
            Get
                Return CType(Me("PortSpeedCom1"),Integer)
            End Get
            Set
                Me("PortSpeedCom1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom2() As Integer
            Get
                Return CType(Me("PortSpeedCom2"),Integer)
            End Get
            Set
                Me("PortSpeedCom2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom3() As Integer
            Get
                Return CType(Me("PortSpeedCom3"),Integer)
            End Get
            Set
                Me("PortSpeedCom3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom4() As Integer
            Get
                Return CType(Me("PortSpeedCom4"),Integer)
            End Get
            Set
                Me("PortSpeedCom4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom5() As Integer
            Get
                Return CType(Me("PortSpeedCom5"),Integer)
            End Get
            Set
                Me("PortSpeedCom5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom6() As Integer
            Get
                Return CType(Me("PortSpeedCom6"),Integer)
            End Get
            Set
                Me("PortSpeedCom6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom7() As Integer
            Get
                Return CType(Me("PortSpeedCom7"),Integer)
            End Get
            Set
                Me("PortSpeedCom7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("38400")>  _
        Public Property PortSpeedCom8() As Integer
            Get
                Return CType(Me("PortSpeedCom8"),Integer)
            End Get
            Set
                Me("PortSpeedCom8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9.1901")>  _
        Public Property MapHomeX() As Single
            Get
                Return CType(Me("MapHomeX"),Single)
            End Get
            Set
                Me("MapHomeX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50.195")>  _
        Public Property MapHomeY() As Single
            Get
                Return CType(Me("MapHomeY"),Single)
            End Get
            Set
                Me("MapHomeY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property GPSView1() As Integer
            Get
                Return CType(Me("GPSView1"),Integer)
            End Get
            Set
                Me("GPSView1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property LogCellBroadcast() As Boolean
            Get
                Return CType(Me("LogCellBroadcast"),Boolean)
            End Get
            Set
                Me("LogCellBroadcast") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property NCellFormLines() As Integer
            Get
                Return CType(Me("NCellFormLines"),Integer)
            End Get
            Set
                Me("NCellFormLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property HeightOffset() As Integer
            Get
                Return CType(Me("HeightOffset"),Integer)
            End Get
            Set
                Me("HeightOffset") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AutoConnect() As Boolean
            Get
                Return CType(Me("AutoConnect"),Boolean)
            End Get
            Set
                Me("AutoConnect") = value
            End Set
        End Property
    End Class
End Namespace
