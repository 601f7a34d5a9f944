Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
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
         Global.System.Configuration.DefaultSettingValueAttribute("40, 40")>  _
        Public Property VR_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("VR_Location"),Global.System.Drawing.Point)
            End Get
            Set
                Me("VR_Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800, 640")>  _
        Public Property VR_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("VR_Size"),Global.System.Drawing.Size)
            End Get
            Set
                Me("VR_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property VR_WindowState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("VR_WindowState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("VR_WindowState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100, 100")>  _
        Public Property PS_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("PS_Location"),Global.System.Drawing.Point)
            End Get
            Set
                Me("PS_Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CenterParent")>  _
        Public Property PS_StartPos() As Global.System.Windows.Forms.FormStartPosition
            Get
                Return CType(Me("PS_StartPos"),Global.System.Windows.Forms.FormStartPosition)
            End Get
            Set
                Me("PS_StartPos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100, 100")>  _
        Public Property GC_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("GC_Location"),Global.System.Drawing.Point)
            End Get
            Set
                Me("GC_Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CenterScreen")>  _
        Public Property GC_StartPos() As Global.System.Windows.Forms.FormStartPosition
            Get
                Return CType(Me("GC_StartPos"),Global.System.Windows.Forms.FormStartPosition)
            End Get
            Set
                Me("GC_StartPos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ChosenVertical() As String
            Get
                Return CType(Me("ChosenVertical"),String)
            End Get
            Set
                Me("ChosenVertical") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ChosenVerticalPath() As String
            Get
                Return CType(Me("ChosenVerticalPath"),String)
            End Get
            Set
                Me("ChosenVerticalPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ChosenUser() As String
            Get
                Return CType(Me("ChosenUser"),String)
            End Get
            Set
                Me("ChosenUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ChosenProject() As String
            Get
                Return CType(Me("ChosenProject"),String)
            End Get
            Set
                Me("ChosenProject") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chosen_LOCAL() As Boolean
            Get
                Return CType(Me("Chosen_LOCAL"),Boolean)
            End Get
            Set
                Me("Chosen_LOCAL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Chosen_OOB() As Boolean
            Get
                Return CType(Me("Chosen_OOB"),Boolean)
            End Get
            Set
                Me("Chosen_OOB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK1_ChosenVertical() As String
            Get
                Return CType(Me("WRK1_ChosenVertical"),String)
            End Get
            Set
                Me("WRK1_ChosenVertical") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK1_ChosenUser() As String
            Get
                Return CType(Me("WRK1_ChosenUser"),String)
            End Get
            Set
                Me("WRK1_ChosenUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK1_ChosenProject() As String
            Get
                Return CType(Me("WRK1_ChosenProject"),String)
            End Get
            Set
                Me("WRK1_ChosenProject") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK1_ChosenFile() As String
            Get
                Return CType(Me("WRK1_ChosenFile"),String)
            End Get
            Set
                Me("WRK1_ChosenFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK2_ChosenVertical() As String
            Get
                Return CType(Me("WRK2_ChosenVertical"),String)
            End Get
            Set
                Me("WRK2_ChosenVertical") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK2_ChosenUser() As String
            Get
                Return CType(Me("WRK2_ChosenUser"),String)
            End Get
            Set
                Me("WRK2_ChosenUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK2_ChosenProject() As String
            Get
                Return CType(Me("WRK2_ChosenProject"),String)
            End Get
            Set
                Me("WRK2_ChosenProject") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WRK2_ChosenFile() As String
            Get
                Return CType(Me("WRK2_ChosenFile"),String)
            End Get
            Set
                Me("WRK2_ChosenFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Applications() As String
            Get
                Return CType(Me("Applications"),String)
            End Get
            Set
                Me("Applications") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EditorPath() As String
            Get
                Return CType(Me("EditorPath"),String)
            End Get
            Set
                Me("EditorPath") = value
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
        Friend ReadOnly Property Settings() As Global.ConfigurationExplorer.My.MySettings
            Get
                Return Global.ConfigurationExplorer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
