''' <summary>
''' SKELETON (to be written): the locations a value names.
''' </summary>
Public Class Locations
    Inherits Form

    Public Sub New(ByVal type As CFGEnums.WorkspaceType, ByVal varname As String, ByVal value As String)
    End Sub
End Class
