'The tests share the program's workspaces and settings, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The engine over a tree of configuration files written for each test.
''' </summary>
Public Class EngineTests
    Inherits TempFolderTest

    'Processes a file the way an include does: New CFGFile(wrk), FilePath, ProcessFile.
    Private Function Process(ByVal file As String) As CFGWorkspace
        Dim wrk As New CFGWorkspace
        ' The file is built on wrk, so everything it processes is recorded in the workspace that
        ' is returned.
        Dim f As New CFGFile(wrk)
        f.FilePath = file
        f.ProcessFile()
        Return wrk
    End Function

    ''' <summary>
    ''' Copies CFGEvents into a List so tests can use Find and positions, while keyed lookup by UID
    ''' still goes to CFGEvents itself.
    ''' </summary>
    Private Function Events(ByVal wrk As CFGWorkspace) As List(Of CFGEvent)
        Dim l As New List(Of CFGEvent)
        For Each ev As CFGEvent In wrk.CFGEvents
            l.Add(ev)
        Next
        Return l
    End Function

    <Fact>
    Public Sub DefinitionOperatorsAndReferences()
        ' Worked through: "A = one", then '>' appends "two", then '<' puts "zero" first, giving
        ' "zero;one;two". "B + y" joins with a space, giving "x y". ${B} is expanded when D is
        ' defined, so D keeps "x y" after B is changed. $(A) in C stays unexpanded in the value
        ' and is resolved only in FinalExpansion. Brackets and quotes in E are kept as written.
        Dim wrk As CFGWorkspace = Process(Write("root.cfg",
            "A = one",
            "A > two",
            "A < zero",
            "B = x",
            "B + y",
            "C = $(A)/sub",
            "D = ${B}",
            "E = a(x){y}""z""",
            "B = changed",
            "G = old",
            "G : nosuchpath",
            "H : nosuchpath"))
        Assert.Equal("zero;one;two", wrk.Get_Variable("A").Value)
        Assert.Equal("changed", wrk.Get_Variable("B").Value)
        Assert.Equal("$(A)/sub", wrk.Get_Variable("C").Value)
        Assert.Equal("zero;one;two\sub", wrk.Get_Variable("C").FinalExpansion)
        Assert.Equal("x y", wrk.Get_Variable("D").Value)
        Assert.Equal("a(x){y}""z""", wrk.Get_Variable("E").Value)
        'A ':' sets an existing variable; a new one only to a folder or file that exists
        Assert.Equal("nosuchpath", wrk.Get_Variable("G").Value)
        Assert.Null(wrk.Get_Variable("H").Value)
    End Sub
    <Fact>
    Public Sub IncludesLevelsAndConditions()
        Write("inc\a.cfg", "FROM_A = a", "LVL_A = x")
        Write("inc\b.cfg", "FROM_B = b")
        Write("same.cfg", "SAME = s")
        ' Level 1 is set first, so same.cfg, which is included without a level, lands at 1, and
        ' the wildcard include puts a.cfg and b.cfg at 3. BRANCH takes the %if because FROM_A is
        ' defined and both files exist. NOPE is undefined and FROM_B is "b", not "c", so the
        ' second block falls to %else and sets CMP. The third condition mixes integer division,
        ' decimals, a quoted number, shifts and negation, and all of it must hold for MATH to be
        ' set.
        Dim root As String = Write("root.cfg",
            "%level 1",
            "%include $(_INC)*.cfg level 3",
            "%include same.cfg",
            "%if defined (FROM_A) && exists ($(_INC)a.cfg) && exists (same.cfg)",
            "  BRANCH = if",
            "%elif defined (FROM_B)",
            "  BRANCH = elif",
            "%else",
            "  BRANCH = else",
            "%endif",
            "%if (NOPE)",
            "  SKIPPED = 1",
            "%elif $(FROM_B) == ""c""",
            "  SKIPPED = 2",
            "%else",
            "  CMP = 7",
            "%endif",
            "%if 7 / 2 == 3 && 10 - 3 == 7 && 1.5 + 2.7 == 4 && ""1.0"" == 1 && $(CMP) >= 7 && 8 >> 1 == 4 && !defined (NOPE)",
            "  MATH = ok",
            "%endif",
            "%level  User ")
        Dim wrk As New CFGWorkspace
        Dim inc As New CFGVariable(wrk)
        ' The trailing '/' lets "$(_INC)*.cfg" form a wildcard path inside the inc folder.
        inc.Name = "_INC" : inc.SetValue(Path.Combine(Folder, "inc") & "/", 0) : inc.IsDefined = True
        wrk.Variables.Add(inc, inc.Name)
        Dim f As CFGFile = wrk.Process_File(root, Nothing, -999)

        Assert.Equal(3, wrk.Get_Variable("FROM_A").Level)
        Assert.Equal(3, wrk.Get_Variable("FROM_B").Level)
        Assert.Equal(1, wrk.Get_Variable("SAME").Level)
        Assert.Equal("if", wrk.Get_Variable("BRANCH").Value)
        Assert.Null(wrk.Get_Variable("SKIPPED"))
        Assert.Equal("7", wrk.Get_Variable("CMP").Value)
        Assert.Equal("ok", wrk.Get_Variable("MATH").Value)
        ' "%level  User " with its extra spaces is expected to leave the root file at level 4.
        Assert.Equal(4, f.CurrentLevel)
        ' The workspace holds four files: root.cfg, a.cfg, b.cfg and same.cfg, all three includes
        ' being children of root.cfg.
        Assert.Equal(4, wrk.Files.Count)
        Assert.Equal(3, f.Child_Files.Count)
        'A skipped definition is recorded against its line
        Dim skipped As CFGEvent = Events(wrk).Find(Function(ev) ev.Description Like "Not processed*" AndAlso ev.ParentLine.LineNumber = 7)
        Assert.NotNull(skipped)
    End Sub

    <Fact>
    Public Sub LocksUndefsAndEvents()
        Dim root As String = Write("root.cfg",
            "KEEP = first",
            "%lock KEEP",
            "KEEP = second",
            "%undef KEEP",
            "GONE = here",
            "%undef GONE",
            "%if defined (GONE)",
            "  WRONG = 1",
            "%endif")
        Dim wrk As CFGWorkspace = Process(root)
        ' The name is looked up in lower case, which shows that variable names ignore case.
        Dim keep As CFGVariable = wrk.Get_Variable("keep")
        Assert.Equal("first", keep.Value)
        Assert.True(keep.IsLocked)
        Assert.True(keep.IsDefined)
        Assert.False(wrk.Get_Variable("GONE").IsDefined)
        Assert.Null(wrk.Get_Variable("WRONG"))

        'Every event has its UID as its key and position, and names its file and line
        Dim all As List(Of CFGEvent) = Events(wrk)
        For i As Integer = 0 To all.Count - 1
            ' UIDs run from 1 in the order events are recorded, and CFGEvents is keyed by the UID
            ' as a string.
            Assert.Equal(i + 1, all(i).UID)
            Assert.Same(all(i), wrk.CFGEvents(CStr(all(i).UID)))
        Next
        Dim refused As CFGEvent = all.Find(Function(ev) ev.EType = CFGEnums.CFGEventType.cfgWarning AndAlso ev.ParentLine IsNot Nothing AndAlso ev.ParentLine.LineNumber = 3)
        Assert.Equal(root, refused.ParentFile.FilePath)
        Assert.Same(keep, refused.Variable)
        Assert.Equal("first", refused.VarValue)
    End Sub

    <Fact>
    Public Sub FunctionsAndWorkedExpansions()
        ' P ends with '\' and F names a file. Each function call is stored in the value as
        ' "$NAME(arg)" in upper case. dir and parentdir drop the drive, while devdir, parentdevdir
        ' and dev keep it. "a;;b" expands to "a;b", and the UNC path keeps its leading "\\" while
        ' a later doubled '\' collapses to one.
        Dim wrk As CFGWorkspace = Process(Write("root.cfg",
            "P = C:\a\b\",
            "F = C:\a\b\file.cfg",
            "L = a;;b",
            "UNC = \\srv\\a",
            "D = $(dir(P))",
            "PD = $(parentdir(P))",
            "DD = $(devdir(P))",
            "PDD = $(parentdevdir(P))",
            "DEV = $(dev(P))",
            "FN = $(filename(F))",
            "BN = $(basename(F))",
            "NE = $(noext(F))",
            "EX = $(ext(F))",
            "FI = $(first(L))",
            "CC = $(concat(x,""y"",z))",
            "MIX = pre$(dir(P))post"))
        Dim expect As String()() = {
            New String() {"D", "$DIR(P)", "\a\b\"}, New String() {"PD", "$PARENTDIR(P)", "\a\"},
            New String() {"DD", "$DEVDIR(P)", "C:\a\b\"}, New String() {"PDD", "$PARENTDEVDIR(P)", "C:\a\"},
            New String() {"DEV", "$DEV(P)", "C:"}, New String() {"FN", "$FILENAME(F)", "file.cfg"},
            New String() {"BN", "$BASENAME(F)", "file"}, New String() {"NE", "$NOEXT(F)", "C:\a\b\file"},
            New String() {"EX", "$EXT(F)", ".cfg"}, New String() {"FI", "$FIRST(L)", "a"},
            New String() {"CC", "$CONCAT(x,""y"",z)", "xyz"}, New String() {"L", "a;;b", "a;b"},
            New String() {"UNC", "\\srv\\a", "\\srv\a"}, New String() {"MIX", "pre$DIR(P)post", "pre\a\b\post"}}
        For Each e As String() In expect
            Dim v As CFGVariable = wrk.Get_Variable(e(0))
            Assert.Equal(e(1), v.Value)
            Assert.Equal(e(2), v.FinalExpansion)
            Assert.True(v.IsDefined)
        Next
        Dim x As New CFGExpansion
        ' $(NOSUCH) expands to nothing, and empty parts are dropped, so only two parts remain.
        x.Expand("$(P)sub;;$(NOSUCH);$(FN)", wrk, 4)
        Assert.Equal("C:\a\b\sub;file.cfg", x.Expansion)
        'Parents and children through the references
        Dim c As CFGVariable = Process(Write("pc.cfg", "A = 1", "B = $(A)", "C = ${B}x")).Get_Variable("C")
        ' C refers to B through ${B} and B to A, so B is C's first parent, A is a parent two
        ' generations back, and A in turn sees C as a child two generations down.
        Assert.Equal("B", CType(c.GetParents()(1), SubVariable).variable.Name)
        Assert.Equal(2, CType(c.GetParents()("A"), SubVariable).Generation)
        Assert.Equal(2, CType(c.ParentWorkspace.Get_Variable("A").GetChildren()("C"), SubVariable).Generation)
    End Sub

    <Fact>
    Public Sub MistakesGiveEventsAndProcessingGoesOn()
        ' Problems are expected on the stray %else (1), the unclosed call (2), division by zero
        ' (3), the include of an undefined variable (6), the unknown directive (7), level 5, which
        ' is outside 0 to 4 (8), the line that is no definition (9) and the comparison with an
        ' undefined variable (10).
        Dim wrk As CFGWorkspace = Process(Write("bad.cfg",
            "%else",
            "A = $(dir(X)",
            "%if 1 / 0 == 1",
            "  B = 1",
            "%endif",
            "%include $(NOSUCH)x.cfg",
            "%bogus",
            "%level 5",
            "this is no line",
            "%if $(NOSUCH) == ""x""",
            "%endif",
            "%if ""a"" == a && 1 == 1",
            "  C = 1",
            "%elif ""a"" == a && 1 == 1",
            "  C = 2",
            "%endif",
            "LAST = done"))
        ' LAST is on the final line, so its value shows that processing ran to the end despite the
        ' errors.
        Assert.Equal("done", wrk.Get_Variable("LAST").Value)
        Assert.Null(wrk.Get_Variable("B"))
        'A condition with a failed operator is not taken, even when what is left of it is True
        Assert.Null(wrk.Get_Variable("C"))
        Dim problems As New List(Of Integer)
        For Each ev As CFGEvent In wrk.CFGEvents
            If ev.EType = CFGEnums.CFGEventType.cfgCritical OrElse ev.EType = CFGEnums.CFGEventType.cfgError OrElse ev.EType = CFGEnums.CFGEventType.cfgWarning Then
                If ev.ParentLine IsNot Nothing Then problems.Add(ev.ParentLine.LineNumber)
            End If
        Next
        ' Only events that carry a line are counted, and each listed line must have at least one
        ' critical, error or warning event.
        For Each lineNo As Integer In {1, 2, 3, 6, 7, 8, 9, 10}
            Assert.Contains(lineNo, problems)
        Next
    End Sub
End Class
