''' <summary>
''' SKELETON (to be written): shows a configuration file at a line.
''' </summary>
Public Class FileViewer
    Inherits Form
    Public CheckBox1 As New CheckBox

    Public Sub New(ByVal type As CFGEnums.WorkspaceType, ByVal path As String, ByVal line As Integer)
    End Sub
End Class
