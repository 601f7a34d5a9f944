''' <summary>
''' Saving and loading workspaces (WorkspaceExport) and the rows of the compare window.
''' </summary>
Public Class CompareTests
    Inherits TempFolderTest

    ''' <summary>
    ''' Processes one file straight through the workspace's Process_File with no application data
    ''' set, so these tests need no application tree.
    ''' </summary>
    Private Function Process(ByVal file As String) As CFGWorkspace
        Dim wrk As New CFGWorkspace
        wrk.Process_File(file, Nothing, -999)
        Return wrk
    End Function

    <Fact>
    Public Sub SaveAndLoadKeepVariablesAndEvents()
        ' inc.cfg sets level 2 before it defines B, and main.cfg defines A before the include, so
        ' B resolves through A to "one" and carries a level that the round trip must keep.
        Dim inc As String = Write("inc.cfg", "%level 2", "B = $(A)/b")
        Dim wrk As CFGWorkspace = Process(Write("main.cfg", "A = one", "%include " & inc))
        Dim saved As String = Path.Combine(Folder, "saved.wrk")
        WorkspaceExport.SaveWorkspace(saved, wrk)

        Dim loaded As CFGWorkspace = Nothing
        WorkspaceExport.LoadWorkspace(saved, loaded, False)
        Assert.NotNull(loaded)
        Assert.Equal(wrk.Variables.Count, loaded.Variables.Count)
        Assert.Equal(wrk.CFGEvents.Count, loaded.CFGEvents.Count)
        Assert.Equal(2, loaded.Files.Count)
        Dim b As CFGVariable = loaded.Get_Variable("b")
        Assert.Equal(2, b.Level)
        ' The '/' in "$(A)/b" comes back as '\' in the expansion, and the expected text is written
        ' that way.
        Assert.Equal("one\b", b.FinalExpansion)
        Assert.Equal("A", CType(b.GetParents()(1), SubVariable).variable.Name)
        'The events still point at the loaded variable, file and line.
        Dim last As CFGEvent = Nothing
        For Each ev As CFGEvent In loaded.CFGEvents
            If ev.Variable Is b Then last = ev
        Next
        Assert.Equal("inc.cfg", Path.GetFileName(last.ParentFile.FilePath))
        Assert.Equal(2, last.ParentLine.LineNumber)
    End Sub

    <Fact>
    Public Sub FileThatIsNoWorkspaceLeavesNothing()
        'Not even a workspace loaded before
        Dim wrk As New CFGWorkspace
        ' wrk starts as a real workspace and the file holds plain text, so the null check shows
        ' LoadWorkspace clears what wrk held.
        WorkspaceExport.LoadWorkspace(Write("text.wrk", "A = one"), wrk, False)
        Assert.Null(wrk)
    End Sub

    <Fact>
    Public Sub CompareRowsOfTwoWorkspaces()
        Dim wrk1 As CFGWorkspace = Process(Write("one.cfg", "SAME = s", "DIFF = $(SAME)1", "ONLY1 = a"))
        ' DIFF has different values ("$(SAME)1" and "s1") but both expand to "s1"; it is still
        ' Different because Same needs value and expansion to agree.
        Dim wrk2 As CFGWorkspace = Process(Write("two.cfg", "SAME = s", "DIFF = s1", "ONLY2 = b"))
        Dim rows As New List(Of String)
        ' DefaultView is read instead of Rows because only the view carries the sort by Variable
        ' that CompareTable sets.
        For Each r As Data.DataRowView In VariableCompare.CompareTable(wrk1, wrk2).DefaultView
            rows.Add(r("Variable") & ": " & r("Status"))
        Next
        Assert.Equal(New String() {"DIFF: Different", "ONLY1: Only in 1", "ONLY2: Only in 2", "SAME: Same"}, rows)
    End Sub
End Class
