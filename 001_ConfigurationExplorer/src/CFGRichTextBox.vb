''' <summary>
''' The source code box of the dossier. ColorAllLines colours the lines as
''' VariableDossier_old.BuildSourceCode writes them: "# path" file headers, "N: " line numbers,
''' "*N: " lines not processed, and the inline comment after the two tabs.
''' </summary>
Public Class CFGRichTextBox
    Inherits RichTextBox

    Public Sub ColorAllLines()
        Dim start, numlen, tabpos As Integer
        Dim txt As String

        For i = 0 To Lines.Length - 1
            txt = Lines(i)
            If txt = Nothing Then Continue For
            start = GetFirstCharIndexFromLine(i)
            If txt.StartsWith("# ") Then
                ColorPart(start, txt.Length, Color.DarkBlue, FontStyle.Bold)
            ElseIf txt.StartsWith("*") Then
                ColorPart(start, txt.Length, Color.Gray, FontStyle.Italic)
            Else
                numlen = txt.IndexOf(": ")
                If numlen > 0 Then ColorPart(start, numlen + 1, Color.Teal, FontStyle.Regular)
                tabpos = txt.IndexOf(vbTab & vbTab)
                If tabpos >= 0 AndAlso tabpos + 2 < txt.Length Then ColorPart(start + tabpos + 2, txt.Length - tabpos - 2, Color.Green, FontStyle.Regular)
            End If
        Next
        [Select](0, 0)
    End Sub

    'Mono drops the colours when the box's handle is made (the dossier's tab is first shown).
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        ColorAllLines()
    End Sub

    Private Sub ColorPart(ByVal start As Integer, ByVal length As Integer, ByVal colour As Color, ByVal style As FontStyle)
        [Select](start, length)
        SelectionColor = colour
        SelectionFont = New Font(Font, style)
    End Sub
End Class
