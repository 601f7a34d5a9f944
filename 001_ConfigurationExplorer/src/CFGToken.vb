''' <summary>
''' One token of a configuration line. OriginalType is the type the tokenizer gave it; the
''' evaluators change TokenType and Value as they resolve the token.
''' </summary>
<Serializable()>
Public Class CFGToken
    Private _type As CFGEnums.TT
    Private _group As CFGEnums.TokenGroup
    Private _value As String
    Private _pval As Integer
    Public OriginalType As CFGEnums.TT

    Public Property TokenType() As CFGEnums.TT
        Get
            Return _type
        End Get
        Set(ByVal v As CFGEnums.TT)
            _type = v
        End Set
    End Property

    Public Property TokenGroup() As CFGEnums.TokenGroup
        Get
            Return _group
        End Get
        Set(ByVal v As CFGEnums.TokenGroup)
            _group = v
        End Set
    End Property

    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal v As String)
            _value = v
        End Set
    End Property

    ''' <summary>
    ''' Precedence: a larger Pval binds tighter.
    ''' </summary>
    Public Property Pval() As Integer
        Get
            Return _pval
        End Get
        Set(ByVal v As Integer)
            _pval = v
        End Set
    End Property

    ''' <summary>
    ''' The value; with wrapped True, quoted, parenthesised and braced text gets its delimiters back.
    ''' </summary>
    Public Function GetValue(ByVal wrapped As Boolean) As String
        If wrapped Then
            Select Case _type
                Case CFGEnums.TT.ttStringWithQuotes
                    Return Chr(34) & _value & Chr(34)
                Case CFGEnums.TT.ttStringWithParenthesis
                    Return "(" & _value & ")"
                Case CFGEnums.TT.ttStringWithBrackets
                    Return "{" & _value & "}"
            End Select
        End If
        Return _value
    End Function
End Class
