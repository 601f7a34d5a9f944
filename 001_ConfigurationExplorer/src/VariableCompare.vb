''' <summary>
''' The compare window: the workspaces registered as Compare1 and Compare2 side by side, one row
''' for each variable in either, with its value and expansion on each side and how they differ.
''' </summary>
Public Class VariableCompare
    Inherits Form

    Private ReadOnly Grid As New DataGridView

    Public Sub New()
        Dim wrk1 As CFGWorkspace = Nothing
        Dim wrk2 As CFGWorkspace = Nothing
        GetWorkspace(wrk1, CFGEnums.WorkspaceType.Compare1)
        GetWorkspace(wrk2, CFGEnums.WorkspaceType.Compare2)
        Text = "Compare: 1 = " & wrk1.Description & "   2 = " & wrk2.Description
        Size = New Size(960, 560)

        Grid.Dock = DockStyle.Fill
        Grid.ReadOnly = True
        Grid.AllowUserToAddRows = False
        Grid.AllowUserToDeleteRows = False
        Grid.RowHeadersVisible = False
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Grid.DataSource = CompareTable(wrk1, wrk2)
        Controls.Add(Grid)
    End Sub

    ''' <summary>
    ''' One row per variable name in either workspace (names ignore case, as in the workspace),
    ''' sorted by name. Status: Same when value and expansion agree, else Different; Only in 1 or
    ''' Only in 2 when the other side has no such variable.
    ''' </summary>
    Public Shared Function CompareTable(ByVal wrk1 As CFGWorkspace, ByVal wrk2 As CFGWorkspace) As DataTable
        Dim table As New DataTable("Compare")
        For Each column As String In New String() {"Variable", "Value 1", "Expansion 1", "Value 2", "Expansion 2", "Status"}
            table.Columns.Add(column, GetType(String))
        Next
        For Each v As CFGVariable In wrk1.Variables
            Dim other As CFGVariable = wrk2.Get_Variable(v.Name)
            If other Is Nothing Then
                table.Rows.Add(v.Name, v.Value, v.FinalExpansion, Nothing, Nothing, "Only in 1")
            Else
                Dim e1 As String = v.FinalExpansion
                Dim e2 As String = other.FinalExpansion
                Dim same As Boolean = v.Value = other.Value AndAlso e1 = e2
                table.Rows.Add(v.Name, v.Value, e1, other.Value, e2, If(same, "Same", "Different"))
            End If
        Next
        For Each v As CFGVariable In wrk2.Variables
            If wrk1.Get_Variable(v.Name) Is Nothing Then table.Rows.Add(v.Name, Nothing, Nothing, v.Value, v.FinalExpansion, "Only in 2")
        Next
        table.DefaultView.Sort = "Variable"
        Return table
    End Function

    Private Sub VariableCompare_Load(sender As Object, e As EventArgs) Handles Me.Load
        InterfaceControler.AddForm(Me)
    End Sub

    Private Sub VariableCompare_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InterfaceControler.RemoveForm(Me)
    End Sub
End Class
