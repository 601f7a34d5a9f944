''' <summary>
''' The applications registered in the Application Manager, kept in My.Settings.Applications, one
''' per line: name, folder and CONNECT flag separated by '|'.
''' </summary>
Public Class CESettings

    Public Shared Function GetVerts() As List(Of CFGEnums.Vertical)
        Dim list As New List(Of CFGEnums.Vertical)
        Dim text As String = My.Settings.Applications
        If text = Nothing Then Return list
        For Each row As String In text.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim fields As String() = row.Split("|"c)
            If fields.Length < 2 Then Continue For
            Dim v As New CFGEnums.Vertical
            v.Name = fields(0)
            v.ExePath = fields(1)
            v.CONNECT = fields.Length > 2 AndAlso fields(2) = "1"
            list.Add(v)
        Next
        Return list
    End Function

    Public Shared Sub SaveVerts(ByVal list As List(Of CFGEnums.Vertical))
        Dim sb As New System.Text.StringBuilder
        For Each v As CFGEnums.Vertical In list
            sb.Append(v.Name & "|" & v.ExePath & "|" & If(v.CONNECT, "1", "0") & vbLf)
        Next
        My.Settings.Applications = sb.ToString()
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The registered application of that name (and folder, where two share the name); a
    ''' Vertical with no Name when there is none.
    ''' </summary>
    Public Shared Function GetVert(ByVal name As String, ByVal path As String) As CFGEnums.Vertical
        Dim byName As New CFGEnums.Vertical
        For Each v As CFGEnums.Vertical In GetVerts()
            If String.Compare(v.Name, name, True) = 0 Then
                If path = Nothing OrElse v.ExePath = path Then Return v
                If byName.Name = Nothing Then byName = v
            End If
        Next
        Return byName
    End Function
End Class
