''' <summary>
''' Saves a processed workspace to a file and reads it back (the engine's classes are
''' Serializable), so two workspaces can be compared later without processing them again.
''' </summary>
Public Class WorkspaceExport
    ''' <summary>
    ''' Writes wrk with everything it holds: variables, events, files and lines.
    ''' </summary>
    Public Shared Sub SaveWorkspace(ByVal path As String, ByVal wrk As CFGWorkspace)
        Try
            Using stream As New IO.FileStream(path, IO.FileMode.Create)
                Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                formatter.Serialize(stream, wrk)
            End Using
        Catch ex As Exception
            MessageBox.Show("The workspace could not be saved: " & ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Reads a workspace written by SaveWorkspace into wrk. A file that is missing or is not a
    ''' saved workspace leaves wrk Nothing, even when it held an earlier workspace, and the caller
    ''' reports it. flag is not used.
    ''' </summary>
    Public Shared Sub LoadWorkspace(ByVal path As String, ByRef wrk As CFGWorkspace, ByVal flag As Boolean)
        wrk = Nothing
        Try
            Using stream As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
                Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                Dim loaded As CFGWorkspace = TryCast(formatter.Deserialize(stream), CFGWorkspace)
                If loaded IsNot Nothing Then wrk = loaded
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
