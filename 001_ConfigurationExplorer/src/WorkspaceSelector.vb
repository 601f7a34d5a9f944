''' <summary>
''' SKELETON (to be written): fills the application, user and project boxes of the selectors.
''' </summary>
Public Class WorkspaceSelector
    Public InputVertical As CFGEnums.Vertical

    Public Sub New()
    End Sub

    Public Sub New(ByRef vert As CFGEnums.Vertical)
        InputVertical = vert
    End Sub

    Public Sub InitializeCombos(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox)
    End Sub

    Public Sub FillVerticalsCombo(ByVal app As ComboBox)
    End Sub

    Public Sub VerticalSelected(ByVal name As String, ByVal path As String, ByVal user As ComboBox, ByVal connect As CheckBox, ByVal local As Boolean, ByVal oob As Boolean)
    End Sub

    Public Sub VerticalSelected2(ByVal app As ComboBox, ByVal user As ComboBox, ByVal connect As CheckBox, ByVal local As Boolean, ByVal oob As Boolean)
    End Sub

    Public Sub UserSelected(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox, ByVal local As Boolean, ByVal oob As Boolean, ByVal connect As Boolean, ByVal okButton As Button)
    End Sub

    Public Sub ProjectSelected(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox, ByVal local As Boolean, ByVal oob As Boolean, ByVal connect As Boolean)
    End Sub
End Class
