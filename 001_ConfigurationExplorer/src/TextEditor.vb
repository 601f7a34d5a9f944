''' <summary>
''' SKELETON (to be written): starts the text editor.
''' </summary>
Public Module TextEditor
    Public Sub OpenInEditor(ByVal path As String, ByVal flag As Boolean, ByVal line As Integer)
    End Sub
End Module
