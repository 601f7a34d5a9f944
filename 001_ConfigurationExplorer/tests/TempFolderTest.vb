''' <summary>
''' A test that writes configuration files into a temporary folder of its own, deleted afterwards.
''' </summary>
Public MustInherit Class TempFolderTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cfgtests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Protected Function Write(ByVal name As String, ByVal ParamArray lines As String()) As String
        Dim p As String = Path.Combine(Folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllLines(p, lines)
        Return p
    End Function
End Class
