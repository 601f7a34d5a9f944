' Evaluates one configuration expression and turns it into a semicolon-separated expansion string.
' Expand parses the text into a CFGLine, then resolves variable references to workspace or
' environment values and removes function wrapper tokens. It then reorders the tokens into postfix
' order in RPN and runs them against an operand stack. Each Process_ routine pops its operands and
' pushes a single result token, but it pushes nothing when operands are missing or of the wrong
' type. Expansion is written only when exactly one operand is left at the end. Get_Path and
' Get_Value_From_String return the marker "~error" when they cannot supply a value.
Imports System.IO
Imports System.Environment

<Serializable()> Public Class CFGExpansion
    ''' <summary>
    ''' Holds operand tokens while Process_Line evaluates the RPN list; it is rebuilt empty on every
    ''' evaluation.
    ''' </summary>
    Dim Operand_Stack As Stack
    ''' <summary>
    ''' Postfix token list built by Convert_to_RPN and read only by Process_Line.
    ''' </summary>
    Dim RPN As ArrayList
    Public CurrentLine As CFGLine
    ''' <summary>
    ''' Final result; it is left as it was when parsing fails or when evaluation does not end with
    ''' exactly one operand.
    ''' </summary>
    Public Expansion As String
    Public HasErrors As Boolean
    Public ParentWorkspace As CFGWorkspace
    ''' <summary>
    ''' Level passed to every CFGVariable.Expand call made while resolving names.
    ''' </summary>
    Public CurrentLevel As Integer
    '---------------------------------------------
    Public Sub Expand(text As String, ByRef wrk As CFGWorkspace, Optional clevel As Integer = 4)
        CurrentLevel = clevel
        CurrentLine = New CFGLine
        ParentWorkspace = wrk
        ' LineCount is reached through the class, so it is shared by all lines; each Expand lowers
        ' it by one after building its own scratch line.
        CFGLine.LineCount -= 1
        With CurrentLine
            ' Backslashes in the literal text become "/" before parsing, which is why
            ' Process_EXISTS turns "/" back into "\" before touching the file system.
            .Text = Replace(text, "\", "/")
            .ParseLine(True)
        End With
        ' A parse error ends the expansion before any token is evaluated.
        If CurrentLine.HasErrors Then
            Exit Sub
        End If
        ' Order matters: variables must be resolved into ttString operands before the wrappers are
        ' stripped and the tokens are reordered, because only the operand group goes straight into
        ' RPN.
        Expand_Variable_References(CurrentLine)
        Clear_Function_Wrappers(CurrentLine)
        Convert_to_RPN(CurrentLine)
        Process_Line(CurrentLine)
    End Sub
    '-----------------------------------------
    Private Sub Process_Line(ByRef line As CFGLine)
        Dim s() As String
        Dim i As Integer
        Dim tok As CFGToken

        Operand_Stack = New Stack

        ' Operators with too few operands simply push nothing, so errors show up as a leftover
        ' stack count other than one.
        If CurrentLine.HasErrors Then Exit Sub

        For Each tok In RPN
            If tok.TokenGroup = CFGEnums.TokenGroup.tgOperand Then
                Operand_Stack.Push(tok)
                Continue For
            End If

            Select Case tok.TokenType
                Case CFGEnums.TT.ttImpliedAppend
                    Process_Implied_Append()
                Case CFGEnums.TT.ttCONCAT
                    Process_CONCAT()
                Case CFGEnums.TT.ttBUILD
                    Process_BUILD()
                Case CFGEnums.TT.ttDEV
                    Process_DEV()
                Case CFGEnums.TT.ttDEVDIR
                    Process_DEVDIR()
                Case CFGEnums.TT.ttDIR
                    Process_DIR()
                Case CFGEnums.TT.ttEXISTS
                    Process_EXISTS()
                Case CFGEnums.TT.ttEXT
                    Process_EXT()
                Case CFGEnums.TT.ttFILENAME
                    Process_FILENAME()
                Case CFGEnums.TT.ttNOEXT
                    Process_NOEXT()
                Case CFGEnums.TT.ttPARENTDIR
                    Process_PARENTDIR()
                Case CFGEnums.TT.ttPARENTDEVDIR
                    Process_PARENTDEVDIR()
                Case CFGEnums.TT.ttBASENAME
                    Process_BASENAME()
                Case CFGEnums.TT.ttFIRST
                    Process_FIRST()
                ' Token types with no handler are skipped without touching the stack.
                Case Else
            End Select
        Next
        ' For example, two operands with no operator between them leave two tokens, so Expansion
        ' is not changed.
        If Operand_Stack.Count <> 1 Then Exit Sub
        tok = Operand_Stack.Pop
        ' Enclosed strings get their delimiters back, so "(x)" survives as text.
        If tok.TokenType = CFGEnums.TT.ttStringWithBrackets OrElse tok.TokenType = CFGEnums.TT.ttStringWithParenthesis _
                    OrElse tok.TokenType = CFGEnums.TT.ttStringWithQuotes Then
            Convert_Token_To_String(tok)
        End If
        s = Split(tok.Value, ";")
        For i = 0 To UBound(s)
            ' The first two characters are kept as they are and doubled backslashes are collapsed
            ' only from the third character on, so "\\srv\\share" becomes "\\srv\share" and a
            ' leading UNC prefix stays intact.
            If s(i).Length >= 3 Then s(i) = Mid(s(i), 1, 2) + Replace(s(i), "\\", "\", 3)
            If i > 0 Then
                ' Empty entries after the first are dropped, so "a;;b" yields "a;b".
                If s(i) <> Nothing Then Expansion = Expansion + ";" + s(i)

            Else
                Expansion = s(i)
            End If
        Next

        If Expansion.Length > 1 Then
            ' An empty first entry leaves a leading separator, which is removed here, so ";x"
            ' becomes "x".
            If Mid(Expansion, 1, 1) = ";" Then Expansion = Mid(Expansion, 2)
        End If

    End Sub
    '-----------------------------------------
    Private Sub Convert_to_RPN(ByRef line As CFGLine)
        ' Shunting-yard conversion: operands go straight to RPN, and operators wait on stack s
        ' until a lower Pval or a closing delimiter releases them.
        Dim t As CFGToken
        Dim s As Stack = New Stack

        RPN = New ArrayList

        For Each t In line.Tokens
            If t.TokenGroup = CFGEnums.TokenGroup.tgOperand Then
                RPN.Add(t)
                Continue For
            End If
            If t.TokenType = CFGEnums.TT.ttOPENPARENTHESIS Or t.TokenType = CFGEnums.TT.ttOPENBRACKET Then
                ' An operator pops only while its Pval is strictly below the top's, so this -1
                ' stops any operator with Pval of -1 or more from popping past the opener.
                t.Pval = -1
                s.Push(t)
                Continue For
            End If

            If t.TokenType = CFGEnums.TT.ttCLOSEPARENTHESIS Or t.TokenType = CFGEnums.TT.ttCLOSEBRACKET Then
                ' Pops operators into RPN until the nearest opener, which is discarded; a closer
                ' with no opener empties the whole stack into RPN.
                While s.Count > 0
                    If s.Peek.TokenType <> CFGEnums.TT.ttOPENPARENTHESIS And s.Peek.TokenType <> CFGEnums.TT.ttOPENBRACKET Then
                        RPN.Add(s.Pop)
                    Else
                        s.Pop()
                        Exit While
                    End If
                End While
                Continue For
            End If

            If s.Count = 0 Then
                s.Push(t)
                Continue For
            Else

                ' Equal Pval does not pop, so for "a op b op c" with equal precedence the output
                ' is a b c op op, grouping from the right.
                While (t.Pval < s.Peek.pval)
                    RPN.Add(s.Pop)
                    If s.Count = 0 Then Exit While
                End While
                s.Push(t)
            End If
        Next
        ' Operators still waiting below an unclosed opener are never emitted.
        While s.Count > 0
            If s.Peek.TokenType <> CFGEnums.TT.ttOPENPARENTHESIS And s.Peek.TokenType <> CFGEnums.TT.ttOPENBRACKET Then
                RPN.Add(s.Pop)
            Else
                Exit While
            End If
        End While
    End Sub
    '-----------------------------------------
    Private Sub Expand_Variable_References(ByRef Line As CFGLine)
        Dim t As CFGToken
        Dim v As CFGVariable

        For Each t In Line.Tokens
            With t
                ' Resolution order is workspace variable first, then environment variable; a name
                ' found in neither becomes Nothing, and in every case the token is retyped as a
                ' plain string.
                If .TokenType = CFGEnums.TT.ttVarValue Then
                    v = ParentWorkspace.Get_Variable(.Value)
                    If v IsNot Nothing Then
                        .Value = v.Expand(CurrentLevel)

                    Else
                        If GetEnvironmentVariable(.Value) <> Nothing Then
                            ' The name check is case-insensitive; when Utilities.IS64Bit() is
                            ' True, the "Program Files\" part of the CommonProgramFiles value is
                            ' rewritten to "Program Files (x86)\".
                            If LCase(t.Value) = "commonprogramfiles" AndAlso Utilities.IS64Bit() Then
                                .Value = Replace(GetEnvironmentVariable(.Value), "Program Files\", "Program Files (x86)\")
                            Else
                                .Value = GetEnvironmentVariable(.Value)
                            End If
                        Else
                            .Value = Nothing
                        End If
                    End If
                    .TokenType = CFGEnums.TT.ttString
                End If

            End With
        Next
    End Sub
    '-----------------------------------------
    Private Sub Clear_Function_Wrappers(ByRef Line As CFGLine)
        Dim i As Integer = 0
        With Line
            ' The index advances only when nothing is removed, because RemoveAt shifts the next
            ' token into slot i; advancing after a removal would skip adjacent wrappers.
            While i < .Tokens.Count
                If .Tokens(i).TokenType = CFGEnums.TT.ttFUNCOPEN Or .Tokens(i).TokenType = CFGEnums.TT.ttFUNCOPENabs _
                            Or .Tokens(i).TokenType = CFGEnums.TT.ttFUNCCLOSE Or .Tokens(i).TokenType = CFGEnums.TT.ttFUNCCLOSEabs Then
                    .Tokens.RemoveAt(i)
                Else
                    i += 1
                End If
            End While
        End With
    End Sub
    '-----------------------------------------
    Private Sub Process_Implied_Append()
        Dim newToken As New CFGToken
        Dim t2, t1 As CFGToken

        ' With fewer than two operands nothing is popped, and the stack stays as it was.
        If Operand_Stack.Count < 2 Then Exit Sub
        ' The right operand is on top, so it is popped first; the result is left followed by
        ' right, each with its delimiters restored.
        t2 = Operand_Stack.Pop
        t1 = Operand_Stack.Pop
        Convert_Token_To_String(t1)
        Convert_Token_To_String(t2)
        With newToken
            .TokenGroup = CFGEnums.TokenGroup.tgOperand
            .TokenType = CFGEnums.TT.ttString
            .Value = t1.GetValue(False) + t2.GetValue(False)
        End With
        Operand_Stack.Push(newToken)
    End Sub
    '-----------------------------------------
    Private Sub Process_CONCAT()
        Dim argCount As Integer
        Dim t As CFGToken
        Dim s As String
        Dim i As Integer


        ' Expects the stack to hold the arguments with a ttArgCount token on top; for [a, b, c,
        ' "3"] the count token is popped first.
        If Operand_Stack.Count = 0 Then Exit Sub
        t = Operand_Stack.Pop
        If t.TokenType <> CFGEnums.TT.ttArgCount Then Exit Sub
        argCount = CInt(Val(t.Value))
        If Operand_Stack.Count < argCount Then Exit Sub
        s = Nothing
        For i = 1 To argCount
            t = Operand_Stack.Pop
            If t.TokenType = CFGEnums.TT.ttString Or t.TokenType = CFGEnums.TT.ttStringWithQuotes Then
                ' Arguments come off in reverse, so prepending restores their order: c, then b+c,
                ' then a+b+c. Quoted arguments are joined without their quotes.
                s = t.Value + s
            Else
                ' Any argument that is not a plain or quoted string ends the routine with no
                ' result pushed.
                Exit Sub
            End If
        Next
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.Value = s
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(t)
    End Sub
    '-----------------------------------------
    Private Sub Process_BUILD()
        Dim argCount As Integer
        Dim t As CFGToken
        Dim s As String
        Dim i As Integer


        ' Same argument protocol and joining as Process_CONCAT: count token on top, arguments
        ' joined in their original order.
        If Operand_Stack.Count = 0 Then Exit Sub
        t = Operand_Stack.Pop
        If t.TokenType <> CFGEnums.TT.ttArgCount Then Exit Sub
        argCount = CInt(Val(t.Value))
        If Operand_Stack.Count < argCount Then Exit Sub
        s = Nothing
        For i = 1 To argCount
            t = Operand_Stack.Pop
            If t.TokenType = CFGEnums.TT.ttString Or t.TokenType = CFGEnums.TT.ttStringWithQuotes Then
                s = t.Value + s
            Else
                Exit Sub
            End If
        Next
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.Value = s
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------------
    Private Sub Process_EXISTS()
        Dim path As String
        Dim t As CFGToken

        If Operand_Stack.Count < 1 Then Exit Sub
        t = Operand_Stack.Pop
        If t.TokenType <> CFGEnums.TT.ttString And t.TokenType <> CFGEnums.TT.ttStringWithQuotes Then Exit Sub
        ' Dir is given the backslash form and returns a non-empty name when a match exists; the
        ' result is pushed as the text "True" or "False" in a ttBoolean operand.
        path = Replace(t.Value, "/", "\")
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttBoolean
        t.Value = CStr(Dir(path, FileAttribute.Normal) <> Nothing)
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(t)
    End Sub
    '--------------------------------------------
    Private Sub Process_DEV()
        Dim path, s As String
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        ' Keeps the text up to and including the first ":", so "C:\a\b" gives "C:"; with no colon
        ' InStr is 0 and the result is empty.
        s = Mid(path, 1, InStr(path, ":"))
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = s
        Operand_Stack.Push(t)
    End Sub
    '--------------------------------------------
    Private Sub Process_DIR()
        Dim path, s As String
        Dim ss() As String
        Dim i As Integer
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.NoFilenameFromPath(path)
        ss = Split(path, "\")
        s = Nothing
        ' Fewer than three split parts pushes Nothing. A first part holding a drive is replaced by
        ' "\", and blank parts are skipped, so "C:\a\b\" splits into {"C:","a","b",""} and yields
        ' "\a\b\".
        If UBound(ss) > 1 Then
            For i = 0 To UBound(ss)
                If i = 0 Then
                    If InStr(ss(0), ":") > 0 Then
                        s = "\"
                    Else
                        s = ss(0) + "\"
                    End If
                Else
                    If Trim(ss(i)) <> Nothing Then s = s + ss(i) + "\"
                End If
            Next
        End If
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = s
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_PARENTDIR()
        Dim path, s As String
        Dim ss() As String
        Dim i As Integer
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.NoFilenameFromPath(path)
        ss = Split(path, "\")
        s = Nothing
        If UBound(ss) > 1 Then
            ' Stops two parts before the end; with the trailing empty part this drops the last
            ' directory, so "C:\a\b\" yields "\a\".
            For i = 0 To UBound(ss) - 2
                If i = 0 Then
                    If InStr(ss(0), ":") > 0 Then
                        s = "\"
                    Else
                        s = ss(0) + "\"
                    End If
                Else
                    If Trim(ss(i)) <> Nothing Then s = s + ss(i) + "\"
                End If
            Next
        End If
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = s
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_DEVDIR()
        Dim path, s As String
        Dim ss() As String
        Dim i As Integer
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.NoFilenameFromPath(path)
        ss = Split(path, "\")
        s = Nothing
        ' Like Process_DIR, but keeps the first part even when it holds a drive, so "C:\a\b\"
        ' yields "C:\a\b\". A leading blank part is skipped, so "\x\y\" yields "x\y\".
        If UBound(ss) > 1 Then
            For i = 0 To UBound(ss)
                If Trim(ss(i)) <> Nothing Then s = s + ss(i) + "\"
            Next
        End If
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = s
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_PARENTDEVDIR()
        Dim path, s As String
        Dim ss() As String
        Dim i As Integer
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.NoFilenameFromPath(path)
        ss = Split(path, "\")
        s = Nothing
        If UBound(ss) > 1 Then
            ' Drive kept and last directory dropped, so "C:\a\b\" yields "C:\a\".
            For i = 0 To UBound(ss) - 2
                If Trim(ss(i)) <> Nothing Then s = s + ss(i) + "\"
            Next
        End If
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = s
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_FILENAME()
        Dim path As String
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.FilenameFromPath(path)
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = path
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_NOEXT()
        Dim path As String
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.NOExtFromPath(path)
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = path
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_BASENAME()
        Dim path As String
        Dim t As CFGToken

        path = Get_Path()
        If path = "~error" Then Exit Sub
        ' Takes the file name first and then strips its extension, composing the two Utilities
        ' calls.
        path = Utilities.NOExtFromPath(Utilities.FilenameFromPath(path))
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = path
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_EXT()
        Dim path As String
        Dim t As CFGToken
        path = Get_Path()
        If path = "~error" Then Exit Sub
        path = Utilities.ExtFromPath(path)
        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = path
        Operand_Stack.Push(t)
    End Sub
    '------------------------------------------
    Private Sub Process_FIRST()
        Dim s() As String
        Dim path As String
        Dim t As CFGToken

        path = Get_Path()

        If path = "~error" Then Exit Sub

        ' Keeps only the text before the first ";" of a list, so "a;b" gives "a".
        s = Split(path, ";")

        path = s(0)

        t = New CFGToken
        t.TokenType = CFGEnums.TT.ttString
        t.TokenGroup = CFGEnums.TokenGroup.tgOperand
        t.Value = path
        Operand_Stack.Push(t)
    End Sub
    '-------------------------------------------
    Private Sub Convert_Token_To_String(ByRef token As CFGToken)
        ' Each branch retypes the token to ttString, so at most one set of delimiters is ever
        ' added; other token types pass through unchanged.
        With token
            If .TokenType = CFGEnums.TT.ttStringWithParenthesis Then
                .Value = "(" + .Value + ")"
                .TokenType = CFGEnums.TT.ttString
            End If
            If .TokenType = CFGEnums.TT.ttStringWithQuotes Then
                .Value = Chr(34) + .Value + Chr(34)
                .TokenType = CFGEnums.TT.ttString
            End If
            If .TokenType = CFGEnums.TT.ttStringWithBrackets Then
                .Value = "{" + .Value + "}"
                .TokenType = CFGEnums.TT.ttString
            End If
            If .TokenType <> CFGEnums.TT.ttString Then
                Exit Sub
            End If
        End With
    End Sub
    '--------------------------------------
    Private Function String_From_Token(ByRef token As CFGToken) As String
        ' Gives the same text as Convert_Token_To_String without changing the token.
        With token
            If .TokenType = CFGEnums.TT.ttStringWithParenthesis Then Return "(" + .Value + ")"
            If .TokenType = CFGEnums.TT.ttStringWithQuotes Then Return Chr(34) + .Value + Chr(34)
            If .TokenType = CFGEnums.TT.ttStringWithBrackets Then Return "{" + .Value + "}"
            Return token.Value
        End With
    End Function
    '---------------------------------------
    Private Function Get_Value_From_String(Optional check_varname As Boolean = False, Optional check_quotes As Boolean = False) As String
        Dim t As CFGToken
        Dim v As CFGVariable

        If Operand_Stack.Count < 1 Then Return "~error"

        t = Operand_Stack.Pop
        ' Any non-string operand is consumed and reported as "~error".
        If t.TokenType <> CFGEnums.TT.ttString And t.TokenType <> CFGEnums.TT.ttStringWithParenthesis And t.TokenType <> CFGEnums.TT.ttStringWithQuotes And t.TokenType <> CFGEnums.TT.ttStringWithBrackets Then
            Return "~error"
        End If

        If t.TokenType = CFGEnums.TT.ttStringWithQuotes Then
            ' Quoted values lose every double quote, not just the outer pair.
            Return Replace(t.Value, Chr(34), Nothing)
        End If

        If check_varname Then
            ' With check_varname, a plain or parenthesized string naming a workspace variable
            ' (after trimming) yields that variable's expansion instead of its own text.
            If t.TokenType = CFGEnums.TT.ttString OrElse t.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
                v = ParentWorkspace.Get_Variable(Trim(t.Value))
                If v IsNot Nothing Then
                    Return v.Expand(CurrentLevel)
                End If
            End If
        End If

        If t.TokenType = CFGEnums.TT.ttString Then
            Return t.Value
        End If

        If t.TokenType = CFGEnums.TT.ttStringWithParenthesis OrElse t.TokenType = CFGEnums.TT.ttStringWithBrackets Then
            ' Parenthesized and bracketed strings are always treated as variable names; an unknown
            ' name gives Nothing rather than "~error".
            v = ParentWorkspace.Get_Variable(Trim(t.Value))
            If v IsNot Nothing Then
                Return v.Expand(CurrentLevel)
            Else
                Return Nothing
            End If
        End If
        Return "~error"
    End Function
    '-------------------------------------------------
    Private Function Get_Path() As String
        Dim t As CFGToken
        Dim path As String

        ' Consumes exactly one operand. Callers exit only on "~error", so a Nothing return still
        ' produces a result token.
        If Operand_Stack.Count < 1 Then Return "~error"

        t = Operand_Stack.Pop
        If t.TokenType = CFGEnums.TT.ttStringWithQuotes Then
            path = t.GetValue(False)
        Else
            If t.TokenType = CFGEnums.TT.ttString Or t.TokenType = CFGEnums.TT.ttStringWithParenthesis Or t.TokenType = CFGEnums.TT.ttStringWithBrackets Then
                ' The untrimmed value is looked up as a variable name. A defined variable expands,
                ' an undefined one falls back to the environment variable of the same name, and a
                ' string that names no workspace variable gives Nothing rather than its own text.
                Dim v As CFGVariable = ParentWorkspace.Get_Variable(t.Value)
                If v IsNot Nothing Then
                    If v.IsDefined Then
                        path = v.Expand(CurrentLevel)
                    ElseIf GetEnvironmentVariable(t.Value) <> Nothing Then
                        path = GetEnvironmentVariable(t.Value)
                    Else
                        Return Nothing
                    End If
                Else
                    path = Nothing
                End If
            Else
                Return "~error"
            End If
        End If
        Return path
    End Function

End Class
