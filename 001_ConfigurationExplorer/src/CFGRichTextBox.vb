''' <summary>
''' SKELETON (to be written): the source code box of the dossier.
''' </summary>
Public Class CFGRichTextBox
    Inherits RichTextBox

    Public Sub ColorAllLines()
    End Sub
End Class
