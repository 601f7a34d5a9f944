''' <summary>
''' The engine over a tree of configuration files written for each test.
''' </summary>
Public Class EngineTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cfgtests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Private Function Write(ByVal name As String, ByVal ParamArray lines As String()) As String
        Dim p As String = Path.Combine(Folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllLines(p, lines)
        Return p
    End Function

    'Processes a file the way an include does: New CFGFile(wrk), FilePath, ProcessFile.
    Private Function Process(ByVal file As String) As CFGWorkspace
        Dim wrk As New CFGWorkspace
        Dim f As New CFGFile(wrk)
        f.FilePath = file
        f.ProcessFile()
        Return wrk
    End Function

    Private Function Events(ByVal wrk As CFGWorkspace) As List(Of CFGEvent)
        Dim l As New List(Of CFGEvent)
        For Each ev As CFGEvent In wrk.CFGEvents
            l.Add(ev)
        Next
        Return l
    End Function

    <Fact>
    Public Sub DefinitionOperatorsAndReferences()
        Dim wrk As CFGWorkspace = Process(Write("root.cfg",
            "A = one",
            "A > two",
            "A < zero",
            "B = x",
            "B + y",
            "C = $(A)/sub",
            "D = ${B}",
            "B = changed"))
        Assert.Equal("zero;one;two", wrk.Get_Variable("A").Value)
        Assert.Equal("changed", wrk.Get_Variable("B").Value)
        Assert.Equal("$(A)/sub", wrk.Get_Variable("C").Value)
        Assert.Equal("zero;one;two\sub", wrk.Get_Variable("C").FinalExpansion)
        Assert.Equal("x y", wrk.Get_Variable("D").Value)
    End Sub
End Class
