''' <summary>
''' The types the engine and the forms share: token types and groups, event types, the kinds of
''' workspace the program keeps, the applications it knows and the rows of the variable database.
''' </summary>
Public Class CFGEnums

    ''' <summary>
    ''' Token types. ttNone is what a token made by an evaluator (not by the tokenizer) keeps as its
    ''' OriginalType.
    ''' </summary>
    Public Enum TT
        ttNone = 0
        'Operands
        ttVarName
        ttString
        ttStringWithQuotes
        ttStringWithParenthesis
        ttStringWithBrackets
        ttVarValue
        ttVarValueCurrent
        ttBoolean
        ttArgCount
        ttLevelNo
        'Assignments
        ttEQUATE
        ttGREATERTHAN
        ttLESSTHAN
        ttCOLON
        ttAPPEND
        ttImpliedAppend
        'Directives
        ttIF
        ttELIF
        ttELSE
        ttENDIF
        ttINCLUDE
        ttLEVEL
        ttLOCK
        ttUNDEF
        ttERROR
        ttFEATURE
        'Functions
        ttFUNCOPEN
        ttFUNCCLOSE
        ttFUNCOPENabs
        ttFUNCCLOSEabs
        ttCONCAT
        ttBUILD
        ttDEV
        ttDEVDIR
        ttDIR
        ttPARENTDIR
        ttPARENTDEVDIR
        ttFILENAME
        ttBASENAME
        ttNOEXT
        ttEXT
        ttFIRST
        ttEXISTS
        ttDEFINED
        'Condition operators
        ttAND
        ttOR
        ttNOT
        ttEQUALS
        ttNOTEQUALS
        ttGT
        ttGTE
        ttLT
        ttLTE
        ttADD
        ttSUBTRACT
        ttMULTIPLY
        ttDIVIDE
        ttMODULUS
        ttBITAND
        ttBITOR
        ttBITXOR
        ttSHIFTLEFT
        ttSHIFTRIGHT
        'Grouping
        ttOPENPARENTHESIS
        ttCLOSEPARENTHESIS
        ttOPENBRACKET
        ttCLOSEBRACKET
    End Enum

    Public Enum TokenGroup
        tgNone = 0
        tgOperand
        tgOperator
    End Enum

    Public Enum CFGEventType
        cfgMessage = 0
        cfgWarning
        cfgError
        cfgCritical
        cfgAbort
        cfgInclude
        cfgFinishInclude
        cfgLevelChange
        cfgVarCreated
        cfgVardef
        cfgVarlocked
        cfgVarundef
    End Enum

    ''' <summary>
    ''' Current is the workspace processed from the main window; Compare1 and Compare2 are the two
    ''' sides of a comparison.
    ''' </summary>
    Public Enum WorkspaceType
        Current = 0
        Compare1
        Compare2
    End Enum

    ''' <summary>
    ''' An application as the Application Manager registers it, with the user (workspace) and
    ''' project (workset) chosen for it. ExePath is the application's folder.
    ''' </summary>
    <Serializable()>
    Public Structure Vertical
        Public Name As String
        Public User As String
        Public Project As String
        Public LOCAL As Boolean
        Public OOB As Boolean
        Public ExePath As String
        Public CONNECT As Boolean
    End Structure

    ''' <summary>
    ''' What the application combo boxes hold: they show the name and carry the folder.
    ''' </summary>
    Public Class ShortVertical
        Public Name As String
        Public ExePath As String

        Public Sub New(ByVal aName As String, ByVal aPath As String)
            Name = aName
            ExePath = aPath
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>
    ''' One row of variables.csv.
    ''' </summary>
    <Serializable()>
    Public Structure DBEntry
        Public Name As String
        Public LongDesc As String
        Public Category As String
        Public App As String
        Public Comment As String
    End Structure

End Class
