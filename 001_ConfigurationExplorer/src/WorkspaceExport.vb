''' <summary>
''' SKELETON (to be written): saves and loads processed workspaces.
''' </summary>
Public Class WorkspaceExport
    Public Shared Sub SaveWorkspace(ByVal path As String, ByVal wrk As CFGWorkspace)
    End Sub

    Public Shared Sub LoadWorkspace(ByVal path As String, ByRef wrk As CFGWorkspace, ByVal flag As Boolean)
    End Sub
End Class
