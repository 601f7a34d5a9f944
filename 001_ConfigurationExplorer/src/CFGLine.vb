Imports System.Text.RegularExpressions

''' <summary>
''' One line of a configuration file and its tokens. ParseLine is the tokenizer: it turns the text
''' into operand and operator tokens whose Pval lets Convert_to_RPN order them for evaluation.
''' </summary>
<Serializable()>
Public Class CFGLine
    ''' <summary>
    ''' Counts every line object made; CFGExpansion steps it back for its scratch lines.
    ''' </summary>
    Public Shared LineCount As Integer

    ''' <summary>
    ''' Set before ParseLine. When an unquoted '#' is found, ParseLine cuts Text back to the code
    ''' before it (trailing spaces dropped), so after parsing it may no longer hold the whole line.
    ''' </summary>
    Public Text As String
    Public LineNumber As Integer
    Public ParentFile As CFGFile
    Public IsComment As Boolean
    ''' <summary>
    ''' Filled only by SplitComment, with the '#' itself and everything after it.
    ''' </summary>
    Public InlineComment As String
    Public Indent As Integer
    ''' <summary>
    ''' Set by Fail. An if or elif with an unreadable condition reports the problem through
    ''' ReportProblem without setting this flag.
    ''' </summary>
    Public HasErrors As Boolean
    ''' <summary>
    ''' Tokens in written (infix) order. Operators carry a Pval so Convert_to_RPN can reorder them;
    ''' operands and wrappers keep Pval 0.
    ''' </summary>
    Public Tokens As List(Of CFGToken)
    ''' <summary>
    ''' IsVarDef, IsPreproc and IsIfStructure are cleared at the start of every ParseLine, so a
    ''' re-parse never keeps an old classification.
    ''' </summary>
    Public IsVarDef As Boolean
    Public IsPreproc As Boolean
    Public IsIfStructure As Boolean

    'Precedence: a larger Pval binds tighter; equal values group to the right.
    Private Const P_STATEMENT As Integer = 1
    ''' <summary>
    ''' P_FUNCTION is the largest Pval, so defined, exists and the path functions take their own
    ''' operand before any other operator applies.
    ''' </summary>
    Private Const P_FUNCTION As Integer = 14
    ''' <summary>
    ''' Above NOT and every binary operator (at most 11). In !$(A)x the implied append joins $(A)
    ''' and x first, and ! then applies to the joined value.
    ''' </summary>
    Private Const P_IMPLIEDAPPEND As Integer = 13
    Private Const P_NOT As Integer = 12

    ''' <summary>
    ''' Kept parallel to FunctionTypes: the name at index i maps to the type at index i. Names are
    ''' looked up in lower case, so add new ones in lower case to both arrays at the same position.
    ''' </summary>
    Private Shared ReadOnly FunctionNames As String() = {"dir", "devdir", "parentdir", "parentdevdir", "dev", "filename", "basename", "noext", "ext", "first", "build", "concat"}
    Private Shared ReadOnly FunctionTypes As CFGEnums.TT() = {CFGEnums.TT.ttDIR, CFGEnums.TT.ttDEVDIR, CFGEnums.TT.ttPARENTDIR, CFGEnums.TT.ttPARENTDEVDIR, CFGEnums.TT.ttDEV, CFGEnums.TT.ttFILENAME, CFGEnums.TT.ttBASENAME, CFGEnums.TT.ttNOEXT, CFGEnums.TT.ttEXT, CFGEnums.TT.ttFIRST, CFGEnums.TT.ttBUILD, CFGEnums.TT.ttCONCAT}
    'Two-character operators first, so "==" is not read as two "=".
    Private Shared ReadOnly OperatorTexts As String() = {"&&", "||", "==", "!=", ">=", "<=", "<<", ">>", "!", ">", "<", "+", "-", "*", "/", "%", "&", "|", "^"}
    ''' <summary>
    ''' Parallel to OperatorTexts and OperatorPvals, index by index.
    ''' </summary>
    Private Shared ReadOnly OperatorTypes As CFGEnums.TT() = {CFGEnums.TT.ttAND, CFGEnums.TT.ttOR, CFGEnums.TT.ttEQUALS, CFGEnums.TT.ttNOTEQUALS, CFGEnums.TT.ttGTE, CFGEnums.TT.ttLTE, CFGEnums.TT.ttSHIFTLEFT, CFGEnums.TT.ttSHIFTRIGHT, CFGEnums.TT.ttNOT, CFGEnums.TT.ttGT, CFGEnums.TT.ttLT, CFGEnums.TT.ttADD, CFGEnums.TT.ttSUBTRACT, CFGEnums.TT.ttMULTIPLY, CFGEnums.TT.ttDIVIDE, CFGEnums.TT.ttMODULUS, CFGEnums.TT.ttBITAND, CFGEnums.TT.ttBITOR, CFGEnums.TT.ttBITXOR}
    ''' <summary>
    ''' The ladder from loosest to tightest is || 2, &amp;&amp; 3, | 4, ^ 5, &amp; 6, == and != 7,
    ''' comparisons 8, shifts 9, + and - 10, then * / % 11. A || B &amp;&amp; C therefore groups as
    ''' A || (B &amp;&amp; C).
    ''' </summary>
    Private Shared ReadOnly OperatorPvals As Integer() = {3, 2, 7, 7, 8, 8, 9, 9, P_NOT, 8, 8, 10, 10, 11, 11, 11, 6, 4, 5}
    ''' <summary>
    ''' Parallel to LevelNumbers. workset, role and user all map to "4". The numbers are strings
    ''' because they end up as a token Value.
    ''' </summary>
    Private Shared ReadOnly LevelNames As String() = {"system", "application", "organization", "workspace", "workset", "role", "user"}
    Private Shared ReadOnly LevelNumbers As String() = {"0", "1", "2", "3", "4", "4", "4"}

    Public Sub New()
        ' Shared across all instances and bumped once per construction, parsed or not.
        LineCount += 1
        ' A line that is never parsed still has an empty list rather than Nothing.
        Tokens = New List(Of CFGToken)
    End Sub

    ''' <summary>
    ''' Drops the $( ) wrappers of function calls, leaving the function operator and its arguments.
    ''' </summary>
    Public Sub RemoveFunctionWrappers()
        ' After this, a call is its function operator followed by its argument tokens (and, for
        ' build and concat, the ttArgCount). For example $(DIR(ROOT)) shrinks from FUNCOPEN DIR
        ' ROOT FUNCCLOSE to DIR ROOT.
        Tokens.RemoveAll(Function(t) t.TokenType = CFGEnums.TT.ttFUNCOPEN OrElse t.TokenType = CFGEnums.TT.ttFUNCCLOSE _
                             OrElse t.TokenType = CFGEnums.TT.ttFUNCOPENabs OrElse t.TokenType = CFGEnums.TT.ttFUNCCLOSEabs)
    End Sub

    ''' <summary>
    ''' Tokenizes Text. With expansion True the whole text is one value, as CFGExpansion stores it:
    ''' '/' separates folders and becomes '\', and a collapsed call such as $DIR(ROOT) is a function.
    ''' Otherwise an unquoted '#' starts the InlineComment, '%' starts a directive and anything else
    ''' is a definition NAME op value. A line that cannot be read sets HasErrors and adds its event.
    ''' </summary>
    Public Sub ParseLine(Optional ByVal expansion As Boolean = False)
        ' A new list, so tokens from an earlier parse are not kept.
        Tokens = New List(Of CFGToken)
        IsVarDef = False
        IsPreproc = False
        IsIfStructure = False
        ' String comparison with Nothing also matches "", so an empty line yields no tokens and no
        ' error.
        If Text = Nothing Then Exit Sub

        If expansion Then
            ' Expansion text is not split on '#'. The whole string is read with '/' turned into
            ' '\', and ${ } read as ttVarValue.
            Dim items As List(Of List(Of CFGToken)) = ScanValue(Text, True, False)
            If items Is Nothing Then Fail() Else AddJoined(Tokens, items)
            Exit Sub
        End If

        ' This may rewrite Text. The returned code is fully trimmed, so a blank or comment-only
        ' line gives "" and no tokens.
        Dim code As String = SplitComment(Text)
        If code = "" Then Exit Sub
        ' The code is trimmed, so '%' must be its first visible character.
        If code.StartsWith("%") Then
            IsPreproc = True
            ParseDirective(code)
        Else
            ParseDefinition(code)
        End If
    End Sub

    'Separates an inline comment: Text keeps the code, InlineComment the '#' and what follows.
    Private Function SplitComment(ByVal s As String) As String
        Dim inQuotes As Boolean = False
        For i As Integer = 0 To s.Length - 1
            ' Each double quote toggles the state; there is no escape, so a '#' between a pair of
            ' quotes stays code.
            If s(i) = """"c Then inQuotes = Not inQuotes
            If s(i) = "#"c AndAlso Not inQuotes Then
                InlineComment = s.Substring(i)
                ' Example: A = "x#y" # note leaves Text as A = "x#y" and InlineComment as # note.
                Text = s.Substring(0, i).TrimEnd()
                Return Text.Trim()
            End If
        Next
        Return s.Trim()
    End Function

    Private Sub ParseDefinition(ByVal s As String)
        ' The name is letters, digits and underscores with no inner spaces; the operator is a
        ' single character. Example: ROOT = C:/dev gives ROOT, = and " C:/dev". A line such as MY
        ' VAR = 1 does not match and fails.
        Dim m As Match = Regex.Match(s, "^([A-Za-z0-9_]+)\s*([=><:+])(.*)$", RegexOptions.Singleline)
        If Not m.Success Then
            Fail()
            Exit Sub
        End If
        IsVarDef = True
        Tokens.Add(NewToken(CFGEnums.TT.ttVarName, CFGEnums.TokenGroup.tgOperand, m.Groups(1).Value))
        Dim op As CFGEnums.TT
        Select Case m.Groups(2).Value
            Case "=" : op = CFGEnums.TT.ttEQUATE
            Case ">" : op = CFGEnums.TT.ttGREATERTHAN
            Case "<" : op = CFGEnums.TT.ttLESSTHAN
            Case ":" : op = CFGEnums.TT.ttCOLON
            ' The pattern admits only these five characters, so this branch is '+' alone.
            Case Else : op = CFGEnums.TT.ttAPPEND
        End Select
        ' P_STATEMENT is the lowest Pval, so the whole value is evaluated before the assignment
        ' applies.
        Tokens.Add(NewToken(op, CFGEnums.TokenGroup.tgOperator, m.Groups(2).Value, P_STATEMENT))
        ' collapse True keeps function arguments as written; expansion False leaves '/' alone and
        ' reads ${NAME} as ttVarValueCurrent. An empty value adds no tokens, leaving just NAME and
        ' the operator.
        Dim items As List(Of List(Of CFGToken)) = ScanValue(m.Groups(3).Value.Trim(), False, True)
        If items Is Nothing Then
            ' The name and operator tokens already added stay in Tokens, and IsVarDef stays True.
            Fail()
        Else
            AddJoined(Tokens, items)
        End If
    End Sub

    Private Sub ParseDirective(ByVal s As String)
        ' A bare % or a keyword that is not all letters fails. Keywords are compared in lower
        ' case, so %IF and %if are the same.
        Dim m As Match = Regex.Match(s, "^%\s*([A-Za-z]+)\s*(.*)$", RegexOptions.Singleline)
        If Not m.Success Then
            Fail()
            Exit Sub
        End If
        Dim rest As String = m.Groups(2).Value.Trim()
        Select Case LCase(m.Groups(1).Value)
            Case "if", "elif"
                IsIfStructure = True
                ' The token Value keeps the keyword's case as written.
                Tokens.Add(NewToken(If(LCase(m.Groups(1).Value) = "if", CFGEnums.TT.ttIF, CFGEnums.TT.ttELIF), CFGEnums.TokenGroup.tgOperator, m.Groups(1).Value, P_STATEMENT))
                Dim expr As New List(Of CFGToken)
                ' The condition is built in a separate list, so a partly read condition never
                ' reaches Tokens. An empty condition reads as True with no tokens.
                If ParseExpression(rest, expr) Then
                    Tokens.AddRange(expr)
                Else
                    ' The if line keeps only its keyword, so Process_IF still opens the level its
                    ' endif closes, and reports the line.
                    ReportProblem()
                End If
            Case "else"
                IsIfStructure = True
                Tokens.Add(NewToken(CFGEnums.TT.ttELSE, CFGEnums.TokenGroup.tgOperator, "else", P_STATEMENT))
            Case "endif"
                IsIfStructure = True
                Tokens.Add(NewToken(CFGEnums.TT.ttENDIF, CFGEnums.TokenGroup.tgOperator, "endif", P_STATEMENT))
            Case "include"
                Tokens.Add(NewToken(CFGEnums.TT.ttINCLUDE, CFGEnums.TokenGroup.tgOperator, "include", P_STATEMENT))
                ' The lazy first group lets a trailing "level X" be split off without case
                ' sensitivity. Example: "a b.cfg" level user gives the path text "a b.cfg" and the
                ' level user.
                Dim lm As Match = Regex.Match(rest, "^(.*?)\s+level\s+(\S+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim pathText As String = If(lm.Success, lm.Groups(1).Value, rest)
                For Each chunk As String In SplitUnquoted(pathText)
                    ' AddArgument has already called Fail. The remaining chunks and the level
                    ' token are skipped.
                    If Not AddArgument(chunk) Then Exit Sub
                Next
                ' Appended after all the path operands.
                If lm.Success Then Tokens.Add(NewToken(CFGEnums.TT.ttLevelNo, CFGEnums.TokenGroup.tgOperand, LevelNumber(lm.Groups(2).Value)))
            Case "level"
                Tokens.Add(NewToken(CFGEnums.TT.ttLEVEL, CFGEnums.TokenGroup.tgOperator, "level", P_STATEMENT))
                ' Unlike the include level, this text is kept as written and is not mapped through
                ' LevelNumber.
                If rest <> "" Then Tokens.Add(NewToken(CFGEnums.TT.ttString, CFGEnums.TokenGroup.tgOperand, Trim(rest)))
            Case "lock"
                Tokens.Add(NewToken(CFGEnums.TT.ttLOCK, CFGEnums.TokenGroup.tgOperator, "lock", P_STATEMENT))
                ' The whole rest of the line is one argument. An empty rest adds nothing, and a
                ' failure has already been reported by Fail.
                AddArgument(rest)
            Case "undef"
                Tokens.Add(NewToken(CFGEnums.TT.ttUNDEF, CFGEnums.TokenGroup.tgOperator, "undef", P_STATEMENT))
                AddArgument(rest)
            Case "error"
                Tokens.Add(NewToken(CFGEnums.TT.ttERROR, CFGEnums.TokenGroup.tgOperator, "error", P_STATEMENT))
                AddArgument(rest)
            Case Else
                ' Any keyword not listed above makes the line unreadable.
                Fail()
        End Select
    End Sub

    'A level given by name becomes its number; anything else is kept as written.
    Private Shared Function LevelNumber(ByVal s As String) As String
        ' Example: "User" is found at index 6 and gives "4"; "3" is not a name and is returned as
        ' "3".
        Dim i As Integer = Array.IndexOf(LevelNames, LCase(Trim(s)))
        If i >= 0 Then Return LevelNumbers(i)
        Return Trim(s)
    End Function

    'Adds one operand of a directive, in parentheses when it is made of several tokens.
    Private Function AddArgument(ByVal s As String) As Boolean
        ' An empty argument is not an error and adds no token.
        If s = "" Then Return True
        ' collapse False, so function calls here are fully tokenized, unlike in definitions.
        Dim items As List(Of List(Of CFGToken)) = ScanValue(s, False, False)
        If items Is Nothing Then
            Fail()
            Return False
        End If
        ' With ttString as plainType, a lone plain part keeps its type but has its value trimmed.
        AddGrouped(Tokens, items, CFGEnums.TT.ttString)
        Return True
    End Function

    ''' <summary>
    ''' The condition of an if or elif line. Returns False when it cannot be read.
    ''' </summary>
    Private Function ParseExpression(ByVal s As String, ByVal list As List(Of CFGToken)) As Boolean
        Dim i As Integer = 0
        ' lastOperand records whether the previous token was an operand; gap records white space
        ' since that token. Starting gap at True means the first operand never gets an implied
        ' append.
        Dim lastOperand As Boolean = False
        Dim gap As Boolean = True
        While i < s.Length
            Dim c As Char = s(i)
            If Char.IsWhiteSpace(c) Then
                gap = True
                i += 1
                Continue While
            End If

            Dim opIndex As Integer = -1
            ' The first match in array order wins, which is why two-character operators come
            ' first. The index is found before the branches below decide what c is.
            For k As Integer = 0 To OperatorTexts.Length - 1
                If String.CompareOrdinal(s, i, OperatorTexts(k), 0, OperatorTexts(k).Length) = 0 Then
                    opIndex = k
                    Exit For
                End If
            Next

            If c = "("c Then
                ' FindClose counts only parentheses outside quotes, so quoted brackets inside the
                ' group do not end it.
                Dim close As Integer = FindClose(s, i)
                If close < 0 Then Return False
                Dim content As String = s.Substring(i + 1, close - i - 1)
                Dim previous As CFGToken = If(list.Count > 0, list(list.Count - 1), Nothing)
                ' defined(X) gives DEFINED followed by X as ttStringWithParenthesis (a lone plain
                ' part retyped by AddGrouped). A longer argument such as defined(A$(B)) becomes a
                ' parenthesised group.
                If previous IsNot Nothing AndAlso (previous.TokenType = CFGEnums.TT.ttDEFINED OrElse previous.TokenType = CFGEnums.TT.ttEXISTS) Then
                    'The argument of defined or exists
                    Dim items As List(Of List(Of CFGToken)) = ScanValue(content.Trim(), False, False)
                    If items Is Nothing Then Return False
                    AddGrouped(list, items, CFGEnums.TT.ttStringWithParenthesis)
                Else
                    ' An implied append is inserted only when an operand directly follows another
                    ' with no white space. A B with a space between gets no operator at all.
                    If lastOperand AndAlso Not gap Then list.Add(ImpliedAppend())
                    If Regex.IsMatch(content, "^\s*[A-Za-z0-9_]+\s*$") Then
                        'A bare (NAME) is a defined test
                        list.Add(NewToken(CFGEnums.TT.ttStringWithParenthesis, CFGEnums.TokenGroup.tgOperand, content.Trim()))
                    Else
                        list.Add(NewToken(CFGEnums.TT.ttOPENPARENTHESIS, CFGEnums.TokenGroup.tgNone, "("))
                        ' The recursion appends into the same list. Its own lastOperand state does
                        ' not carry back; the whole group then counts as one operand.
                        If Not ParseExpression(content, list) Then Return False
                        list.Add(NewToken(CFGEnums.TT.ttCLOSEPARENTHESIS, CFGEnums.TokenGroup.tgNone, ")"))
                    End If
                End If
                i = close + 1
                ' The whole bracketed group counts as one operand for implied appends.
                lastOperand = True
            ElseIf c = ")"c Then
                ' Matched '(' groups are consumed whole by FindClose, so any ')' reached here is
                ' unmatched and the condition is unreadable.
                Return False
            ElseIf opIndex >= 0 Then
                list.Add(NewToken(OperatorTypes(opIndex), CFGEnums.TokenGroup.tgOperator, OperatorTexts(opIndex), OperatorPvals(opIndex)))
                i += OperatorTexts(opIndex).Length
                ' Resetting lastOperand means the operand after an operator never gets an implied
                ' append.
                lastOperand = False
            ElseIf c = """"c OrElse (c = "$"c AndAlso i + 1 < s.Length AndAlso (s(i + 1) = "("c OrElse s(i + 1) = "{"c)) Then
                ' For a quote the close is the next quote; for $( or ${ it is the matching bracket
                ' found from i+1.
                Dim close As Integer = If(c = """"c, s.IndexOf(""""c, i + 1), FindClose(s, i + 1))
                If close < 0 Then Return False
                ' The substring includes the $, the brackets or the quotes, so ScanValue sees the
                ' whole reference, call or quoted string.
                Dim items As List(Of List(Of CFGToken)) = ScanValue(s.Substring(i, close - i + 1), False, False)
                If items Is Nothing Then Return False
                If lastOperand AndAlso Not gap Then list.Add(ImpliedAppend())
                AddJoined(list, items)
                i = close + 1
                lastOperand = True
            Else
                Dim start As Integer = i
                ' In a condition, '-' and '/' end a word, so my-name reads as my - name and a/b as
                ' a division.
                While i < s.Length AndAlso Not Char.IsWhiteSpace(s(i)) AndAlso "()""$!<>=+-*/%&|^".IndexOf(s(i)) < 0
                    i += 1
                End While
                ' This only happens on a lone '=' or on a '$' not followed by ( or {, since every
                ' other excluded character is handled above. A = B is unreadable; comparisons need
                ' ==.
                If i = start Then Return False
                Dim word As String = s.Substring(start, i - start)
                If LCase(word) = "defined" Then
                    ' Both keywords are matched in any case. As operators they leave lastOperand
                    ' False, so defined(X) and defined X both get no implied append before the
                    ' argument.
                    list.Add(NewToken(CFGEnums.TT.ttDEFINED, CFGEnums.TokenGroup.tgOperator, word, P_FUNCTION))
                    lastOperand = False
                ElseIf LCase(word) = "exists" Then
                    list.Add(NewToken(CFGEnums.TT.ttEXISTS, CFGEnums.TokenGroup.tgOperator, word, P_FUNCTION))
                    lastOperand = False
                Else
                    If lastOperand AndAlso Not gap Then list.Add(ImpliedAppend())
                    list.Add(NewToken(CFGEnums.TT.ttString, CFGEnums.TokenGroup.tgOperand, word))
                    lastOperand = True
                End If
            End If
            ' Any non-white token clears gap, so an operand written directly after the next token
            ' counts as adjacent.
            gap = False
        End While
        ' An empty or all-white-space condition is readable and adds no tokens.
        Return True
    End Function

    ''' <summary>
    ''' Reads a value into its parts: plain text (spaces included), $(NAME), ${NAME}, "text",
    ''' (text), {text} and function calls. Each part is a list of tokens; the caller joins the
    ''' parts with implied appends. Returns Nothing when a reference, call or quote is not closed.
    ''' collapse keeps a call's arguments as written, for a definition line to store.
    ''' </summary>
    Private Function ScanValue(ByVal s As String, ByVal expansion As Boolean, ByVal collapse As Boolean) As List(Of List(Of CFGToken))
        Dim items As New List(Of List(Of CFGToken))
        ' Collects the text between special forms, spaces included, until FlushPlain turns it into
        ' one ttString part.
        Dim plain As New System.Text.StringBuilder
        Dim i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i)
            Dim absCall As Match = Nothing
            ' Only expansion text holds the collapsed $NAME( form; elsewhere a '$' followed by a
            ' letter is plain text.
            If expansion AndAlso c = "$"c Then absCall = Regex.Match(s.Substring(i), "^\$([A-Za-z]+)\(")

            ' Checked before absCall, so $( and ${ are always references or wrapped calls.
            If c = "$"c AndAlso i + 1 < s.Length AndAlso (s(i + 1) = "("c OrElse s(i + 1) = "{"c) Then
                ' Pending plain text is flushed first so the parts stay in written order.
                FlushPlain(items, plain, expansion)
                Dim close As Integer = FindClose(s, i + 1)
                If close < 0 Then Return Nothing
                Dim content As String = s.Substring(i + 2, close - i - 2)
                Dim fm As Match = Regex.Match(content, "^\s*([A-Za-z]+)\s*\((.*)\)\s*$", RegexOptions.Singleline)
                If s(i + 1) = "{"c Then
                    ' ${NAME} is ttVarValue in expansion text and ttVarValueCurrent elsewhere.
                    items.Add(OnePart(NewToken(If(expansion, CFGEnums.TT.ttVarValue, CFGEnums.TT.ttVarValueCurrent), CFGEnums.TokenGroup.tgOperand, content.Trim())))
                ElseIf fm.Success AndAlso Array.IndexOf(FunctionNames, LCase(fm.Groups(1).Value)) >= 0 Then
                    Dim fn As List(Of CFGToken) = FunctionCall(fm.Groups(1).Value, fm.Groups(2).Value, False, expansion, collapse)
                    If fn Is Nothing Then Return Nothing
                    items.Add(fn)
                Else
                    items.Add(OnePart(NewToken(CFGEnums.TT.ttVarValue, CFGEnums.TokenGroup.tgOperand, content.Trim())))
                End If
                i = close + 1
            ElseIf absCall IsNot Nothing AndAlso absCall.Success AndAlso Array.IndexOf(FunctionNames, LCase(absCall.Groups(1).Value)) >= 0 Then
                FlushPlain(items, plain, expansion)
                ' absCall.Length counts "$NAME(". With $DIR(ROOT) at i = 0 the length is 5, so
                ' open = 4, the '('.
                Dim open As Integer = i + absCall.Length - 1
                Dim close As Integer = FindClose(s, open)
                If close < 0 Then Return Nothing
                ' Collapsed calls are always re-read in full here (abs True, collapse False), so
                ' their arguments become tokens again.
                Dim fn As List(Of CFGToken) = FunctionCall(absCall.Groups(1).Value, s.Substring(open + 1, close - open - 1), True, expansion, False)
                If fn Is Nothing Then Return Nothing
                items.Add(fn)
                i = close + 1
            ElseIf c = """"c Then
                FlushPlain(items, plain, expansion)
                ' There is no escape: the next double quote always closes the string.
                Dim close As Integer = s.IndexOf(""""c, i + 1)
                If close < 0 Then Return Nothing
                items.Add(OnePart(NewToken(CFGEnums.TT.ttStringWithQuotes, CFGEnums.TokenGroup.tgOperand, Slashes(s.Substring(i + 1, close - i - 1), expansion))))
                i = close + 1
            ElseIf c = "("c OrElse c = "{"c Then
                Dim close As Integer = FindClose(s, i)
                Dim content As String = If(close < 0, Nothing, s.Substring(i + 1, close - i - 1))
                ' Unclosed brackets, or brackets holding a reference or quote, keep the bracket as
                ' plain text. Scanning then goes on inside, so (a/$(B)) becomes the parts "(a/",
                ' $(B) and ")".
                If close < 0 OrElse content.IndexOf("$"c) >= 0 OrElse content.IndexOf(""""c) >= 0 Then
                    'Taken as text; references inside are still read
                    plain.Append(c)
                    i += 1
                Else
                    FlushPlain(items, plain, expansion)
                    ' The brackets themselves are dropped from Value; the token type records which
                    ' kind they were.
                    items.Add(OnePart(NewToken(If(c = "("c, CFGEnums.TT.ttStringWithParenthesis, CFGEnums.TT.ttStringWithBrackets), CFGEnums.TokenGroup.tgOperand, Slashes(content, expansion))))
                    i = close + 1
                End If
            Else
                plain.Append(c)
                i += 1
            End If
        End While
        FlushPlain(items, plain, expansion)
        ' An empty input gives an empty list, not Nothing, so callers can tell "nothing" from
        ' "unreadable".
        Return items
    End Function

    ''' <summary>
    ''' The tokens of a call: $( or $, the function operator, its argument and the closing wrapper.
    ''' Collapsed (definition lines), the argument is one parenthesised token holding the text as
    ''' written, so the call can be stored as $NAME(args). Otherwise build and concat take their
    ''' comma-separated arguments and their count, and the other functions one argument.
    ''' </summary>
    Private Function FunctionCall(ByVal name As String, ByVal args As String, ByVal abs As Boolean, ByVal expansion As Boolean, ByVal collapse As Boolean) As List(Of CFGToken)
        Dim list As New List(Of CFGToken)
        ' Callers pass only names found in FunctionNames, so the index is never -1 here.
        Dim ftype As CFGEnums.TT = FunctionTypes(Array.IndexOf(FunctionNames, LCase(name)))
        list.Add(NewToken(If(abs, CFGEnums.TT.ttFUNCOPENabs, CFGEnums.TT.ttFUNCOPEN), CFGEnums.TokenGroup.tgNone, If(abs, "$", "$(")))
        ' The name is stored in upper case, so dir and DIR give the same token.
        list.Add(NewToken(ftype, CFGEnums.TokenGroup.tgOperator, UCase(name), P_FUNCTION))
        If collapse Then
            ' Nothing inside is scanned, so an unclosed reference inside a collapsed argument is
            ' not detected at this point.
            list.Add(NewToken(CFGEnums.TT.ttStringWithParenthesis, CFGEnums.TokenGroup.tgOperand, args.Trim()))
        ElseIf ftype = CFGEnums.TT.ttBUILD OrElse ftype = CFGEnums.TT.ttCONCAT Then
            Dim count As Integer = 0
            ' Each argument is trimmed and scanned on its own. Example: concat(a, $(B)) gives a,
            ' $(B) and then ttArgCount "2"; an empty argument list gives ttArgCount "0".
            For Each arg As String In SplitArguments(args)
                Dim items As List(Of List(Of CFGToken)) = ScanValue(arg.Trim(), expansion, False)
                If items Is Nothing Then Return Nothing
                ' An empty argument, as in a,,b, still takes its position as an empty ttString.
                If items.Count = 0 Then items.Add(OnePart(NewToken(CFGEnums.TT.ttString, CFGEnums.TokenGroup.tgOperand, "")))
                AddGrouped(list, items, CFGEnums.TT.ttString)
                count += 1
            Next
            list.Add(NewToken(CFGEnums.TT.ttArgCount, CFGEnums.TokenGroup.tgOperand, CStr(count)))
        Else
            ' Commas are not split here, so dir(a,b) takes the single argument "a,b".
            Dim items As List(Of List(Of CFGToken)) = ScanValue(args.Trim(), expansion, False)
            If items Is Nothing Then Return Nothing
            If items.Count = 0 Then items.Add(OnePart(NewToken(CFGEnums.TT.ttString, CFGEnums.TokenGroup.tgOperand, "")))
            AddGrouped(list, items, CFGEnums.TT.ttStringWithParenthesis)
        End If
        list.Add(NewToken(If(abs, CFGEnums.TT.ttFUNCCLOSEabs, CFGEnums.TT.ttFUNCCLOSE), CFGEnums.TokenGroup.tgNone, ")"))
        Return list
    End Function

    ''' <summary>
    ''' Adds parts as one operand: a lone plain part takes plainType (a parenthesised name for a
    ''' function argument), several parts are joined inside parentheses.
    ''' </summary>
    Private Shared Sub AddGrouped(ByVal list As List(Of CFGToken), ByVal items As List(Of List(Of CFGToken)), ByVal plainType As CFGEnums.TT)
        ' A lone part made of one token. Only text that is still plain on both TokenType and
        ' OriginalType is retyped and trimmed; quoted text and references keep their type.
        If items.Count = 1 AndAlso items(0).Count = 1 Then
            If items(0)(0).TokenType = CFGEnums.TT.ttString AndAlso items(0)(0).OriginalType = CFGEnums.TT.ttString Then
                items(0)(0).TokenType = plainType
                items(0)(0).OriginalType = plainType
                items(0)(0).Value = Trim(items(0)(0).Value)
            End If
            list.Add(items(0)(0))
        ElseIf items.Count > 0 Then
            list.Add(NewToken(CFGEnums.TT.ttOPENPARENTHESIS, CFGEnums.TokenGroup.tgNone, "("))
            AddJoined(list, items)
            list.Add(NewToken(CFGEnums.TT.ttCLOSEPARENTHESIS, CFGEnums.TokenGroup.tgNone, ")"))
        End If
    End Sub

    'Puts an implied append between each two parts.
    Private Shared Sub AddJoined(ByVal list As List(Of CFGToken), ByVal items As List(Of List(Of CFGToken)))
        For k As Integer = 0 To items.Count - 1
            ' n parts get n - 1 implied appends, none before the first.
            If k > 0 Then list.Add(ImpliedAppend())
            list.AddRange(items(k))
        Next
    End Sub

    Private Shared Sub FlushPlain(ByVal items As List(Of List(Of CFGToken)), ByVal plain As System.Text.StringBuilder, ByVal expansion As Boolean)
        If plain.Length = 0 Then Exit Sub
        ' The text is not trimmed here, so spaces inside a value are kept.
        items.Add(OnePart(NewToken(CFGEnums.TT.ttString, CFGEnums.TokenGroup.tgOperand, Slashes(plain.ToString(), expansion))))
        plain.Length = 0
    End Sub

    Private Shared Function Slashes(ByVal s As String, ByVal expansion As Boolean) As String
        ' Replaces every '/'. It is applied only to plain, quoted and bracketed text, never to
        ' reference names.
        If expansion Then Return Replace(s, "/", "\")
        Return s
    End Function

    'Index of the bracket that closes the one at open, or -1.
    Private Shared Function FindClose(ByVal s As String, ByVal open As Integer) As Integer
        Dim openChar As Char = s(open)
        ' Only brackets of the opening kind are counted. The other kind, and any bracket inside
        ' quotes, is ignored.
        Dim closeChar As Char = If(openChar = "("c, ")"c, "}"c)
        ' The first character raises depth to 1, so the match is the bracket that brings it back
        ' to 0.
        Dim depth As Integer = 0
        Dim inQuotes As Boolean = False
        For k As Integer = open To s.Length - 1
            If s(k) = """"c Then inQuotes = Not inQuotes
            If inQuotes Then Continue For
            If s(k) = openChar Then depth += 1
            If s(k) = closeChar Then
                depth -= 1
                If depth = 0 Then Return k
            End If
        Next
        ' Unbalanced, or closed only inside quotes.
        Return -1
    End Function

    'Splits on commas that are outside quotes and brackets.
    Private Shared Function SplitArguments(ByVal s As String) As List(Of String)
        Dim result As New List(Of String)
        Dim depth As Integer = 0
        Dim inQuotes As Boolean = False
        Dim start As Integer = 0
        For k As Integer = 0 To s.Length - 1
            If s(k) = """"c Then inQuotes = Not inQuotes
            If Not inQuotes Then
                If s(k) = "("c OrElse s(k) = "{"c Then depth += 1
                If s(k) = ")"c OrElse s(k) = "}"c Then depth -= 1
                ' Example: a,(b,c) splits into a and (b,c).
                If s(k) = ","c AndAlso depth = 0 Then
                    result.Add(s.Substring(start, k - start))
                    start = k + 1
                End If
            End If
        Next
        ' The last piece is added when the text is not blank or a comma was seen, so "" gives no
        ' arguments and "a," gives a and an empty one.
        If s.Trim() <> "" OrElse result.Count > 0 Then result.Add(s.Substring(start))
        Return result
    End Function

    'Splits on white space outside quotes and brackets.
    Private Shared Function SplitUnquoted(ByVal s As String) As List(Of String)
        Dim result As New List(Of String)
        Dim depth As Integer = 0
        Dim inQuotes As Boolean = False
        Dim current As New System.Text.StringBuilder
        For Each ch As Char In s
            If ch = """"c Then inQuotes = Not inQuotes
            If Not inQuotes AndAlso (ch = "("c OrElse ch = "{"c) Then depth += 1
            If Not inQuotes AndAlso (ch = ")"c OrElse ch = "}"c) Then depth -= 1
            ' Runs of white space give no empty chunks. Example: a.cfg "b c.cfg" gives two chunks,
            ' the second keeping its quotes.
            If Char.IsWhiteSpace(ch) AndAlso Not inQuotes AndAlso depth = 0 Then
                If current.Length > 0 Then result.Add(current.ToString())
                current.Length = 0
            Else
                current.Append(ch)
            End If
        Next
        If current.Length > 0 Then result.Add(current.ToString())
        Return result
    End Function

    Private Shared Function OnePart(ByVal t As CFGToken) As List(Of CFGToken)
        Dim l As New List(Of CFGToken)
        l.Add(t)
        Return l
    End Function

    Private Shared Function ImpliedAppend() As CFGToken
        ' Empty value, so the join adds no text of its own.
        Return NewToken(CFGEnums.TT.ttImpliedAppend, CFGEnums.TokenGroup.tgOperator, "", P_IMPLIEDAPPEND)
    End Function

    Private Shared Function NewToken(ByVal type As CFGEnums.TT, ByVal group As CFGEnums.TokenGroup, ByVal value As String, Optional ByVal pval As Integer = 0) As CFGToken
        Dim t As New CFGToken
        t.TokenType = type
        ' TokenType and OriginalType start equal. AddGrouped relies on this to know a token is
        ' still plain text.
        t.OriginalType = type
        t.TokenGroup = group
        t.Value = value
        ' Operands and wrappers keep the default Pval of 0.
        t.Pval = pval
        Return t
    End Function

    'An unreadable line: flagged, with its event.
    Private Sub Fail()
        HasErrors = True
        ' Unlike a direct ReportProblem call, the line is also flagged.
        ReportProblem()
    End Sub

    Private Sub ReportProblem()
        ' Lines with no file or workspace, such as scratch lines, report nothing.
        If ParentFile IsNot Nothing AndAlso ParentFile.ParentWorkspace IsNot Nothing Then
            ParentFile.ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ProblemUnderstandingLine"), Me, ParentFile)
        End If
    End Sub
End Class
