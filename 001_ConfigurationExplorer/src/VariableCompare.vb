''' <summary>
''' SKELETON (to be written): the compare window.
''' </summary>
Public Class VariableCompare
    Inherits Form
End Class
