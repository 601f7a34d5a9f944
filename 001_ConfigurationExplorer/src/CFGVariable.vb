''' <summary>
''' A configuration variable: its value at each level (0 to 4), the current value, its state and
''' the names of the variables its definitions read (its parents).
''' </summary>
<Serializable()>
Public Class CFGVariable
    Public Name As String
    Public Level As Integer
    ''' <summary>
    ''' The value last assigned, at whatever level.
    ''' </summary>
    Public Value As String
    Public Values(4) As String
    Public IsDefined As Boolean
    Public IsLocked As Boolean
    Public NeedsSpecialExpansion As Boolean
    Public ParentWorkspace As CFGWorkspace
    'Names of the variables read by this variable's definitions, keyed by name.
    Private ParentNames As Collection
    'Set while Expand runs, so a variable that refers to itself expands once.
    <NonSerialized()> Private Expanding As Boolean

    Public Sub New(ByRef wrk As CFGWorkspace)
        ParentWorkspace = wrk
        ParentNames = New Collection
    End Sub

    ''' <summary>
    ''' The value in effect at that level: the one set at that level or, failing that, at the
    ''' nearest level below it.
    ''' </summary>
    Public Function GetValue(ByVal lvl As Integer) As String
        For k As Integer = Math.Min(Math.Max(lvl, 0), 4) To 0 Step -1
            If Values(k) IsNot Nothing Then Return Values(k)
        Next
        Return Nothing
    End Function

    Public Sub SetValue(ByVal newValue As String, ByVal lvl As Integer)
        Values(Math.Min(Math.Max(lvl, 0), 4)) = newValue
        Value = newValue
    End Sub

    Public Sub Undefine()
        IsDefined = False
        Value = Nothing
        For k As Integer = 0 To 4
            Values(k) = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Adds the names in list to the parents; replace first forgets the earlier ones.
    ''' </summary>
    Public Sub AppendParents(ByVal list As Collection, ByVal replace As Boolean)
        If replace Then ParentNames = New Collection
        For Each n As String In list
            If Not ParentNames.Contains(n) AndAlso LCase(n) <> LCase(Name) Then ParentNames.Add(n, n)
        Next
    End Sub

    ''' <summary>
    ''' The value with its references and functions resolved as at that level.
    ''' </summary>
    Public Function Expand(ByVal lvl As Integer) As String
        If Expanding Then Return Value
        Expanding = True
        Try
            Dim e As New CFGExpansion
            e.Expand(Value, ParentWorkspace, lvl)
            Return e.Expansion
        Finally
            Expanding = False
        End Try
    End Function

    Public ReadOnly Property FinalExpansion() As String
        Get
            Return Expand(4)
        End Get
    End Property

    ''' <summary>
    ''' Every variable this one reads, directly (generation 1) or through others.
    ''' </summary>
    Public Function GetParents() As Collection
        Return Relatives(True)
    End Function

    ''' <summary>
    ''' Every variable that reads this one, directly (generation 1) or through others.
    ''' </summary>
    Public Function GetChildren() As Collection
        Return Relatives(False)
    End Function

    'Breadth first, so each relative comes once, at its nearest generation; path is the chain from
    'this variable to it.
    Private Function Relatives(ByVal parents As Boolean) As Collection
        Dim result As New Collection
        If ParentWorkspace Is Nothing Then Return result
        Dim current As New List(Of SubVariable)
        current.Add(New SubVariable(Me, 0, Name))
        Dim generation As Integer = 0
        While current.Count > 0
            generation += 1
            Dim nextGen As New List(Of SubVariable)
            For Each sv As SubVariable In current
                For Each v As CFGVariable In sv.variable.Neighbours(parents)
                    If LCase(v.Name) <> LCase(Name) AndAlso Not result.Contains(v.Name) Then
                        Dim found As New SubVariable(v, generation, sv.path & If(parents, " <- ", " -> ") & v.Name)
                        result.Add(found, v.Name)
                        nextGen.Add(found)
                    End If
                Next
            Next
            current = nextGen
        End While
        Return result
    End Function

    Private Function Neighbours(ByVal parents As Boolean) As List(Of CFGVariable)
        Dim list As New List(Of CFGVariable)
        If parents Then
            For Each n As String In ParentNames
                Dim v As CFGVariable = ParentWorkspace.Get_Variable(n)
                If v IsNot Nothing Then list.Add(v)
            Next
        Else
            For Each v As CFGVariable In ParentWorkspace.Variables
                If v.ParentNames.Contains(Name) Then list.Add(v)
            Next
        End If
        Return list
    End Function
End Class

''' <summary>
''' A relative of a variable as GetParents and GetChildren list it.
''' </summary>
<Serializable()>
Public Class SubVariable
    Public variable As CFGVariable
    Public Generation As Integer
    Public path As String

    Public Sub New(ByVal v As CFGVariable, ByVal gen As Integer, ByVal chain As String)
        variable = v
        Generation = gen
        path = chain
    End Sub
End Class
