Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class FileHistory

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WorkspaceCFG.FileHistory", GetType(FileHistory).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property ContextMenuStrip1_TrayLocation() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("ContextMenuStrip1.TrayLocation", resourceCulture)
                Return CType(obj, Global.System.Drawing.Point)
            End Get
        End Property

        Public Shared ReadOnly Property ContextMenuStrip3_TrayLocation() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("ContextMenuStrip3.TrayLocation", resourceCulture)
                Return CType(obj, Global.System.Drawing.Point)
            End Get
        End Property

        Public Shared ReadOnly Property LineDescriptionRTB_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("LineDescriptionRTB.Locked", resourceCulture)
                Return CBool(obj)
            End Get
        End Property

        Public Shared ReadOnly Property SaveFileDialog1_TrayLocation() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveFileDialog1.TrayLocation", resourceCulture)
                Return CType(obj, Global.System.Drawing.Point)
            End Get
        End Property

        Public Shared ReadOnly Property TreeView1_Locked() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeView1.Locked", resourceCulture)
                Return CBool(obj)
            End Get
        End Property
    End Class
End Namespace
