''' <summary>
''' One instance reads one configuration file, tokenizes it, checks its if/elif/else/endif nesting
''' and evaluates each active line through an operand stack, reporting every step to ParentWorkspace
''' as an event. ParentWorkspace, ParentFile and Child_Files are ordinary fields, so serializing an
''' instance carries those objects along too.
''' </summary>
<Serializable()>
Public Class CFGFile
    ''' <summary>
    ''' States of one level of IfStack. StartState means no branch of this if structure has run yet,
    ''' so a later elif or else may still run. TrueState means the current branch runs. FalseState
    ''' means a branch has already run, or the whole structure sits inside a skipped block, so
    ''' nothing more in it runs.
    ''' </summary>
    Public Enum IfStackStates
        StartState = 0
        TrueState = 1
        FalseState = 2
    End Enum

    'For global use, this state changes how if/elif/else/endif statements are processed.
    'When a line starts with if (or else/elif), the tokens contained are pushed on the stack as necesary
    Private IfStack As Stack
    ''' <summary>
    ''' Shared by every CFGFile, so each constructor takes the next number and UIDs stay distinct
    ''' across all files of a run. Nothing in this class resets the counter.
    ''' </summary>
    Public Shared Next_UID As Integer = 0
    ''' <summary>
    ''' Rebuilt for every line by Convert_to_RPN and read only by the main loop of Process_Line, so
    ''' it always belongs to the line being evaluated.
    ''' </summary>
    Private RPN As ArrayList
    ''' <summary>
    ''' Created when a line's evaluation starts and set to Nothing when it ends. Every Process_
    ''' operator relies on it, so they may only run from inside Process_Line.
    ''' </summary>
    Private Operand_Stack As Stack
    ''' <summary>
    ''' Names of variables the current line reads, keyed by name so that Contains checks the key. A
    ''' Visual Basic Collection compares keys without regard to case, so "Root" and "ROOT" count
    ''' once. Get_ParentList replaces it for each line; everything else only adds to it.
    ''' </summary>
    Private ParentList As Collection
    Private CurrentLine As CFGLine

    'Flags
    Private VariableNeedsExpansion As Boolean
    ''' <summary>
    ''' Reset for each line in ExpandVariableReferences. It is set when the line expands a variable
    ''' reference or when Get_Path reads a braced token, and Check_Variable_Hardcode reads it to
    ''' skip its warning. VariableNeedsExpansion has the same per-line life and ends up in the
    ''' variable's NeedsSpecialExpansion.
    ''' </summary>
    Private CurrentVarRefUsed As Boolean

    'DATA
    Public UID As Integer
    Public Depth As Integer
    Public FilePath As String
    Public Name As String
    Public Lines As ArrayList
    Public ParentWorkspace As CFGWorkspace
    ''' <summary>
    ''' Level at which definitions in this file are stored. It keeps whatever value it had when
    ''' ProcessFile starts, and within this class only Process_LEVEL changes it.
    ''' </summary>
    Public CurrentLevel As Integer

    'For Configuration Explorer
    Public ParentFile As CFGFile
    Public Child_Files As ArrayList
    Public DateLastModified As DateTime

    ''' <summary>
    ''' Level in effect when ProcessFile started, before any level line in this file changed
    ''' CurrentLevel.
    ''' </summary>
    Public StartLevel As Integer

#Region "New"
    ''' <summary>
    ''' Each new instance takes a UID even if its file is never processed.
    ''' </summary>
    Public Sub New(ByRef wrkspc As CFGWorkspace)
        UID = Next_UID
        Next_UID = Next_UID + 1
        ParentWorkspace = wrkspc
        IfStack = New Stack
        Child_Files = New ArrayList
        ParentList = New Collection
        Lines = New ArrayList
    End Sub

#End Region

#Region "Primary File Functions"
    ''' <summary>
    ''' Steps run in a fixed order: normalize FilePath, record its write time, read and tokenize
    ''' every line, check if-structure nesting, then evaluate line by line. The path rebuild keeps
    ''' the first two characters as they are and collapses each doubled backslash after them.
    ''' Replace with a start of 3 returns only the text from the third character on, so
    ''' "\\srv\\cfg\\a.cfg" becomes "\\srv\cfg\a.cfg" and a UNC prefix survives. Verify_IF_Structure
    ''' only reports problems as events; the lines are evaluated either way.
    ''' </summary>
    Public Sub ProcessFile()

        'Record Start level in case of featuredef and skip
        StartLevel = CurrentLevel

        'Convert fwd and back slash to be the same
        FilePath = Mid(FilePath, 1, 2) & Replace(FilePath, "\\", "\", 3)

        'Logging this datetime incase the user wants to check for updates later to the config file
        DateLastModified = IO.File.GetLastWriteTime(FilePath)

        'Initializing filename attribute
        Name = Utilities.FilenameFromPath(FilePath)

        'Check file encoding 
        CheckFileEncoding()

        'Reading the entire file and making tokens
        Tokenize_File()

        'Validating if...elseif...else...endif is valid
        Verify_IF_Structure()


        'Processing file Line by Line
        'Reading Line By Line and processing
        For Each line As CFGLine In Lines

            'Allows the GUI to exit processing.
            If ParentWorkspace.AbortProcessing Then
                ' Leaving here skips the finish event and ClearTokens, so an aborted file keeps
                ' its token lists.
                Exit Sub
            End If

            'Update GUI
            If line.IsComment = False Then
                ' Indent is the number of open if levels before this line runs. Lines inside a
                ' block get one more than their if line. The else, elif and endif handlers then
                ' subtract one from their own line, so those lines line up with the if.
                line.Indent = IfStack.Count
            End If


            ' Only errors found while tokenizing are caught here. Later steps of this loop can
            ' also set HasErrors, for example an unclosed function in ConvertFunctionsToStrings,
            ' and Process_Line checks the flag again before evaluating.
            If Not line.HasErrors Then
                ' Lines whose first character is '#' or '[' are comments and never enter the steps
                ' below. Blank lines are not comments and do go through them.
                If Not line.IsComment Then
                    'Workspace makes a collection of parent for each line by calling get parents are needed
                    Get_ParentList(line)

                    'Take care of variable expansion
                    ExpandVariableReferences(line)

                    'Converting functions to strings
                    If line.IsVarDef Then ConvertFunctionsToStrings(line)

                    'Removing Function Wrappers
                    line.RemoveFunctionWrappers()

                    'Translating line into Reverse Polish Notation for processing
                    Convert_to_RPN(line)

                    ' Get_ParentList must come first because it replaces ParentList; expansion and
                    ' the operators only add to it. Expansion must come before
                    ' ConvertFunctionsToStrings, because function text is built from token values
                    ' as they stand then. Both must run before Convert_to_RPN, so that a collapsed
                    ' function is handled as one operand.
                    Process_Line(line)
                End If
            Else
                'If line contains errors, do not process line, log error. 'Mid sub has already registered error w/msg
                Continue For
            End If
        Next

        ' Covers an abort raised while the last line was evaluated, for example inside a file it
        ' included.
        If ParentWorkspace.AbortProcessing Then
            Exit Sub
        End If

        'Log message 
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgFinishInclude, Utilities.GetResourceString("TXT_FinishedProcessingFile"), CurrentLine, Me)

        'Reset this file's tokens to release memory
        ClearTokens()

    End Sub


#End Region

#Region "Processing Functions"


    ''' <summary>
    ''' Checks the encoding of the text file to be
    ''' read as it expects the input file to be encoded 
    ''' as ASCII or Unicode.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckFileEncoding()
        'Output file is wrong encoding. Expected ASCI, Unicode.
        Dim encoding = Utilities.CheckEncoding(FilePath)
        ' This only reports. Whatever encoding is detected, Tokenize_File still reads the file
        ' afterwards. The test is a pattern match on the encoding's text, so any name containing
        ' ASCII or Unicode passes.
        If Not encoding.ToString Like "*ASCII*" AndAlso Not encoding.ToString Like "*Unicode*" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, String.Format(Utilities.GetResourceString("TXT_ErrWrongTextFileEncodingType"), encoding.ToString), Nothing, Me)
        End If
        encoding = Nothing
    End Sub

    'Tokenizing the file contents and processing the file
    Private Sub Tokenize_File()

        ' File.OpenText reads UTF-8 unless the file starts with a byte order mark naming another
        ' Unicode encoding.
        Dim reader As IO.StreamReader = IO.File.OpenText(FilePath)
        Dim isComment As Boolean
        Dim current_line As CFGLine
        'Reading Line By Line and processing
        Dim LineCount As Integer
        ' LineCount counts every physical line, blank and comment lines included, so LineNumber is
        ' the 1-based line in the file and Get_Line can find a line by it.
        While reader.EndOfStream = False

            'Allows the GUI to exit processing.
            If ParentWorkspace.AbortProcessing Then
                reader.Close()
                reader.Dispose()
                Exit Sub
            End If

            LineCount += 1
            ' Trim removes spaces only, not tabs. A line indented with a tab keeps the tab as its
            ' first character and is not taken as a comment even when '#' follows.
            Dim newline As String = Trim(reader.ReadLine())

            'Determine if line start is comment or blank line 
            If newline = vbNullString OrElse (newline(0) <> "#" AndAlso newline(0) <> "[") Then
                isComment = False
            Else
                isComment = True
            End If

            'Create new line object
            current_line = New CFGLine() : With current_line
                .Text = newline
                .LineNumber = LineCount
                .ParentFile = Me
                .IsComment = isComment
                If isComment = False Then .ParseLine() 'Turning line(string) into tokens, go to ParseLine to Tokenize
            End With

            ' Every line is kept, comments included, so Lines stays in file order and matches
            ' LineNumber.
            Lines.Add(current_line)

        End While

        reader.Close()
        reader.Dispose()
        current_line = Nothing

    End Sub

    ''' <summary>
    ''' Evaluates one tokenized line. In a skipped region most lines stop here with an event; only
    ''' if, elif, else and endif lines may still change IfStack. An active line has its RPN run
    ''' against a fresh operand stack, then leftovers are checked and the parents read by the line
    ''' are logged.
    ''' </summary>
    Private Sub Process_Line(ByRef line As CFGLine)
        'When processing a variable definition
        'pops operands to final (and highest precedence) operator
        'Set variable to value, ignored if condition for equation is false

        CurrentLine = line

        ' HasErrors may have been set after tokenizing, for example by ConvertFunctionsToStrings.
        If line.HasErrors OrElse ParentWorkspace.AbortProcessing Then
            Exit Sub
        ElseIf line.Tokens.Count = 0 Then
            Exit Sub
        End If


        ' ProcessNextLine is False only when IfStack is not empty and its top is StartState or
        ' FalseState. Else and endif lines match neither test below, so they drop through to
        ' evaluation even in a skipped region, and Process_ELSE and Process_ENDIF keep the stack
        ' balanced there.
        If ProcessNextLine() = False Then
            'If IF structure is not true then go through and mark those lines as comments
            'and exit. Otherwise process the elif normally
            If line.IsIfStructure = True Then
                'Handling cond if structure lines and units depending
                If line.Tokens(0).TokenType = CFGEnums.TT.ttIF Then
                    ' The stack is never empty here, since ProcessNextLine returned False. Pushing
                    ' FalseState gives this nested if a level for its own endif to pop. It also
                    ' keeps the nested else off, because Process_ELSE leaves a FalseState level as
                    ' FalseState. The condition itself is never evaluated.
                    If IfStack.Count > 0 Then IfStack.Push(IfStackStates.FalseState) 'Set if not set to true so condition isn't masked by IF statement (as popping will reveal prev. true state)
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, Utilities.GetResourceString("TXT_ErrLineIgnoredDueToIFStructure"), line, Me)
                    Exit Sub
                ElseIf line.Tokens(0).TokenType = CFGEnums.TT.ttELIF Then
                    ' The top is StartState or FalseState here, which Process_Next_ELIF only
                    ' reads. StartState means no branch has run yet, so the elif drops through and
                    ' Process_ELIF evaluates its condition.
                    If Process_Next_ELIF() = False Then
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, Utilities.GetResourceString("TXT_ErrLineIgnoredDueToIFStructure"), line, Me)
                        'Prevents the ELIF start from adding another 
                        'to the indent count.
                        If CurrentLine.Indent > 0 Then
                            CurrentLine.Indent -= 1
                        End If
                        Exit Sub
                    End If
                End If
            Else
                ' A skipped variable definition gets a cfgVardef event naming the variable, so the
                ' explorer can show the definition that did not apply.
                If line.Tokens(0).TokenType = CFGEnums.TT.ttVarName Then
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_ErrNotProcessedDueToIFStructure"), line, Me, Nothing, line.Tokens(0).Value)
                Else
                    ' Not processing these lines
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, Utilities.GetResourceString("TXT_ErrLineIgnoredDueToIFStructure"), line, Me)
                End If

                Exit Sub
            End If
        Else
            'Handling unit if structure lines 
            If line.IsIfStructure = True Then
                ' An elif seen while ProcessNextLine is True means the branch before it ran and
                ' the top is TrueState. Process_Next_ELIF turns that level to FalseState and
                ' returns False, so this elif and all later elif and else lines of the structure
                ' are skipped.
                If line.Tokens(0).TokenType = CFGEnums.TT.ttELIF Then
                    If Process_Next_ELIF() = False Then
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, Utilities.GetResourceString("TXT_ErrLineIgnoredDueToIFStructure"), line, Me)
                        'Prevents the ELIF start from adding another 
                        'to the indent count.
                        If CurrentLine.Indent > 0 Then
                            CurrentLine.Indent -= 1
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If
        'Not in a false if structure, processing line normally

        'Starting a new work stack for this line
        Operand_Stack = New Stack

        'MAIN LOOP
        For Each thetoken As CFGToken In RPN
            ' RPN lists operands before the operators that use them. Each operator pops its inputs
            ' and pushes at most one result.
            If thetoken.TokenGroup = CFGEnums.TokenGroup.tgOperand Then 'Operand: Place on stack
                Operand_Stack.Push(thetoken)
            Else 'Operator: Execute on operands

                ' Token types without a Case here are passed over with no effect.
                Select Case (thetoken.TokenType)
                    'For processing operators that resolve to a variable assignment
                    Case CFGEnums.TT.ttEQUATE, CFGEnums.TT.ttGREATERTHAN, CFGEnums.TT.ttLESSTHAN, CFGEnums.TT.ttCOLON, CFGEnums.TT.ttAPPEND
                        ' All five assignment symbols share one handler, which picks the behavior
                        ' from the operator token's type.
                        Process_Variable_Def(thetoken)
                    Case CFGEnums.TT.ttImpliedAppend
                        Process_Implied_Append()
                    Case CFGEnums.TT.ttIF
                        Process_IF()
                    Case CFGEnums.TT.ttENDIF
                        Process_ENDIF()
                    Case CFGEnums.TT.ttELIF
                        Process_ELIF()
                    Case CFGEnums.TT.ttELSE
                        Process_ELSE()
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
                    Case CFGEnums.TT.ttFEATURE
                        Process_FEATURE()
                    Case CFGEnums.TT.ttLEVEL
                        Process_LEVEL()
                    Case CFGEnums.TT.ttLOCK
                        Process_LOCK()
                    Case CFGEnums.TT.ttINCLUDE
                        Process_INCLUDE()
                    Case CFGEnums.TT.ttDEFINED
                        Process_DEFINED()
                    Case CFGEnums.TT.ttEXT
                        Process_EXT()
                    Case CFGEnums.TT.ttFILENAME
                        Process_FILENAME()
                    Case CFGEnums.TT.ttNOEXT
                        Process_NOEXT()
                    Case CFGEnums.TT.ttUNDEF
                        Process_UNDEF()
                    Case CFGEnums.TT.ttPARENTDIR
                        Process_PARENTDIR()
                    Case CFGEnums.TT.ttPARENTDEVDIR
                        Process_PARENTDEVDIR()
                    Case CFGEnums.TT.ttBASENAME
                        Process_BASENAME()
                    Case CFGEnums.TT.ttAND
                        Process_AND()
                    Case CFGEnums.TT.ttOR
                        Process_OR()
                    Case CFGEnums.TT.ttNOT
                        Process_NOT()
                    Case CFGEnums.TT.ttNOTEQUALS
                        Process_NOTEQUALS()
                    Case CFGEnums.TT.ttEQUALS
                        Process_EQUALS()
                    Case CFGEnums.TT.ttERROR
                        Process_ERROR()
                    Case CFGEnums.TT.ttFIRST
                        Process_FIRST()
                    Case CFGEnums.TT.ttGT
                        Process_GT()
                    Case CFGEnums.TT.ttADD
                        Process_ADD()
                    Case CFGEnums.TT.ttGTE
                        Process_GTE()
                    Case CFGEnums.TT.ttLT
                        Process_LT()
                    Case CFGEnums.TT.ttLTE
                        Process_LTE()
                    Case CFGEnums.TT.ttBITAND
                        Process_BITAND()
                    Case CFGEnums.TT.ttBITOR
                        Process_BITOR()
                    Case CFGEnums.TT.ttBITXOR
                        Process_BITXOR()
                    Case CFGEnums.TT.ttMODULUS
                        Process_MODULUS()
                    Case CFGEnums.TT.ttMULTIPLY
                        Process_MULTIPLY()
                    Case CFGEnums.TT.ttSHIFTLEFT
                        Process_SHIFTLEFT()
                    Case CFGEnums.TT.ttSHIFTRIGHT
                        Process_SHIFTRIGHT()
                    Case CFGEnums.TT.ttSUBTRACT
                        Process_SUBTRACT()
                    Case CFGEnums.TT.ttDIVIDE
                        Process_DIVIDE()
                End Select

            End If
        Next
        'If stack not emptied properly, throw error message
        If Operand_Stack.Count > 0 Then
            ' Leftover operands mean the line held more values than its operators consumed. Only
            ' an event is logged: HasErrors is not set, and any assignment already made on the
            ' line stays in effect.
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ProblemUnderstandingLine"), line, Me)
        End If

        'Adding variables referenced as Parents to the workspace 
        Dim txt As String
        For Each txt In ParentList
            ' Runs after evaluation so that names added by operators during the loop, in
            ' Get_Value_From_String and Get_Path, are reported too. The event is logged with the
            ' name even when Get_Variable finds no workspace variable for it.
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, Utilities.GetResourceString("TXT_VariableReferenced"), line, Me, ParentWorkspace.Get_Variable(txt), txt)
        Next

        'Clean up
        Operand_Stack.Clear()
        Operand_Stack = Nothing


    End Sub

    ''' <summary>
    ''' Converts a line into its Reverse Polish Notation (RPN) form
    ''' </summary>
    ''' <param name="line"></param>
    ''' <remarks></remarks>
    Private Sub Convert_to_RPN(ByRef line As CFGLine)
        ' Infix to RPN, shunting-yard style. A token with a larger Pval binds tighter: an incoming
        ' operator pops only stacked operators whose Pval is strictly greater, so equal Pvals
        ' group to the right. With X of lower Pval than Y, "a X b Y c" becomes "a b c Y X" and "a
        ' Y b X c" becomes "a b Y c X". With equal Pvals, "a X b X c" becomes "a b c X X", that is
        ' a X (b X c).
        Dim work_stack As Stack
        RPN = New ArrayList
        work_stack = New Stack
        ' The Algorithmn for changing from INFIX notation to RPN
        ' For each token in the Input set (PCP command) do:
        '   If Operand(Variable): output or add to RPN 
        '   If OPEN PARENTH: Push on stack and set pVal = -1
        '   If CLOSE PARENTH: Pops stack to RPN until open parenth is hit
        '   Otherwise Operator:
        '       If Stack empty, push operator to stack
        '       If Stack not empty
        '           Pop items of stack to RPN until highest priority operator is seen
        '           Push operator of lower priority onto stack
        'When end has been reached, pop stack to output (RPN)
        Dim atoken As CFGToken
        For Each atoken In line.Tokens
            If atoken.TokenGroup = CFGEnums.TokenGroup.tgOperand Then
                RPN.Add(atoken)
            ElseIf atoken.TokenType = CFGEnums.TT.ttOPENPARENTHESIS OrElse atoken.TokenType = CFGEnums.TT.ttOPENBRACKET Then
                ' At -1 an opener is popped by an incoming operator only if that operator's Pval
                ' is below -1, so in practice it leaves only through its closing token. This
                ' changes the token's own Pval.
                atoken.Pval = -1
                work_stack.Push(atoken)
            ElseIf atoken.TokenType = CFGEnums.TT.ttCLOSEPARENTHESIS OrElse atoken.TokenType = CFGEnums.TT.ttCLOSEBRACKET Then
                While work_stack.Count > 0
                    If work_stack.Peek.TokenType <> CFGEnums.TT.ttOPENPARENTHESIS AndAlso work_stack.Peek.TokenType <> CFGEnums.TT.ttOPENBRACKET Then
                        ' Operators above the opener go to RPN nearest first; the opener itself is
                        ' dropped and never reaches RPN.
                        RPN.Add(work_stack.Pop())
                    Else
                        'Discard open parenthesis
                        'Pop of the open parenthesis
                        work_stack.Pop()
                        Exit While
                    End If
                End While
            Else 'Is Operator
                If work_stack.Count = 0 Then
                    'Push operator on empty stack
                    work_stack.Push(atoken)
                Else
                    ' Strict comparison: an operator of equal Pval stays on the stack beneath the
                    ' new one.
                    While atoken.Pval < work_stack.Peek.pval
                        RPN.Add(work_stack.Pop())
                        If work_stack.Count = 0 Then
                            Exit While
                        End If
                    End While
                    work_stack.Push(atoken)
                End If
            End If
        Next
        'Pop work_stack to RPN
        'Please note parentheses are discarded by previous algorithmn from RPN
        While work_stack.Count > 0
            ' An opener still stacked at the end had no closing token; what is left on the stack
            ' then stays out of RPN.
            If work_stack.Peek.TokenType <> CFGEnums.TT.ttOPENPARENTHESIS AndAlso work_stack.Peek.TokenType <> CFGEnums.TT.ttOPENBRACKET Then
                RPN.Add(work_stack.Pop())
            Else
                'If it is an open parenthesis, then the str is imbalanced
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_ErrImbalancedParenthesisInExpression"), line, Me)
                Exit Sub
            End If
        End While

        'Clear working stack
        work_stack.Clear()
        work_stack = Nothing
    End Sub

    ''' <summary>
    ''' Parents are variables used to calculate the value before the variable is assigned its value
    ''' Parent list is a collection made at the feature definition which can be called multiple times for each line
    ''' </summary>
    ''' <param name="Line"></param>
    ''' <remarks></remarks>
    Private Sub Get_ParentList(ByRef Line As CFGLine)

        'Empty the Collection of parents for a new line to be read
        ParentList = New Collection

        'For variable definitions, add variables on RHS to parent list, otherwise no parents needed to Process
        'Variable definitions include  #ttEquate, #ttColon, #ttAppend
        If Line.IsVarDef Then
            ' The defined name is the first token; references to it on the same line are matched
            ' ignoring case.
            Dim varname_lcase As String = LCase(Line.Tokens.Item(0).Value)
            For Each token As CFGToken In Line.Tokens
                'Parent tokens should be #ttvarvalue
                If token.TokenType = CFGEnums.TT.ttVarValue OrElse token.TokenType = CFGEnums.TT.ttVarValueCurrent Then
                    If LCase(token.Value) = varname_lcase Then
                        ' A definition that reads its own name is reported and collecting stops,
                        ' leaving ParentList with only the names found before it.
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgAbort, Utilities.GetResourceString("TXT_MsgVariableReferencesItself"), Line, Me)
                        Exit Sub
                    End If
                    ' Each name is added once, in the order it first appears on the line.
                    If Not ParentList.Contains(token.Value) Then
                        'Parent list is a collection used to check duplicata variables and doesn't allow duplicates
                        ParentList.Add(token.Value, token.Value)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replaces variable-reference tokens with their values before RPN is built. In a skipped
    ''' region nothing is expanded, so a line that will not run adds no undefined-variable warning
    ''' and no parent. Only an elif whose structure has not yet taken a branch, or an else or endif
    ''' line, gets through there.
    ''' </summary>
    Private Sub ExpandVariableReferences(ByRef Line As CFGLine)

        ' Same gating as Process_Line. Process_Next_ELIF only reads the stack here, because the
        ' top cannot be TrueState while ProcessNextLine is False.
        If Not ProcessNextLine() Then
            If Not Line.IsIfStructure Then
                Exit Sub
            End If

            If Line.Tokens.Item(0).TokenType = CFGEnums.TT.ttIF Then
                Exit Sub
            ElseIf Line.Tokens.Item(0).TokenType = CFGEnums.TT.ttELIF AndAlso Not Process_Next_ELIF() Then
                Exit Sub
            End If
        End If

        ' Both flags belong to the line being expanded and are reset before its tokens are
        ' examined.
        VariableNeedsExpansion = False
        CurrentVarRefUsed = False


        Dim var_ref As CFGVariable

        'Expand Variable References to Values Literal
        'When encountered on this line, set the variable referenced to IsReferenced
        For Each token As CFGToken In Line.Tokens
            With token
                ' ttVarValue is expanded now only on preprocessor lines; ttVarValueCurrent always
                ' is. Each name is registered as a parent even if it turns out to be undefined.
                If (.TokenType = CFGEnums.TT.ttVarValue And Line.IsPreproc = True) _
                        OrElse (.TokenType = CFGEnums.TT.ttVarValueCurrent) Then
                    'valid line for ExpandVariableReferences
                    'Setting CurrentVarRefUsed for STRING_IF_DEFINED_IS_SET function
                    CurrentVarRefUsed = True

                    var_ref = ParentWorkspace.Get_Variable(.Value)
                    If Not ParentList.Contains(.Value) Then
                        'Parent list is a collection used to check duplicata variables and doesn't allow duplicates
                        ParentList.Add(.Value, .Value)
                    End If

                    ' A workspace variable wins over an environment variable of the same name.
                    ' GetEnvironmentVariable returns Nothing for an absent variable, and Visual
                    ' Basic compares Nothing as an empty string, so an absent or empty environment
                    ' variable both lead to the warning and a Nothing value.
                    If Not var_ref Is Nothing Then
                        'Identified an internal variable
                        .Value = var_ref.Expand(CurrentLevel)
                    Else
                        'Indicating that a variable wasn't defined previous (MsBuild Environment Var are allowed at upper tiers/tasks but not in cfg files)
                        'Expand with environment variable if exists
                        If System.Environment.GetEnvironmentVariable(.Value) <> Nothing Then
                            'Addressing IS64Bit comment below
                            '     Environment.GetEnvironmentVariable("commonprogramfiles")
                            'Returns C:\Program Files\Common
                            'Environment.GetEnvironmentVariable("commonprogramfiles(x86)") 
                            'Does not exist
                            'Seems like User value returned above depends on which version of VS is being executed.Therefore if running a 64 bit OS and configuration files need to be processed using the x86 varant of ":RemoteMachine" the following manual adjustment is needed for the x86 copy of BOM (just like the Build VT is applied when both x64 and x86 BOMS are processed)
                            If LCase(token.Value) = "commonprogramfiles" AndAlso Utilities.IS64Bit() Then
                                ' Applies only to the name CommonProgramFiles, matched ignoring
                                ' case, on a 64-bit system: "C:\Program Files\Common Files"
                                ' becomes "C:\Program Files (x86)\Common Files". Other environment
                                ' variables are used as returned.
                                .Value = Replace(System.Environment.GetEnvironmentVariable(.Value), "Program Files\", "Program Files (x86)\")
                            Else
                                .Value = System.Environment.GetEnvironmentVariable(.Value)
                            End If
                        Else
                            'Variable was not defined and will not be expanded. Log a warning for this
                            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgUndefinedVariablesShouldNotBeUsedInThisContext"), Line, Me)
                            ' The token still becomes ttString below with a value of Nothing, so
                            ' the line goes on being evaluated with no text in that place.
                            .Value = Nothing
                        End If
                    End If
                    .TokenType = CFGEnums.TT.ttString
                End If

                ' On definition lines any ttVarValue still left, meaning one not expanded above,
                ' is kept as literal text: a reference to ROOT is stored as "$(ROOT)" to be
                ' resolved later. VariableNeedsExpansion then carries over into the defined
                ' variable's NeedsSpecialExpansion.
                If Line.IsVarDef = True Then
                    'Convert all variables into strings in variable definitions to avoid processing conflicting with some operands
                    If .TokenType = CFGEnums.TT.ttVarValue Then
                        .Value = "$(" & .Value & ")"
                        .TokenType = CFGEnums.TT.ttString
                        VariableNeedsExpansion = True
                    End If
                End If
            End With

        Next

    End Sub

    ''' <summary>
    ''' Functions cannot be translated into RPN notation as they are not operators.
    ''' It is more efficient to resolve functions to their values as strings anyway so a check
    ''' is made to insure that the function wasn't applied as a parent.
    ''' </summary>
    ''' <param name="Line"></param>
    ''' <remarks></remarks>
    Private Sub ConvertFunctionsToStrings(ByRef Line As CFGLine)
        ' Collapses every function call on a definition line into one ttString token. i is not
        ' advanced after a conversion because the collapsed token now sits at i and is passed over
        ' on the next round. If a call ran to the end of the line, every token from i on is gone
        ' and the loop ends.
        Dim i As Integer 'Current position
        i = 0
        'Only line allowed with CurrentLevel as parent are variable definitions there is no need to process func
        While i < Line.Tokens.Count
            If Line.Tokens(i).TokenType = CFGEnums.TT.ttFUNCOPEN Then
                ConvertFunctionsToStrings(Line, i)
                VariableNeedsExpansion = True
            Else
                i += 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Converts the token list from a function call to a string.
    ''' </summary>
    ''' <param name="Line"></param>
    ''' <param name="pos"></param>
    ''' <remarks></remarks>
    Private Sub ConvertFunctionsToStrings(ByRef Line As CFGLine, ByVal pos As Integer)

        ' Removes the ttFUNCOPEN at pos and every token after it up to the first ttFUNCCLOSE,
        ' joining their text with no separator and wrappers restored by String_From_Token. The
        ' ttFUNCCLOSE token, which has slid into pos by then, is reused as the result. Tokens
        ' FUNCOPEN, "DIR", parenthesised "ROOT", FUNCCLOSE become one ttString "$DIR(ROOT)".
        ' Function_String starts as Nothing, which concatenates as empty text.
        Dim Function_String As String = Nothing


        'Keep deleting tokens until either FUNCCLOSE or endofline. If endofline, error
        Dim counter As Integer = pos
        With Line
            While counter < .Tokens.Count
                If .Tokens(counter).TokenType = CFGEnums.TT.ttFUNCCLOSE Then
                    'Closing up current token to now represent string function. Let other tokens pass by. 
                    'This allows all functions to be treated as one token
                    .Tokens(pos).TokenType = CFGEnums.TT.ttString
                    .Tokens(pos).TokenGroup = CFGEnums.TokenGroup.tgOperand
                    .Tokens(pos).Value = "$" & Function_String
                    Exit Sub
                Else
                    If .Tokens(counter).TokenType <> CFGEnums.TT.ttFUNCOPEN Then
                        Function_String = Function_String & String_From_Token(.Tokens.Item(counter))
                    End If
                    ' Removal leaves counter in place, because the next token moves into the same
                    ' index.
                    .Tokens.RemoveAt(counter)
                End If
            End While
        End With

        ' If reached here, then endofline was reached without closefunc being hit -> error
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgImbalancedParenthesisConvertFunctionToString"), Line, Me)
        ' With no closing token every token from pos onward has been removed, and the flag stops
        ' Process_Line from evaluating the line.
        Line.HasErrors = True

    End Sub

    ''' <summary>
    ''' Define Variable (with assigned value)
    ''' Variable Definitions Symbols:
    ''' :variable=value - Set variable value. Ignored if set.
    ''' :variable+value - Appends value to the variable but does not overwite pre-existing value(if any)
    ''' :variable:value - Sets variable to value. Replaces if already existed
    ''' </summary>
    ''' <param name="op_token">Token is passed in and represents the operator the line</param>
    ''' <remarks></remarks>
    Private Sub Process_Variable_Def(ByRef op_token As CFGToken)
        ' The name was pushed before the value, so the value is popped first; a missing value
        ' assigns an empty string. A variable that did not exist is created at CurrentLevel under
        ' an upper-cased name, with an event, before any value is set. An existing one that was
        ' undefined is marked defined again before the lock check.
        Dim varValue As CFGToken
        Dim nameToken As CFGToken

        ' An empty stack means earlier operators on the line consumed the operands or failed to
        ' push a result.
        If Operand_Stack.Count = 0 Then 'EG  :MyVariable=z::y
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineVariableDefinition"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        ElseIf Operand_Stack.Count = 1 Then
            'Just variable, no value
            ' :MyVariable= 
            varValue = Nothing
            nameToken = CType(Operand_Stack.Pop(), CFGToken)
        Else
            'Standard defn
            ' :MyVariable=10
            varValue = CType(Operand_Stack.Pop(), CFGToken)
            nameToken = CType(Operand_Stack.Pop(), CFGToken)
        End If

        Dim variable As CFGVariable = ParentWorkspace.Get_Variable(nameToken.Value)
        Dim varIsNew As Boolean = False
        If variable Is Nothing Then
            varIsNew = True
            variable = New CFGVariable(ParentWorkspace)
            variable.Name = UCase(nameToken.Value)
            variable.Level = CurrentLevel
            ParentWorkspace.Variables.Add(variable, variable.Name)
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVarCreated, Utilities.GetResourceString("TXT_MsgVariableCreated"), CurrentLine, Me, variable, nameToken.Value)
        Else
            'Checking directory variable
            If variable.IsDefined = False Then
                'Set directory variables as defined if variable was not defined
                variable.IsDefined = True
            End If
        End If
        ' A locked variable keeps its value and the attempt is only logged. No handler in this
        ' class clears IsLocked.
        If variable.IsLocked = True Then
            'Log a warning for this
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgAttemptToModifyLockedVariable"), CurrentLine, Me, variable)
        Else
            Dim varValueString As String = ""

            If varValue IsNot Nothing Then
                varValueString = varValue.GetValue(True)
            End If

            ' The hard-coded check sees the value before ValidateValueAsUNCPath may add a trailing
            ' backslash.
            Check_Variable_Hardcode(varValueString, variable)
            ValidateValueAsUNCPath(varValueString)

            Select Case op_token.TokenType

                ' '=' always replaces the value at CurrentLevel. The only extra is a warning when
                ' the new value equals the old one, ignoring case and surrounding spaces, and is
                ' not blank.
                Case CFGEnums.TT.ttEQUATE
                    'Equate: '=' Set variable to value: don't override ?

                    If UCase(Trim(variable.GetValue(CurrentLevel))) = UCase(Trim(varValueString)) AndAlso Trim(varValueString) <> Nothing Then
                        'Variable defined with the same value (redundant operation). Define a warning flag
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgDuplicateVariableAssignment"), CurrentLine, Me, variable)
                    End If
                    'Set the value (this also sets the value_current) and level
                    variable.SetValue(varValueString, CurrentLevel)
                    variable.Level = CurrentLevel
                    variable.IsDefined = True

                    'all variables in line gets appended as parent.
                    variable.AppendParents(ParentList, True)
                    ' '=' and ':' replace NeedsSpecialExpansion with this line's flag, since the
                    ' whole value is new. '>', '<' and '+' OR it in, because the kept part may
                    ' still hold unresolved "$(...)" text.
                    variable.NeedsSpecialExpansion = VariableNeedsExpansion
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_MsgVariableValueChanged"), CurrentLine, Me, variable)

                ' ':' skips the assignment with a message when varIsNew is True and the value
                ' names neither an existing file nor an existing directory; otherwise it
                ' overwrites like '='. An empty value names neither.
                Case CFGEnums.TT.ttCOLON
                    'Colon: ':' Set variable to value: override.
                    'if Variable is a directory, check if dir exists
                    If varIsNew = True AndAlso Not IO.File.Exists(varValueString) AndAlso Not IO.Directory.Exists(varValueString) Then
                        'Log a message
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, Utilities.GetResourceString("TXT_MsgVariableAssignmentIgnored"), CurrentLine, Me, variable)
                    Else
                        variable.SetValue(varValueString, CurrentLevel)
                        variable.Level = CurrentLevel
                        variable.IsDefined = True
                        'all variables in line gets appended as parent.
                        variable.AppendParents(ParentList, False)
                        variable.NeedsSpecialExpansion = VariableNeedsExpansion
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_MsgVariableValueChanged"), CurrentLine, Me, variable)
                    End If
                ' '>' appends after a ';': old "a" with value "b" gives "a;b". An empty old value
                ' compares equal to Nothing here, so the result is just "b" with no leading
                ' separator.
                Case CFGEnums.TT.ttGREATERTHAN
                    'Greater Than: '>' Set variable to value: existing value first, new value appended after ';'
                    If variable.GetValue(CurrentLevel) <> Nothing Then
                        variable.SetValue(variable.GetValue(CurrentLevel) & ";" & varValueString, CurrentLevel)
                    Else
                        variable.SetValue(varValueString, CurrentLevel)
                    End If
                    variable.Level = CurrentLevel
                    variable.IsDefined = True
                    'all variables in line gets appended as parent.
                    variable.AppendParents(ParentList, False)
                    variable.NeedsSpecialExpansion = VariableNeedsExpansion Or variable.NeedsSpecialExpansion
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_MsgVariableValueChanged") & " >  ", CurrentLine, Me, variable)

                ' '<' puts the new value first: old "a" with value "b" gives "b;a". An empty old
                ' value gives "b".
                Case CFGEnums.TT.ttLESSTHAN
                    'Less Than: '<' Set variable to value: new value first, existing value appended after ';'
                    If variable.GetValue(CurrentLevel) <> Nothing Then
                        variable.SetValue(varValueString & ";" & variable.GetValue(CurrentLevel), CurrentLevel)
                    Else
                        variable.SetValue(varValueString, CurrentLevel)
                    End If
                    variable.Level = CurrentLevel
                    variable.IsDefined = True
                    'all variables in line gets appended as parent.
                    variable.AppendParents(ParentList, False)
                    variable.NeedsSpecialExpansion = VariableNeedsExpansion Or variable.NeedsSpecialExpansion
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_MsgVariableValueChanged") & " <  ", CurrentLine, Me, variable)

                ' '+' joins with a space and trims the whole result: old "a" with value "b" gives
                ' "a b", and an empty old value gives "b". Spaces at the ends of the old value are
                ' removed as well.
                Case CFGEnums.TT.ttAPPEND
                    'Plus: '+' Set variable to value: don't override. (adds to end)
                    variable.SetValue(Trim(variable.GetValue(CurrentLevel) & " " & varValueString), CurrentLevel)
                    variable.Level = CurrentLevel
                    variable.IsDefined = True
                    'all variables in line gets appended as parent.
                    variable.AppendParents(ParentList, False)
                    variable.NeedsSpecialExpansion = VariableNeedsExpansion Or variable.NeedsSpecialExpansion
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_MsgVariableValueChanged") & " +  ", CurrentLine, Me, variable)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Warns when a value written on the line itself looks like an absolute location, such as
    ''' "\\srv\share" or "C:\tools". Lines that expanded a variable reference are never checked.
    ''' Values shorter than 3 characters are skipped, which also keeps value.Chars(1) in range.
    ''' </summary>
    Private Sub Check_Variable_Hardcode(ByRef value As String, ByRef variable As CFGVariable)
        Dim IsHardcoded As Boolean
        If CurrentVarRefUsed = True Then
            'Variables being refrenced are not hardcoded paths
            Exit Sub
        End If

        If value.Length < 3 Then
            'Variables are either cmd/file or UNC path and require 3 characters to be assigned to a path
            Exit Sub
        End If

        ''CHECK IF VALUE STARTS WITH \\ OR DRIVELETTER:
        If Mid(value, 1, 2) = "\\" Then
            IsHardcoded = True
        End If
        ' Char.IsLetter accepts any Unicode letter, not just A to Z.
        If Char.IsLetter(value.Chars(0)) AndAlso value.Chars(1) = ":" Then
            IsHardcoded = True
        End If

        If IsHardcoded Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgPossibleHardcodedLocation") & value, CurrentLine, Me, variable)
        End If

    End Sub

    ''' <summary>
    ''' Validates the value as a UNC path if it is one. The only adjustment is making 
    ''' sure the direcotry ends in a '\'.
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Private Sub ValidateValueAsUNCPath(ByRef value As String)
        'Only evaluating possible UNC path values
        If Mid(value, 1, 3) = "\\\" Then
            ' Only values starting with three backslashes are touched, and the first one is
            ' dropped to test the share. For "\\\srv\share" the directory "\\srv\share" is
            ' checked; if it exists, the value becomes "\\\srv\share\" and keeps all three leading
            ' backslashes. Directory.Exists returns False when the share cannot be reached, which
            ' leaves the value unchanged.
            Dim uncPath As String = Mid(value, 2)
            If IO.Directory.Exists(uncPath) Then
                'If UNC path does not end in a \ or /, add it.
                If value.EndsWith("\") Or value.EndsWith("/") Then
                    Return
                Else
                    value = value & "\"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Process implied append (space between things) by concatenating strings.
    ''' NOTE: Pre-prc allows for this statement to reference variables in the same line. 
    '''       Once inside a variable, it is considered resolved and that value is carried 
    '''       through to the next line. Therefore only string operands are possible here. 
    '''       ->> No UNDEF'ing of variables with 'x x'
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Process_Implied_Append()

        ' The right operand is popped first, so the result is left text then right text with
        ' nothing between. "a" and "b" give "ab", and a parenthesised "x" contributes "(x)". A
        ' non-string operand flags the line but is still appended.
        Dim res As New CFGToken
        Dim op1, op2 As CFGToken

        If Operand_Stack.Count < 2 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineImpliedAppend"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'Implied Append are valid only if both operands are strings. 
        'Appended strings (the result) can be in cfgstring, (string) or "string". 
        op2 = CType(Operand_Stack.Pop(), CFGToken)
        op1 = CType(Operand_Stack.Pop(), CFGToken)

        Convert_Token_To_String(op1)
        Convert_Token_To_String(op2)
        With res
            .TokenGroup = CFGEnums.TokenGroup.tgOperand
            .TokenType = CFGEnums.TT.ttString
            .Value = op1.GetValue(False) & op2.GetValue(False)
        End With
        Operand_Stack.Push(res)


        op1 = Nothing
        op2 = Nothing

    End Sub


#End Region

#Region "Operator Processing"

    ''' <summary>
    ''' Accepts a single digit from "0" to "4" or one of the level names, and only as a plain
    ''' ttString. "5" and "10" are rejected.
    ''' </summary>
    Private Sub Process_LEVEL()

        Dim value As Integer
        Dim theToken As CFGToken

        ' Names are matched after trimming and lower-casing, so "User" and " user " are both
        ' accepted.
        Dim Level_names As String() = {"system", "application", "organization", "workspace", "workset", "role", "user"}

        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineLevel"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttString) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineLevel"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        value = CInt(Val(theToken.Value))


        'Supporting empty values for level name. Some builds do not have any
        'level name, so numeric levels are accepted as well in order 
        'to continue processing the file. 
        If Char.IsDigit(theToken.Value.Chars(0)) AndAlso value >= 0 AndAlso value <= 4 AndAlso theToken.Value.Length = 1 Then
            CurrentLevel = value
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgLevelChange, Utilities.GetResourceString("TXT_MsgLevelChangedTo") & CurrentLevel, CurrentLine, Me)
        ElseIf Array.IndexOf(Level_names, (Trim(theToken.Value)).ToLower()) <> -1 Then
            'The level name is supported; role and user are the last level, 4
            CurrentLevel = Math.Min(Array.IndexOf(Level_names, (Trim(theToken.Value)).ToLower()), 4)
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgLevelChange, Utilities.GetResourceString("TXT_MsgLevelChangedTo") & CurrentLevel, CurrentLine, Me)
        Else
            'Error out, invalid LEVEL assignment
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgInvalidLevelAssignment") & theToken.Value, CurrentLine, Me)
            CurrentLine.HasErrors = True
        End If

    End Sub

    ''' <summary>
    ''' Lock variables
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Process_LOCK()

        ' Only a variable that exists and is defined can be locked; an unknown or undefined name
        ' only gets a warning. After locking, assignments are refused with a warning and
        ' Process_UNDEF refuses too.
        Dim theToken As CFGToken
        Dim the_variable As CFGVariable

        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineLock"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttString) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineLock"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        ' An unknown name is not created here, so a lock cannot be placed on a name ahead of its
        ' definition.
        the_variable = ParentWorkspace.Get_Variable(theToken.Value)
        If the_variable Is Nothing Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgAttemptToLockAnUndefinedVariable"), CurrentLine, Me, , theToken.Value)
            Exit Sub
        End If

        If the_variable.IsDefined = False Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgAttemptToLockAnUndefinedVariable"), CurrentLine, Me, the_variable, theToken.Value)
        Else
            the_variable.IsLocked = True
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVarlocked, Utilities.GetResourceString("TXT_MsgVariableLocked"), CurrentLine, Me, the_variable, theToken.Value)
        End If
    End Sub

    ''' <summary>
    ''' Pushes whether the named variable is defined. An environment variable counts only when the
    ''' workspace has no variable of that name, so a workspace variable that was undefined reports
    ''' False even if the environment has the name. Unlike IsStringWithParenthesisDefined, a value
    ''' of "0" still counts as defined.
    ''' </summary>
    Private Sub Process_DEFINED()

        Dim theToken As CFGToken
        Dim the_varname As String
        Dim varExists As Boolean
        Dim the_variable As CFGVariable

        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineDefined"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttString AndAlso (theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis)) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineDefined"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        the_varname = theToken.Value
        the_variable = ParentWorkspace.Get_Variable(the_varname)
        varExists = True
        If the_variable Is Nothing Then
            'Check also for windows environment variables in case not found in variable collection
            Dim EnvVar As String = System.Environment.GetEnvironmentVariable(the_varname)
            If EnvVar = Nothing Then
                varExists = False
            Else
                varExists = True
            End If

        Else
            varExists = the_variable.IsDefined
        End If
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = varExists
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgCheckingVariableExistance"), the_varname) & varExists.ToString, CurrentLine, Me, the_variable, the_varname)
    End Sub

    Private Sub Process_UNDEF()

        Dim theToken As CFGToken
        Dim the_variable As CFGVariable

        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineUndef"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttString AndAlso (theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis)) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineUndef"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        ' A token whose OriginalType is not ttString is refused with a critical error, even if it
        ' is a ttString now.
        If theToken.OriginalType <> CFGEnums.TT.ttString Then
            'Might be an error and should be a string
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidUndefStatement"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'Get the variables with the name of the token
        the_variable = ParentWorkspace.Get_Variable(theToken.Value)
        ' A locked variable stays defined; only a warning is logged.
        If Not the_variable Is Nothing Then
            If the_variable.IsLocked = False Then
                'Variable was found, undefine the variable at the specified level
                the_variable.Undefine()
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgVarundef, Utilities.GetResourceString("TXT_MsgVariableUndefined"), CurrentLine, Me, the_variable)
            Else
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgAttemptToUndefineLockedVariable"), CurrentLine, Me, the_variable)
            End If
        Else
            'Variable was not found or does not match any defined variable
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgAttemptToUndefineVariableThatDoesNotExist"), CurrentLine, Me, , theToken.Value)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' The level is pushed before the condition is checked. An if line with a bad condition
    ''' therefore still opens a level for its endif to pop. That level stays StartState, so the
    ''' block is skipped and an else would run. The push depends on the stack being empty or at
    ''' TrueState, which is the case for an if line that gets this far.
    ''' </summary>
    Private Sub Process_IF()
        Dim theToken As CFGToken

        If IfStack.Count = 0 OrElse IfStack.Peek() = IfStackStates.TrueState Then
            'If there is nothing on the if stack, or this level is currently set to True
            IfStack.Push(IfStackStates.StartState)
        End If
        'Nothing else needs to be done

        If Operand_Stack.Count <> 1 OrElse CurrentLine.HasErrors Then
            'If it has more than one thing, or an operator on the line failed, there is a problem with the line
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineIf"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'Pop the argument "thereIsAVar" of the stack
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        'If the thing we pop is not bool or varname then there is a problem
        If theToken.TokenType <> CFGEnums.TT.ttBoolean AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineIf"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If theToken.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
            IsStringWithParenthesisDefined(theToken)
            'theToken becomes a bool with the value of existence of varname
        End If

        ' Booleans travel as the text "True" or "False". Any other value here, such as a plain
        ' string, is an error.
        If theToken.Value <> "True" AndAlso theToken.Value <> "False" Then
            'Token could equate to boolean as True or False above. If not then error
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineIf"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        ' Only a true condition changes the level. A false one leaves StartState, so a later elif
        ' or else can still run.
        If theToken.Value = "True" Then
            'If this if statement is set to True
            'Mark that we have seen a true condition in this if structure
            IfStack.Pop()
            IfStack.Push(IfStackStates.TrueState)
        End If

        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgIfStructureIsSet"), ProcessNextLine()), CurrentLine, Me)

        Exit Sub

    End Sub

    ''' <summary>
    ''' StartState means no branch ran yet, so the else branch runs. After TrueState or FalseState
    ''' it is skipped, and a structure nested in a skipped region stays FalseState.
    ''' </summary>
    Private Sub Process_ELSE()
        Dim oldState As Integer

        If IfStack.Count = 0 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessThisIfBlock"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        oldState = CInt(IfStack.Peek())
        IfStack.Pop()

        If oldState = IfStackStates.StartState Then
            'If previously, an else was hit but no true if statement was found, set this to True
            IfStack.Push(IfStackStates.TrueState)
        Else
            IfStack.Push(IfStackStates.FalseState)
        End If
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgIfStructureIsSet"), ProcessNextLine()), CurrentLine, Me)
        'Prevents the ELSE start from adding another 
        'to the indent count.
        If CurrentLine.Indent > 0 Then
            CurrentLine.Indent -= 1
        End If
    End Sub

    Private Sub Process_ENDIF()
        ' Cleared first so that stray operands on an endif line do not trigger the
        ' leftover-operand error in Process_Line.
        Operand_Stack.Clear()
        If IfStack.Count = 0 Then
            'Mismatched endif
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessThisIfBlock"), CurrentLine, Me)
            CurrentLine.HasErrors = True
        Else
            IfStack.Pop()
            'Entire line is ignored
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgIfStructureIsSet"), ProcessNextLine()), CurrentLine, Me)
            'Prevents the ENDIF start from adding another 
            'to the indent count.
            If CurrentLine.Indent > 0 Then
                CurrentLine.Indent -= 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Evaluated only while the structure is still in StartState, which Process_Next_ELIF checked
    ''' before letting the line through. A false condition leaves StartState, so later elif and else
    ''' lines still get their turn.
    ''' </summary>
    Private Sub Process_ELIF()
        Dim theToken As CFGToken

        If IfStack.Count = 0 OrElse Not (IfStack.Peek() = IfStackStates.StartState) Then
            'Elif must be after a if line
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineElif"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'Only processing if not already seen a true if so far
        If Operand_Stack.Count < 1 OrElse CurrentLine.HasErrors Then
            'If it has nothing, or an operator on the line failed, there is a problem with the line
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineElif"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'Pop the argument "thereIsAVar" of the stack
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        'If the thing we pop is not bool or varname then there is a problem
        If theToken.TokenType <> CFGEnums.TT.ttBoolean AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineElif"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If theToken.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
            IsStringWithParenthesisDefined(theToken)
            'theToken becomes a bool with the value of existence of varname
        End If

        If theToken.Value = "True" Then
            'If this if statement is set to True
            'Mark that we have seen a true condition in this if structure
            IfStack.Pop()
            IfStack.Push(IfStackStates.TrueState)
        End If

        'This elif should only be processed if no other true condition is set so far.
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgIfStructureIsSet"), ProcessNextLine()), CurrentLine, Me)
        'Prevents the ELIF start from adding another 
        'to the indent count.
        If CurrentLine.Indent > 0 Then
            CurrentLine.Indent -= 1
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Negates the top operand in place using Peek, so the same token stays on the stack as the
    ''' result. A parenthesised name is first turned into its defined test. Any value other than
    ''' "True" becomes "True".
    ''' </summary>
    Private Sub Process_NOT()
        Dim theToken As CFGToken


        'If we have encountered a NOT before the thing we need to negate has been processed
        'add it to the stack and wait
        'On subsequent passes the thing we need to negate will be processed and we can come
        'back here and do the negation.
        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineNOT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        theToken = CType(Operand_Stack.Peek(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttBoolean AndAlso (theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis)) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineNOT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If theToken.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
            IsStringWithParenthesisDefined(theToken)
        End If

        If theToken.Value = "True" Then
            theToken.Value = "False"
        Else
            theToken.Value = "True"
        End If
    End Sub


    ''' <summary>
    ''' Both operands are always evaluated; there is no short-circuit. Plain and parenthesised
    ''' string operands are both turned into defined tests by IsStringWithParenthesisDefined. A bare
    ''' name is therefore True only when it is a defined variable whose value is not "0".
    ''' </summary>
    Private Sub Process_AND()
        Dim theToken1, theToken2 As CFGToken
        Dim bool_op1, bool_op2, bool_result As Boolean


        'If we have encountered an AND before the things we need to and haven't been processed
        'add it to the stack and wait
        'On subsequent passes the thing we need to AND will be processed and we can come
        'back here and do the AND.
        If Operand_Stack.Count < 2 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineAND"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        theToken1 = CType(Operand_Stack.Pop(), CFGToken)
        theToken2 = CType(Operand_Stack.Pop(), CFGToken)

        If Not (theToken1.TokenType = CFGEnums.TT.ttBoolean) And Not (theToken1.TokenType = CFGEnums.TT.ttStringWithParenthesis) And (Not (theToken1.TokenType = CFGEnums.TT.ttString) And Not (theToken1.Value = "0") And Not (theToken1.Value = "1")) OrElse
            Not (theToken2.TokenType = CFGEnums.TT.ttBoolean) And Not (theToken2.TokenType = CFGEnums.TT.ttStringWithParenthesis) And (Not (theToken2.TokenType = CFGEnums.TT.ttString) And Not (theToken2.Value = "0") And Not (theToken2.Value = "1")) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineAND"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        If theToken1.TokenType = CFGEnums.TT.ttStringWithParenthesis OrElse theToken1.TokenType = CFGEnums.TT.ttString Then
            IsStringWithParenthesisDefined(theToken1)
        End If

        If theToken2.TokenType = CFGEnums.TT.ttStringWithParenthesis OrElse theToken2.TokenType = CFGEnums.TT.ttString Then
            IsStringWithParenthesisDefined(theToken2)
        End If

        If theToken1.Value = "True" Then
            bool_op1 = True
        Else
            bool_op1 = False
        End If
        If theToken2.Value = "True" Then
            bool_op2 = True
        Else
            bool_op2 = False
        End If

        'Advance processing
        bool_result = bool_op1 And bool_op2

        'Push result back onto the stack
        theToken1 = New CFGToken
        theToken1.TokenType = CFGEnums.TT.ttBoolean
        theToken1.Value = bool_result.ToString()
        theToken1.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken1)

    End Sub
    ''' <summary>
    ''' Accepts only booleans and parenthesised names, so a plain string operand is an error here,
    ''' unlike in Process_AND. Parenthesised names become defined tests.
    ''' </summary>
    Private Sub Process_OR()
        Dim theToken1, theToken2 As CFGToken
        Dim bool_op1, bool_op2, bool_result As Boolean


        'If we have encountered an OR before the things we need to OR haven't been processed
        'add it to the stack and wait
        'On subsequent passes the thing we need to OR will be processed and we can come
        'back here and do the OR.
        If Operand_Stack.Count < 2 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgUnableToProcessLineOR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        theToken1 = CType(Operand_Stack.Pop(), CFGToken)
        theToken2 = CType(Operand_Stack.Pop(), CFGToken)

        If Not (theToken1.TokenType = CFGEnums.TT.ttBoolean) And Not (theToken1.TokenType = CFGEnums.TT.ttStringWithParenthesis) OrElse
            Not (theToken2.TokenType = CFGEnums.TT.ttBoolean) And Not (theToken2.TokenType = CFGEnums.TT.ttStringWithParenthesis) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineOR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If theToken1.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
            IsStringWithParenthesisDefined(theToken1)
        End If
        If theToken2.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
            IsStringWithParenthesisDefined(theToken2)
        End If

        bool_op1 = False
        bool_op2 = False
        If theToken1.Value = "True" Then
            bool_op1 = True
        End If
        If theToken2.Value = "True" Then
            bool_op2 = True
        End If

        'Advance processing
        bool_result = bool_op1 Or bool_op2

        'Push result back onto the stack
        theToken1 = New CFGToken
        theToken1.TokenType = CFGEnums.TT.ttBoolean
        theToken1.Value = bool_result.ToString()
        theToken1.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken1)

    End Sub


    ''' <summary>
    ''' The top operand is the ttArgCount N, and the next N operands are popped, each placed in
    ''' front of the text so far. The result keeps the written order: N = 3 over "a", "b", "c" gives
    ''' "abc". N = 0 gives Nothing. Quoted strings join without their quotes. Any other operand type
    ''' stops with an error after the operands before it were popped.
    ''' </summary>
    Private Sub Process_CONCAT()

        Dim theToken As CFGToken
        Dim f As String
        Dim numVars As Integer
        Dim i As Integer

        If Operand_Stack.Count = 0 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineCONCAT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        theToken = CType(Operand_Stack.Pop(), CFGToken)
        If theToken.TokenType <> CFGEnums.TT.ttArgCount Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineCONCAT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        numVars = CInt(Val(theToken.Value))

        If Operand_Stack.Count < numVars Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineCONCAT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'We will have the correct number of tokens on the stack, build them
        f = Nothing
        For i = 1 To numVars
            theToken = CType(Operand_Stack.Pop(), CFGToken)
            If theToken.TokenType = CFGEnums.TT.ttString OrElse theToken.TokenType = CFGEnums.TT.ttStringWithQuotes Then
                f = theToken.Value & f
            Else
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineCONCAT"), CurrentLine, Me)
                CurrentLine.HasErrors = True
                Exit Sub
            End If

        Next i

        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = f
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    ''' <summary>
    ''' Similar to concatenate, no need to re-write code ~ no breaking change
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Process_BUILD()


        ' $(BUILD_Varible; _ ; spc; _; g)

        ' Concat takes takes number of strings to process, the strings and concats them
        ' in REVERSE order to that given in the parameters: So CONCAT_Varible of
        ' CONCAT; 5; 3; 2; 1; _ will give: "123_":

        Dim theToken As CFGToken
        ' Same steps and result as Process_CONCAT; only the error text differs.
        Dim f As String
        Dim numVars As Integer
        Dim i As Integer

        If Operand_Stack.Count = 0 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineBUILD"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        theToken = CType(Operand_Stack.Pop(), CFGToken)
        If theToken.TokenType <> CFGEnums.TT.ttArgCount Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineBUILD"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        numVars = CInt(Val(theToken.Value))

        If Operand_Stack.Count < numVars Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineBUILD"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'We will have the correct number of tokens on the stack, build them
        f = Nothing
        For i = 1 To numVars
            theToken = CType(Operand_Stack.Pop(), CFGToken)
            If theToken.TokenType = CFGEnums.TT.ttString OrElse theToken.TokenType = CFGEnums.TT.ttStringWithQuotes Then
                f = theToken.Value & f
            Else
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineBUILD"), CurrentLine, Me)
                CurrentLine.HasErrors = True
                Exit Sub
            End If

        Next i


        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = f
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    ''' <summary>
    ''' Raises an error with a message
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Process_ERROR()

        ' Always flags the line with a critical event. With no operand the generic message is
        ' used, and a non-string operand gives a message without its text.
        Dim theToken As CFGToken
        Dim msg As String

        If Operand_Stack.Count = 0 Then
            msg = Utilities.GetResourceString("TXT_ErrRaised")
        Else
            theToken = CType(Operand_Stack.Pop(), CFGToken)
            If theToken.TokenType <> CFGEnums.TT.ttString AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithQuotes AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis Then
                msg = Utilities.GetResourceString("TXT_ErrWithErrorMessage")
            Else
                msg = Utilities.GetResourceString("TXT_ErrRaised") & theToken.Value
            End If
        End If
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, msg, CurrentLine, Me)
        CurrentLine.HasErrors = True
    End Sub


    ''' <summary>
    ''' Pushes whether a file, wildcard match or directory exists. A bare file name is joined to the
    ''' folder part of FilePath: if that folder is "C:\cfg", then "child.cfg" is checked as
    ''' "C:\cfg\child.cfg". An empty file part tests the directory; anything else goes through
    ''' Utilities.WildCardFilesExist.
    ''' </summary>
    Private Sub Process_EXISTS()
        Dim the_path As String
        Dim the_path_no_filname As String
        Dim the_path_filname As String
        Dim theToken As CFGToken
        Dim pathExists As Boolean

        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineEXISTS"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttString AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithQuotes AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineEXISTS"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        If theToken.TokenType = CFGEnums.TT.ttStringWithQuotes Then
            the_path = Chr(34) & theToken.Value & Chr(34)
        Else
            the_path = theToken.Value
        End If


        ' An empty argument gives False without touching the file system.
        If String.IsNullOrEmpty(the_path) Then
            pathExists = False
        Else
            'Valid string token found to contain path, check to see if it exists
            '$(__EXISTS; ..\~Debug.cfg) Fails because this code fails to resolve to the full file path i.e. 
            'C:\Code\Lan3\Lan3\~Debug.cfg
            'To make _EXISTS functionality address a larger range of valid (non magic/macro) file paths
            the_path_no_filname = Utilities.NoFilenameFromPath(the_path)
            the_path_filname = Utilities.FilenameFromPath(the_path)

            If LCase(the_path) = LCase(the_path_filname) Then
                'Handle case where relative path = 'Filename.ext' # WITHOUT leading '\'
                the_path_no_filname = Replace(Utilities.NoFilenameFromPath(FilePath) & "\", "\\", "\")
            End If
            the_path = the_path_no_filname & the_path_filname

            Try
                'If default (i.e. input $(__EXISTS; \*.cfg ) then check if at least one file exists in the include directory
                If the_path_filname = String.Empty Then
                    pathExists = IO.Directory.Exists(the_path)
                Else
                    pathExists = Utilities.WildCardFilesExist(the_path)
                End If
            Catch
                ' Nothing is pushed and HasErrors is not set, so the operator that needs this
                ' result finds one operand fewer.
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgCannotResolvePathExists") & the_path, CurrentLine, Me)
                Exit Sub
            End Try
        End If
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = pathExists
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgCheckingFileExistance"), the_path) & pathExists.ToString, CurrentLine, Me)

    End Sub


    ''' <summary>
    ''' Similar to exists but case of actual preproc of bom files; no files (existing or user made) to check
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Process_FEATURE()
        'NOTE//////////////////////////////////////////////////////////////////////////////
        'Feature can only be used in Task/level/Feature but any variable definition containing Feature will not be pre-processed
        'Since Feautre Is always useed inside an IF'structure and all task should be processed till the end
        'Feature Keyword is not processed here; it was alreayd processed at tokenisation (well it can;t be)
        '////////////////////////////////////////////////////////////////////////////////////

        'Similar to exists but case of actual preproc of bom files; no files (existing or user made) to check
        Dim the_path As String
        ' Makes no file system check: any non-empty argument gives True and only an empty one
        ' gives False.
        Dim theToken As CFGToken
        Dim pathExists As Boolean

        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineEXISTS"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        theToken = CType(Operand_Stack.Pop(), CFGToken)

        If (theToken.TokenType <> CFGEnums.TT.ttString AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithQuotes AndAlso theToken.TokenType <> CFGEnums.TT.ttStringWithParenthesis) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineEXISTS"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        If theToken.TokenType = CFGEnums.TT.ttStringWithQuotes Then
            the_path = Chr(34) & theToken.Value & Chr(34)
        Else
            the_path = theToken.Value
        End If


        If String.IsNullOrEmpty(the_path) Then
            pathExists = False
        Else
            'No file verification, just existence of entry considered as feture is set by user prior task and should be set forever
            pathExists = True
        End If
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = pathExists
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)
        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgCheckingFileExistance"), the_path) & pathExists.ToString, CurrentLine, Me)
    End Sub


    ''' <summary>
    ''' Gets the drive letter of the current path. 
    ''' Eg: C:\CODE 
    ''' Returns C:
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Process_DEV()

        ' Returns the text up to and including the first ':', so "C:\CODE" gives "C:". A UNC path
        ' has no ':' and gives an empty string, since InStr returns 0.
        Dim path, path_short As String
        path = Get_Path()
        If path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineDEV"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        Else
            'Getting the drive letter including ":"
            path_short = Mid(path, 1, InStr(path, ":"))
        End If

        Dim newToken As New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = path_short
        Operand_Stack.Push(newToken)
    End Sub

    ''' <summary>
    ''' Splits the folder part on "\" and rebuilds it without the drive. A folder part of "C:\a\b\"
    ''' gives "\a\b\", and one of "srv\a\b\" gives "srv\a\b\". Empty pieces from doubled separators
    ''' are skipped. With two pieces or fewer, as for "C:\", the result is Nothing.
    ''' </summary>
    Private Sub Process_DIR()

        Dim the_path As String
        Dim the_path_array() As String
        Dim newpath As String
        Dim newToken As CFGToken
        the_path = Get_Path()

        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineDIR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        the_path = Utilities.NoFilenameFromPath(the_path) ' Leaves trailing "\" at end of path
        the_path_array = Split(the_path, "\")
        newpath = Nothing


        ' Mycomputer$$MYFOLDER$  Folder = MYFOLDER, not Directory
        ' If the array has TWO elements it is most likely a name/TOP LEVEL FOLDER
        ' If the array has MORE THAN TWO elements then only from element 2 on build DIR
        ' DIR(:MyF:;Mycomputer\MYFolder\MyDir13\file.txt) 
        '              MyComputer = ""
        '              MyFolder   = "MyF"
        '              MyDir13 = "MyDir13", Not "MyDir13\" - trailing "\" No more subfolders in -> Return "MyF:MyDir13"
        '              MyDir13 = "MyDir13", if no "filename" then trailing "\" at end of path (not stripped off) -> Return "MyF:MyDir13\"

        Dim i As Integer = 0
        'No DIR for folder variables
        If UBound(the_path_array) > 1 Then
            For i = 0 To UBound(the_path_array)
                'The first time DIR see only include one building block (each OF member should go)
                If i = 0 Then
                    'For folder the path is returned INCLUDING the:"\" 
                    If InStr(the_path_array(0), ":") > 0 Then
                        'Handling C: drive case
                        newpath = "\"
                    Else
                        newpath = the_path_array(0) & "\"
                    End If
                Else
                    'Skipping the case of double back slash
                    If Trim(the_path_array(i)) <> Nothing Then
                        newpath = newpath & the_path_array(i) & "\"
                    End If

                End If
            Next i
        End If
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = newpath
        Operand_Stack.Push(newToken)
    End Sub


    ''' <summary>
    ''' Like Process_DIR but stops two pieces early, which drops the last folder when the folder
    ''' part ends in "\". "C:\a\b\" gives "\a\", and "C:\a\" gives "\".
    ''' </summary>
    Private Sub Process_PARENTDIR()

        Dim the_path As String
        Dim the_path_array() As String
        Dim newpath As String
        Dim newToken As CFGToken
        the_path = Get_Path()


        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLinePARENTDIR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        the_path = Utilities.NoFilenameFromPath(the_path) ' Leaves trailing "\" at end of path
        the_path_array = Split(the_path, "\")
        newpath = Nothing


        ' Ignoring first element
        ' If the array has THREE elements return nothing  DIR(x$;\file.txt) def [x]
        ' If the array has MORE THAN THREE  elements then from element 1 on build PARENTDIR
        ' PARENTDIR(:MyF:;Mycomputer\MYFolder\MyDir13\file.txt)
        '              MyComputer = ""
        '              MyFolder   = ":MyF:"
        '              MyDir13 = "MyDir13"

        Dim i As Integer = 0
        'Folder is the original version
        If UBound(the_path_array) > 1 Then
            'Second folder starts at position 1 as tar
            'Equals UBound - 2 because newpath = PARENT Dir whereas Path is Original 
            For i = 0 To UBound(the_path_array) - 2
                'The first time PARENTDIR see only include one building block (each OF member should go) except for FOLDER
                If i = 0 Then
                    'For folder the path is returned INCLUDING the:"\" 
                    If InStr(the_path_array(0), ":") > 0 Then
                        'Handling C: drive case
                        newpath = "\"
                    Else
                        newpath = the_path_array(0) & "\"
                    End If

                Else
                    'Skipping the case of double back slash
                    If Trim(the_path_array(i)) <> Nothing Then
                        newpath = newpath & the_path_array(i) & "\"
                    End If
                End If
            Next i

        End If
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = newpath
        Operand_Stack.Push(newToken)
    End Sub

    ''' <summary>
    ''' Keeps every non-empty piece, drive included, so "C:\a\b\" gives "C:\a\b\". Leading empty
    ''' pieces are skipped as well, so "\\srv\s\" gives "srv\s\" without its leading backslashes.
    ''' </summary>
    Private Sub Process_DEVDIR()

        Dim the_path As String
        Dim the_path_array() As String
        Dim newpath As String
        Dim newToken As CFGToken
        the_path = Get_Path()


        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineDEVDIR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        the_path = Utilities.NoFilenameFromPath(the_path) ' Leaves trailing "\" at end of path
        the_path_array = Split(the_path, "\")
        newpath = Nothing


        ' Same logic as DIR but not drive letter
        ' DIR(:MyF:;Mycomputer\MYFolder\MyDir13\file.txt)
        '              MyComputer = ""
        '              MyFolder   = "MyF"
        '              MyDir13 = "MyDir13"

        Dim i As Integer
        'No DIR for folder variables
        If UBound(the_path_array) > 1 Then
            For i = 0 To UBound(the_path_array)
                'Skipping the case of double back slash
                If Trim(the_path_array(i)) <> Nothing Then
                    'Executing for every folder
                    ''' Caution in PARENTDEV case first folder after "\" should be skipped
                    ''' but Not in DEV case
                    newpath = newpath & the_path_array(i) & "\"
                End If
            Next i
        End If
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = newpath
        Operand_Stack.Push(newToken)
    End Sub


    ''' <summary>
    ''' Like Process_DEVDIR without the last folder: "C:\a\b\" gives "C:\a\".
    ''' </summary>
    Private Sub Process_PARENTDEVDIR()

        Dim the_path As String
        Dim the_path_array() As String
        Dim newpath As String
        Dim newToken As CFGToken
        the_path = Get_Path()


        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLinePARENTDEVDIR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        the_path = Utilities.NoFilenameFromPath(the_path) ' Leaves trailing "\" at end of path
        the_path_array = Split(the_path, "\")
        newpath = Nothing


        ' Ignoring first element
        ' If the array has MORE THAN TWO  elements then from element 1 on build PARENTDIR
        ' PARENTDEVDIR(:MyF:;Mycomputer\MYFolder\MyDir13\file.txt)
        '              MyComputer = ""
        '              MyFolder   = "MyF"
        '              MyDir13 = "MyDir13"
        '
        'No DIR for folder variables
        Dim i As Integer
        ' Folder is not an exemption here as for PARENTDIR function
        If UBound(the_path_array) > 1 Then
            'Second folder starts at position 1 as target
            'Equals UBound - 2 because newpath = PARENT Dir whereas Path is Original 
            For i = 0 To UBound(the_path_array) - 2
                'Executing for every folder
                'Skipping the case of double back slash
                If Trim(the_path_array(i)) <> Nothing Then
                    newpath = newpath & the_path_array(i) & "\"
                End If
            Next i
        End If
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = newpath
        Operand_Stack.Push(newToken)
    End Sub

    Private Sub Process_FILENAME()
        Dim the_path As String
        Dim newToken As CFGToken
        the_path = Get_Path()
        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLinePARENTDEVDIR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        the_path = Utilities.FilenameFromPath(the_path)
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = the_path
        Operand_Stack.Push(newToken)
    End Sub


    Private Sub Process_NOEXT()
        Dim the_path_without_ext As String
        Dim newToken As CFGToken
        the_path_without_ext = Get_Path()
        If the_path_without_ext = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineNOEXT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        the_path_without_ext = Utilities.NOExtFromPath(the_path_without_ext)
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = the_path_without_ext
        Operand_Stack.Push(newToken)
    End Sub

    Private Sub Process_BASENAME()
        Dim the_path As String
        Dim newToken As CFGToken
        the_path = Get_Path()
        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineBASENAME"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        the_path = Utilities.NOExtFromPath(Utilities.FilenameFromPath(the_path))
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = the_path
        Operand_Stack.Push(newToken)
    End Sub
    Private Sub Process_EXT()
        Dim the_path_ext_only As String
        Dim newToken As CFGToken
        the_path_ext_only = Get_Path()
        If the_path_ext_only = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineEXT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        the_path_ext_only = Utilities.ExtFromPath(the_path_ext_only)
        'Push result back onto the stack
        newToken = New CFGToken
        newToken.TokenType = CFGEnums.TT.ttString
        newToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        newToken.Value = the_path_ext_only
        Operand_Stack.Push(newToken)
    End Sub

    ''' <summary>
    ''' Keeps the part before the first ';', so "a;b;c" gives "a". Split on an empty or missing
    ''' string returns one empty element, so index 0 always exists.
    ''' </summary>
    Private Sub Process_FIRST()

        Dim theToken As CFGToken
        Dim the_path_array() As String
        Dim the_path As String

        the_path = Get_Path()

        If the_path = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineFIRST"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        the_path_array = Split(the_path, ";")

        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        theToken.Value = the_path_array(0)
        Operand_Stack.Push(theToken)

    End Sub

    ''' <summary>
    ''' The first value popped is the right operand. Two numbers are added and floored: "1.5" and
    ''' "2.7" give "4", while "-1.5" and "0" give "-2". If either value is not numeric, the two
    ''' texts are joined instead.
    ''' </summary>
    Private Sub Process_ADD()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken

        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        Dim Res As String
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHADD"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'operand1 = "1001.9" : operand2 = "1002.1" '-> Res = 2004
        'operand1 = "1001.9" : operand2 = "1002" '-> Res = 2003
        'Adding Int() to allow adding float numbers then returning the floor integer for result

        If IsNumeric(operand1) AndAlso IsNumeric(operand2) Then
            Res = Trim((Int(Val(operand1) + Val(operand2))).ToString)
        Else
            'Concentenate string as addiotion is not permited on string
            Res = operand1 & operand2 '--> MYRES
        End If
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)
    End Sub


    ''' <summary>
    ''' operand1 is the right operand, so the result is left minus right, floored. "10 - 3" gives
    ''' "7", and "2.5 - 5" gives "-3" because Int(-2.5) is -3.
    ''' </summary>
    Private Sub Process_SUBTRACT()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken

        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)


        Dim Res As String
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHSUBTRACT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithSubraction"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'Operand2-Operand1
        Res = Trim((Int(Val(operand2) - Val(operand1))).ToString)

        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)


    End Sub

    ''' <summary>
    ''' Floored product: "2.5" times "3" gives "7".
    ''' </summary>
    Private Sub Process_MULTIPLY()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        Dim Res As String
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHMULIPLY"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithMULTIPLY"), CurrentLine, Me)

            CurrentLine.HasErrors = True
            Exit Sub
        End If


        Res = Trim((Int(Val(operand2) * Val(operand1))).ToString)

        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    ''' <summary>
    ''' Both operands are floored with Int before dividing, and the quotient is floored again. "7 /
    ''' 2" gives "3" and "-7 / 2" gives "-4". The zero test uses the floored divisor, so "0.5"
    ''' counts as zero.
    ''' </summary>
    Private Sub Process_DIVIDE()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHDIVIDE"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithDIVIDE"), CurrentLine, Me)

            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'No float part for the operands
        If Int(Val(operand1)) <> 0 Then
            Res = Trim((Int(Int(Val(operand2)) / Int(Val(operand1)))).ToString)

        Else
            'No division by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrDivideByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    Private Sub Process_MODULUS()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHMODULUS"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithMODULUS"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'No modulo by 0
        'operand1 = "1001.3" : operand2 = "1002.4" '-> Res = 1
        'No float part for the operands
        If Val(operand1) <> 0 Then
            Res = Trim(Int(Val(operand2)) Mod Int(Val(operand1)).ToString)

        Else
            'No division by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrModulusByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    Private Sub Process_BITAND()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHAND"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithSubraction"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'operand1 = "2.0" : operand2 = "1.1" '-> Res = 0 
        'No Bitwise operators with floats - so first turn them into integers -> Res = 1 AND 2
        If Val(operand1) <> 0 Then
            Res = Trim(Int(Val(operand2)) And Int(Val(operand1)).ToString)

        Else
            'No modulo by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrModulusByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub


    Private Sub Process_BITOR()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHOR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithSubraction"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'No modulo by 0
        'operand1 = "2.0" : operand2 = "1.1" '-> Res = 3 
        'res = 1 OR 2
        If Val(operand1) <> 0 Then
            Res = Trim(Int(Val(operand2)) Or Int(Val(operand1)).ToString)

        Else
            'No division by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrModulusByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub


    Private Sub Process_BITXOR()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHXOR"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithSubraction"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'operand1 = "2.0" : operand2 = "1.1" '-> Res = 3 
        'res = 1 XOR 2
        If Val(operand1) <> 0 Then
            Res = Trim(Int(Val(operand2)) Xor Int(Val(operand1)).ToString)

        Else
            'No division by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrModulusByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    Private Sub Process_SHIFTLEFT()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, "Unable to process line (math) SHIFTLEFT ", CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithSubraction"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        If Val(operand1) <> 0 Then
            Res = Trim(Int(Val(operand2)) << Int(Val(operand1)).ToString)

        Else
            'No division by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrModulusByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    Private Sub Process_SHIFTRIGHT()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As String
        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)
        'Trig operation over active zone and pay attention to keep order of operand
        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineMATHSHIFTRIGHT"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            'Only numbers here
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrOperandTypeErrorWithSubraction"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        If Val(operand1) <> 0 Then
            Res = Trim(Int(Val(operand2)) >> Int(Val(operand1)).ToString)

        Else
            'No division by 0
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrModulusByZero"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttString
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    ''' <summary>
    ''' Two numbers compare by value, so "1.0" equals "1". Otherwise String.Compare is used, which
    ''' is case-sensitive: "Abc" and "abc" are unequal, and a warning notes that only case differs.
    ''' check_quotes is on, so an unquoted literal that is neither a number nor a variable name is
    ''' an error.
    ''' </summary>
    Private Sub Process_EQUALS()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As Boolean

        operand1 = Get_Value_From_String(True, True)
        operand2 = Get_Value_From_String(True, True)

        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineEqual"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        ' Null (" ; y") is valid - means variable state undefined e.g. CONCAT(x;;y) = xy or CONCAT(x;MISSED_VAR;y)=xy
        ' Working for the following operation --->    IF(EQUALS(WIX;;);DOADD;) 'operand1 = "" : operand2 = "" -> True
        ' But Not for the following ---->             IF(EQUAL(WIX; ; ;);DOADD;)
        'we encounter error on GET_VALUE_FROM_STRING

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then

            If String.Compare(operand1, operand2) = 0 Then
                Res = True
            Else
                ' Do the inputs actually match except for casing? Raise a warning
                Res = False
                If LCase(operand1) = LCase(operand2) Then
                    ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgComparisonFailedDueToCaseSensitivity") & operand1 & " == " & operand2, CurrentLine, Me)
                End If
            End If
        Else
            Res = (Val(operand1) = Val(operand2))
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub

    ''' <summary>
    ''' Same operand rules as Process_EQUALS without the case warning. Res starts False and becomes
    ''' True only when the values differ.
    ''' </summary>
    Private Sub Process_NOTEQUALS()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As Boolean

        operand1 = Get_Value_From_String(True, True)
        operand2 = Get_Value_From_String(True, True)

        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineNotEqual"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        If Not IsNumeric(operand1) OrElse Not IsNumeric(operand2) Then
            '( x != NULL ) -> add(x;NULL)
            If String.Compare(operand1, operand2) <> 0 Then
                Res = True
            End If
        Else
            Res = (Val(operand1) <> Val(operand2))
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub


    ''' <summary>
    ''' The left operand is the second value popped, so this tests left &gt; right: "5 &gt; 2" gives
    ''' True. Numbers compare by value; other text uses Visual Basic string comparison.
    ''' </summary>
    Private Sub Process_GT()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As Boolean

        operand1 = Get_Value_From_String(True, True)
        operand2 = Get_Value_From_String(True, True)

        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineGreaterThan"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If


        'operand1 = "1006.4" : operand2 = "1006.2" '-> Res = False 
        'Val() might not be needed for GT
        If IsNumeric(operand1) AndAlso IsNumeric(operand2) Then
            'Assum m:[Var1] = 2; m:[Cpmpar] = 1 '-> m:[Cpmpar] = 5>2 -> True
            Res = Val(operand2) > Val(operand1)
        Else
            'Assum m:[Var1] = 01; m:[Cpmpar] = 3 '-> m:[Cpmpar] = 3>01 -> True
            'However     m:[Var1] = 1; m:[Cpmpar] = 01 '-> m:[Cpmpar] = 01>1 -> False
            'We assume that we compares as float rather Then string
            Res = operand2 > operand1
        End If

        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub
    ''' <summary>
    ''' Tests left &gt;= right with the same rules as Process_GT.
    ''' </summary>
    Private Sub Process_GTE()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As Boolean

        operand1 = Get_Value_From_String(True, True)
        operand2 = Get_Value_From_String(True, True)

        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineGreaterThanEqual"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'operand1 = "1006.4" : operand2 = "1006.2" '-> Res = False 
        'Val() might not be needed for GTE
        If IsNumeric(operand1) AndAlso IsNumeric(operand2) Then
            'Assum m:[Var1] = 2; m:[Cpmpar] = 1 '-> m:[Cpmpar] = 5>2 -> True
            Res = Val(operand2) >= Val(operand1)
        Else
            Res = operand2 >= operand1
            'Assum m:[Var1] = 01; m:[Cpmpar] = 3 '-> m:[Cpmpar] = 3>01 -> True
            'However     m:[Var1] = 1; m:[Cpmpar] = 01 '-> m:[Cpmpar] = 01>1 -> False
            'We assume that we compares as float rather Then string
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)

    End Sub
    ''' <summary>
    ''' Tests left &lt; right; numbers compare by value.
    ''' </summary>
    Private Sub Process_LT()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As Boolean

        operand1 = Get_Value_From_String(True, False)
        operand2 = Get_Value_From_String(True, False)

        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineLessThan"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'operand1 = "1006.4" : operand2 = "1006.2" '-> Res = False 
        'Val() might not be needed for LT
        If IsNumeric(operand1) AndAlso IsNumeric(operand2) Then
            'Assum m:[Var1] = 2; m:[Cpmpar] = 1 '-> m:[Cpmpar] = 5<2 -> True
            Res = Val(operand2) < Val(operand1)
        Else
            Res = operand2 < operand1
            'Assum m:[Var1] = 01; m:[Cpmpar] = 3 '-> m:[Cpmpar] = 3<01 -> True
            'However     m:[Var1] = 1; m:[Cpmpar] = 01 '-> m:[Cpmpar] = 01<1 -> False
            'We assume that we compares as float rather Then string
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)
    End Sub

    ''' <summary>
    ''' Tests left &lt;= right with the same rules as Process_GT.
    ''' </summary>
    Private Sub Process_LTE()
        Dim operand1, operand2 As String
        Dim theToken As CFGToken
        Dim Res As Boolean

        operand1 = Get_Value_From_String(True, True)
        operand2 = Get_Value_From_String(True, True)

        If operand1 = "~error" OrElse operand2 = "~error" Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineLessThanEqual"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        'operand1 = "1006.4" : operand2 = "1006.2" '-> Res = False 
        'Val() might not be needed for LTE
        If IsNumeric(operand1) AndAlso IsNumeric(operand2) Then
            'Assum m:[Var1] = 2; m:[Cpmpar] = 1 '-> m:[Cpmpar] = 5<2 -> True
            Res = Val(operand2) <= Val(operand1)
        Else
            Res = operand2 <= operand1
            'Assum m:[Var1] = 01; m:[Cpmpar] = 3 '-> m:[Cpmpar] = 3<01 -> True
            'However     m:[Var1] = 1; m:[Cpmpar] = 01 '-> m:[Cpmpar] = 01<1 -> False
            'We assume that we compares as float rather Then string
        End If
        'Push result back onto the stack
        theToken = New CFGToken
        theToken.TokenType = CFGEnums.TT.ttBoolean
        theToken.Value = Res
        theToken.TokenGroup = CFGEnums.TokenGroup.tgOperand
        Operand_Stack.Push(theToken)
    End Sub


    ''' <summary>
    ''' A ttLevelNo on top gives the level for the included files and sets hasLevelToInclude;
    ''' the operand under it is the name. For "*.cfg" or "\*.cfg" given with a level, one more
    ''' string operand, if there is one, is taken as the folder: "C:\inc" with "*.cfg" gives
    ''' "C:\inc\*.cfg". Each matched file is fully processed through ParentWorkspace.Process_File
    ''' before the next one, and before this file's next line.
    ''' </summary>
    Private Sub Process_INCLUDE()

        Dim listOfFiles As ArrayList
        Dim foundFiles As IO.FileInfo()
        Dim foundFile As IO.FileInfo
        Dim hasLevelToInclude As Boolean
        Dim levelToInclude As Integer
        Dim varLevelToken As CFGToken
        Dim path_nofile As String
        Dim token As CFGToken
        Dim filename As String
        Dim filename_only As String

        listOfFiles = New ArrayList

        'Determines if the Include statement has a $(__INCLUDE; file.cfg; 4) where 4 = levelToInclude, pops it and sets the level
        If Operand_Stack.Count > 0 Then
            If Operand_Stack.Peek.TokenType = CFGEnums.TT.ttLevelNo Then
                hasLevelToInclude = True
                varLevelToken = CType(Operand_Stack.Pop(), CFGToken)
                levelToInclude = CInt(Val(varLevelToken.Value))
            End If
        End If

        'Getting the path 
        If Operand_Stack.Count < 1 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineINCLUDE"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        token = CType(Operand_Stack.Pop(), CFGToken)

        If (token.TokenType <> CFGEnums.TT.ttString AndAlso token.TokenType <> CFGEnums.TT.ttStringWithParenthesis AndAlso token.TokenType <> CFGEnums.TT.ttStringWithQuotes) Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_MsgUnableToProcessLineINCLUDEBraces"), CurrentLine, Me)
            CurrentLine.HasErrors = True
            Exit Sub
        End If

        filename = token.Value

        'EG Include_Level(filename.cfg) -> filename_only = "" filename = filename.cfg
        'EG *.cfg                       -> filename_only = "" filename = *.cfg

        'EG Include_Level(folder\filename.cfg) -> filename_only = folder filename = filename.cfg
        'EG Include_LEvel(folder\*.cfg) -> filename_only = folder filename = *.cfg

        'So this here is how I handle the current directory: 
        'replace "filename" command with "\filename" if the current level is set and folder is the same as current folder
        'check If files exists


        path_nofile = Utilities.NoFilenameFromPath(filename)
        filename_only = Utilities.FilenameFromPath(filename)


        If filename = "*.cfg" AndAlso path_nofile = "" AndAlso hasLevelToInclude <> False Then
            If Operand_Stack.Count > 0 Then
                If Operand_Stack.Peek.TokenType <> CFGEnums.TT.ttLevelNo Then
                    token = CType(Operand_Stack.Pop(), CFGToken)
                    filename = token.Value & "\" & filename
                    filename = Replace(filename, "\\", "\")
                    path_nofile = Utilities.NoFilenameFromPath(filename)
                    filename_only = Utilities.FilenameFromPath(filename)
                End If
            End If
        ElseIf filename = "\*.cfg" AndAlso path_nofile = "\" Then
            If hasLevelToInclude Then
                'Found a level. Now check Operand stack for Path.
                If Operand_Stack.Count > 0 Then
                    If Operand_Stack.Peek.TokenType <> CFGEnums.TT.ttLevelNo Then
                        token = CType(Operand_Stack.Pop(), CFGToken)
                        filename = token.Value & filename
                        filename = Replace(filename, "\\", "\")
                        path_nofile = Utilities.NoFilenameFromPath(filename)
                        filename_only = Utilities.FilenameFromPath(filename)

                    End If
                End If
            End If
        End If

        ' A bare name is looked up in this file's folder. A leading "\\" is put back after doubled
        ' backslashes are collapsed, so a folder part of "\\srv\cfg" gives "\\srv\cfg\" rather
        ' than "\srv\cfg\".
        If LCase(filename) = LCase(filename_only) Then
            'Handle case where relative path = 'Filename.ext' # WITHOUT leading '\'
            path_nofile = Utilities.NoFilenameFromPath(FilePath) & "\"
            If path_nofile.Length > 2 Then
                If Mid(path_nofile, 1, 2) = "\\" Then
                    path_nofile = "\" & Replace(path_nofile, "\\", "\")
                Else
                    path_nofile = Replace(path_nofile, "\\", "\")
                End If
            End If
        End If

        filename = path_nofile & filename_only

        'If here. Completed above processing. Check to see if file or directory actually exists
        Try
            ' Dir returns an empty string when nothing matches, wildcards included, and throws on
            ' a malformed path. Either way the include ends with an event and the line is not
            ' flagged.
            If Dir(filename) = Nothing Then
                'If no file exists at this path, log warning
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgWarning, Utilities.GetResourceString("TXT_MsgNoFilesToINCLUDE"), CurrentLine, Me)
                Exit Sub
            End If
        Catch
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrCannotResolvePathInclude") & filename, CurrentLine, Me)
            Exit Sub
        End Try

        'If here, processing the path done, processing the filenames
        If InStr(filename_only, "*") > 0 Then
            Dim includeFolder As IO.DirectoryInfo
            includeFolder = New IO.DirectoryInfo(path_nofile)
            ' GetFiles does not guarantee any order, so wildcard includes may run in a different
            ' order on different systems. A three-letter extension in the pattern, as in "*.cfg",
            ' also matches longer extensions such as ".cfgx".
            foundFiles = includeFolder.GetFiles(filename_only)
            For Each foundFile In foundFiles
                listOfFiles.Add(path_nofile & foundFile.Name)
            Next
        Else
            listOfFiles.Add(filename)
        End If

        'Process files in list of files
        For Each includedFile As String In listOfFiles
            If ParentWorkspace.AbortProcessing Then
                Exit Sub
            End If

            ' With a level, each file is processed at levelToInclude; otherwise -999 is passed in
            ' place of a level.
            If hasLevelToInclude Then
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgInclude, Name & Utilities.GetResourceString("TXT_MsgIsIncluding") & Utilities.FilenameFromPath(includedFile) & Utilities.GetResourceString("TXT_MsgWithLevel") & levelToInclude, CurrentLine, Me)
                'Call Workspace to process the file passing the current level to process
                ParentWorkspace.Process_File(includedFile, Me, levelToInclude)
            Else
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgInclude, Name & Utilities.GetResourceString("TXT_MsgIsIncluding") & Utilities.FilenameFromPath(includedFile), CurrentLine, Me)
                'Call Workspace to process the file without the current level
                ParentWorkspace.Process_File(includedFile, Me, -999)
            End If
        Next

    End Sub

#End Region

#Region "Operand Processing"



    ''' <summary>
    ''' Restores the wrapper text of parenthesised, quoted and braced strings and makes the token a
    ''' plain ttString in place. Any other type flags the line, but the token is left as it was.
    ''' </summary>
    Private Sub Convert_Token_To_String(ByRef token As CFGToken)
        With token
            If token.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
                token.Value = "(" & token.Value & ")"
                token.TokenType = CFGEnums.TT.ttString
            End If
            If token.TokenType = CFGEnums.TT.ttStringWithQuotes Then
                token.Value = Chr(34) & token.Value & Chr(34)
                token.TokenType = CFGEnums.TT.ttString
            End If
            If token.TokenType = CFGEnums.TT.ttStringWithBrackets Then
                token.Value = "{" & token.Value & "}"
                token.TokenType = CFGEnums.TT.ttString
            End If
            If token.TokenType <> CFGEnums.TT.ttString Then
                'ERROR 'Might want to make all the above conditions #ttString already but be careful about the rest of the code that checks for instance for #ttStringwithBrackets type. Btw it would be much cleaner
                ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrInvalidValueInImpliedAppend"), CurrentLine, Me)
                CurrentLine.HasErrors = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same wrapping as Convert_Token_To_String, without changing the token or reporting errors.
    ''' </summary>
    Private Function String_From_Token(ByRef token As CFGToken) As String
        With token
            If token.TokenType = CFGEnums.TT.ttStringWithParenthesis Then
                Return "(" & token.Value & ")"
            ElseIf token.TokenType = CFGEnums.TT.ttStringWithQuotes Then
                Return Chr(34) & token.Value & Chr(34)
            ElseIf token.TokenType = CFGEnums.TT.ttStringWithBrackets Then
                Return "{" & token.Value & "}"
            Else
                Return token.Value
            End If
        End With

    End Function

    ''' <summary>
    ''' Pops one operand and returns its text, or "~error" for an empty stack or a non-string token;
    ''' callers test for that exact text. Quoted text loses every double quote, not only the outer
    ''' ones. With check_varname, a plain or parenthesised token whose OriginalType is not
    ''' ttVarValue and whose trimmed text names a workspace variable returns the expanded value and
    ''' is registered as a parent. With check_quotes, a plain literal that is not numeric is
    ''' reported as missing quotes.
    ''' </summary>
    Private Function Get_Value_From_String(Optional ByVal check_varname As Boolean = False, Optional ByVal check_quotes As Boolean = False) As String
        If Operand_Stack.Count < 1 Then
            Return "~error"
        End If
        With CType(Operand_Stack.Pop(), CFGToken)
            If .TokenType <> CFGEnums.TT.ttString AndAlso .TokenType <> CFGEnums.TT.ttStringWithParenthesis AndAlso .TokenType <> CFGEnums.TT.ttStringWithQuotes AndAlso .TokenType <> CFGEnums.TT.ttStringWithBrackets Then
                Return "~error"
            End If
            If .TokenType = CFGEnums.TT.ttStringWithQuotes Then
                Return Replace(.Value, Chr(34), vbNullString)
            End If

            Dim var As CFGVariable

            'Currently, in GET_VALUE_FROM_STRING sub-function is set to ttStringWithParenthesis:
            '                Example: $(CONCAT;3;a;:so;me_unde;fined_vam;_) è $(_)
            ' => So even thought they are not defined (so it must give a null value and then den _=_ because according to PCP8Ref some variables might be not defined so va and its string concat will be NULL)
            '   ! BUT IT SOMETIME RETURNS a :so and not "" or null... To be checked

            If check_varname Then
                'Because actally if value of word f, stringIf(f,word A , word B) function  is same as the varname inside signle . It is also 
                'Removing leading and trailing white spaces for the variable name
                If .TokenType = CFGEnums.TT.ttString OrElse .TokenType = CFGEnums.TT.ttStringWithParenthesis Then
                    If .OriginalType <> CFGEnums.TT.ttVarValue Then
                        'Indicating that the last bit of the token is not the old form of a varvalue (REMINDER= we are resolving process)
                        var = ParentWorkspace.Get_Variable(Trim(.Value))
                        If Not var Is Nothing Then
                            'IF var exists
                            If Not ParentList.Contains(var.Name) Then
                                'Parent list is a collection used to check duplicata variables and doesn't allow duplicates
                                ParentList.Add(var.Name, var.Name)
                            End If
                            Return var.Expand(CurrentLevel)
                        End If
                    End If
                End If
            End If

            'Resolves the string in the case the value of a string in CONCAT function has a quoted at the begining but not at the end or vice-versa
            If check_quotes Then
                If .OriginalType = CFGEnums.TT.ttString Then
                    If Not IsNumeric(.Value) Then
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_ErrMissingQuotesAroundText"), CurrentLine, Me)
                        'Warning Need to reset value of string
                        Return "~error"
                    End If
                End If
            End If


            If .TokenType = CFGEnums.TT.ttString Then
                Return .Value
            ElseIf .TokenType = CFGEnums.TT.ttStringWithParenthesis OrElse .TokenType = CFGEnums.TT.ttStringWithBrackets Then
                var = ParentWorkspace.Get_Variable(Trim(.Value))
                If Not var Is Nothing Then
                    'Insuring that all variables contained in Imbrecated string @(Bi@(A)) gets to be loggued as parent
                    If Not ParentList.Contains(var.Name) Then
                        'Parent list is a collection used to check duplicata variables and doesn't allow duplicates
                        ParentList.Add(var.Name, var.Name)
                    End If
                    'If parent is entered above then can be expanded below
                    Return var.Expand(CurrentLevel)
                    'Expending here to account for nested variable string values
                    'Example: $(CONCAT;3;a;:var@(;);_) => This processing of var@(;) wasn't done
                Else
                    ' An unknown parenthesised or braced name returns Nothing rather than
                    ' "~error", so callers do not treat it as an error.
                    Return Nothing
                End If
            End If
            Return "~error"
        End With
    End Function

    ''' <summary>
    ''' True outside any if structure or inside the branch being taken. Both Process_Line and
    ''' ExpandVariableReferences gate on it, and they must agree.
    ''' </summary>
    Private Function ProcessNextLine() As Boolean
        If IfStack.Count = 0 OrElse IfStack.Peek() = IfStackStates.TrueState Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Changes the stack only when the top is TrueState: the top becomes FalseState so the rest of
    ''' the structure is skipped, and False is returned. In StartState it returns True and in
    ''' FalseState it returns False, reading only. With no if open it returns True, so that
    ''' Process_ELIF reports the elif.
    ''' </summary>
    Private Function Process_Next_ELIF() As Boolean
        'Checking the State of the stack if = true then we can process the elif line
        'Otherwise the if structure not processed
        If IfStack.Count = 0 Then
            Return True
        ElseIf IfStack.Peek() = IfStackStates.TrueState Then
            'If the top level if was already set to True, then subsequent levels can not be True
            'Switch from TRUE to False
            IfStack.Pop()
            IfStack.Push(IfStackStates.FalseState)
            Return False
        Else
            'Thereby, 
            If IfStack.Peek() = IfStackStates.StartState Then
                '---------------------------------------------------
                'if we are two { 
                '                 if    true
                '                 Elif  T         -> else processed
                '                 Elif  undef     -> else processed
                '                 Else            -> wrong processed        
                '------------------------------------------------------
                'Undefined/(internal defined) Var/level pas defined var
                'If the state is startstate, i.e. we have not yet encountered True
                'Then process this line and transition to True if need be
                Return True
            Else
                'If the state is False, then we have seen a True state earlier in this if structure
                '---------------------------------------------------
                'if we are two { 
                '                 if    true          
                '                 Elif  F         -> else not processed as already processed T on the first elif
                '                 Elif  undef     -> else processed 
                '------------------------------------------------------
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Pops one operand and returns the path it stands for. Quoted text is used as written. A
    ''' plain, parenthesised or braced token is always taken as a variable name. A defined variable
    ''' gives its expanded value. A variable that exists but is undefined falls back to an
    ''' environment variable of the same name, or else logs an error and gives Nothing. A name with
    ''' no workspace variable gives Nothing without an event, so a literal path has to be quoted.
    ''' "~error" means there was no operand or its type was wrong.
    ''' </summary>
    Private Function Get_Path() As String

        If Operand_Stack.Count < 1 Then
            Return "~error"
        End If
        With CType(Operand_Stack.Pop(), CFGToken)
            If .TokenType = CFGEnums.TT.ttStringWithQuotes Then
                Return .GetValue(False)
            ElseIf .TokenType <> CFGEnums.TT.ttString AndAlso .TokenType <> CFGEnums.TT.ttStringWithParenthesis AndAlso .TokenType <> CFGEnums.TT.ttStringWithBrackets Then
                Return "~error"
            Else
                'Register parents variables (already existing) where preprocess happens
                'Return value instead
                'Step1: Find variables if exists
                Dim var As CFGVariable = ParentWorkspace.Get_Variable(.Value)
                If .TokenType = CFGEnums.TT.ttStringWithBrackets Then
                    ' A braced token counts as a variable reference, which turns off the
                    ' hard-coded path warning for this line.
                    CurrentVarRefUsed = True
                End If
                If Not var Is Nothing Then
                    'Register variables as Parents
                    If Not ParentList.Contains(var.Name) Then
                        ParentList.Add(var.Name, var.Name)
                    End If
                    'Keep parent list as should not be impacted by DIR code to keep computing current file duration as fast as possible

                    'Step 2: Expand variable Value For working With Name Wether variable name  is defined from windows env or in config file
                    If var.IsDefined = True Then
                        Return var.Expand(CurrentLevel)
                    ElseIf System.Environment.GetEnvironmentVariable(.Value) <> Nothing Then
                        'Indicating that a variable wasn't defined previous (MsBuild Environment Var are allowed at higher tiers/tasks but not in cfg files)
                        'Expand with environment variable if exists
                        Return System.Environment.GetEnvironmentVariable(.Value)
                    Else
                        'Get error Wrong variable definition
                        'but might Not be critical as should always be defined in entirely preproceed files like bom'd and in cfg _ExportSet should be avoided
                        'So either cfgd folder defined files for cfg or bom'd in bom case
                        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgError, Utilities.GetResourceString("TXT_ErrUndefinedVariablesShouldNotBeUsedInThisContext"), CurrentLine, Me, , .Value)
                        Return Nothing
                    End If
                Else
                    Return Nothing
                End If
            End If
        End With

    End Function

#End Region

#Region "Processing IF structure"

    ''' <summary>
    ''' Checks nesting before any line is evaluated, looking only at each line's first token. The
    ''' stack holds 0 after an if, 1 after an else and 2 after an elif. An else or elif may not
    ''' follow an else, and every if needs an endif. The first problem is logged as critical and the
    ''' check stops there, so later problems only show once that one is fixed.
    ''' </summary>
    Public Function Verify_IF_Structure() As Boolean

        Dim nestingStack As Stack
        Dim aLine As CFGLine

        'nestingStack used to mark start and end of if structures
        'Character 0 - IF
        'Character 1 - ELSE
        'Character 2 - ELIF

        nestingStack = New Stack

        'Check if each if, else, elif and endif component is valid
        For Each aLine In Lines
            'Parsing through one line at a time in workspace
            With aLine
                If .Tokens.Count > 0 Then

                    If .Tokens.Item(0).TokenType = CFGEnums.TT.ttIF Then
                        nestingStack.Push(0)
                    ElseIf .Tokens.Item(0).TokenType = CFGEnums.TT.ttELSE Then
                        If nestingStack.Count = 0 Then
                            'Else token found without a matching IF
                            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidIfElseStructureElseWithoutIf"), aLine, Me)
                            Return False
                        ElseIf nestingStack.Peek = 1 Then
                            'Else token found after another Else -> Invalid structure
                            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidIfElseStructureTooManyElse"), aLine, Me)
                            Return False
                        Else
                            nestingStack.Pop()
                            nestingStack.Push(1)
                        End If
                    ElseIf .Tokens.Item(0).TokenType = CFGEnums.TT.ttELIF Then
                        If nestingStack.Count = 0 Then
                            'ELIF statement found without an IF below -> Invalid structure
                            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidIfElseStructureElifWithoutAnIf"), aLine, Me)
                            Return False
                        ElseIf nestingStack.Peek = 1 Then
                            'An ELIF statement found within an ELSE (ELIF should be before) ->Invalid structure
                            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidIfElseStructureElifWithinElse"), aLine, Me)
                            Return False
                        Else
                            nestingStack.Pop()
                            nestingStack.Push(2)
                        End If
                    ElseIf .Tokens.Item(0).TokenType = CFGEnums.TT.ttENDIF Then
                        If nestingStack.Count = 0 Then
                            'An ENDIF statement found without an IF ENDIF statement to close -> Invalid structure
                            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidIfElseStructureEndifWithoutIf"), aLine, Me)
                            Return False
                        Else
                            nestingStack.Pop()
                        End If
                    End If
                End If
            End With
        Next

        'End of lines reached in workspace
        'If stack has more than zero component then there are more IFs than ENDIFs -> Invalid structure
        If nestingStack.Count > 0 Then
            ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_MsgInvalidIfElseStructureMissingEndif"), Nothing, Me)
            Return False
        End If
        Return True

    End Function
#End Region

#Region "Frees Memory"
    ''' <summary>
    ''' Afterwards each line keeps its text and flags but has no tokens. This runs only when
    ''' processing finished without an abort.
    ''' </summary>
    Public Sub ClearTokens()
        Dim l As CFGLine

        For Each l In Lines
            l.Tokens.Clear()
        Next

    End Sub
#End Region

#Region "Reporting"

    ''' <summary>
    ''' Linear scan that returns the first line with that file line number, or Nothing when there is
    ''' none.
    ''' </summary>
    Public Function Get_Line(ByVal lineno As Integer) As CFGLine
        Dim l As CFGLine
        For Each l In Lines
            If l.LineNumber = lineno Then
                Return l
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Turns the token into a ttBoolean in place. It is True only for a workspace variable that is
    ''' defined and whose Value is not "0". Environment variables are not consulted here, unlike in
    ''' Process_DEFINED.
    ''' </summary>
    Private Sub IsStringWithParenthesisDefined(ByRef token As CFGToken)

        'Local function used for both process_and section and process_if section

        Dim varExists As Boolean
        Dim the_variable As CFGVariable
        Dim the_varname As String

        the_varname = token.Value

        the_variable = ParentWorkspace.Get_Variable(token.Value)
        varExists = Not (the_variable Is Nothing)

        'INFO: Bug when __IS_SET(a)=x => Int(a)=x => IF_DEFINED($(__IS_SET(a));11;22) -> $(_IF_DEFINED) exists hence returns 11 but should return 22
        'So hence by convention we will consider empty variables (where value = 0) as not defined as it is in the PCP handling

        token.TokenType = CFGEnums.TT.ttBoolean
        If varExists AndAlso the_variable.IsDefined AndAlso the_variable.Value <> "0" Then
            token.Value = "True"
        Else
            token.Value = "False"
        End If

        ParentWorkspace.AddEvent(CFGEnums.CFGEventType.cfgMessage, String.Format(Utilities.GetResourceString("TXT_MsgCheckingIfVariableExists"), the_varname) & token.Value, CurrentLine, Me, the_variable, Name)

    End Sub

#End Region

End Class
