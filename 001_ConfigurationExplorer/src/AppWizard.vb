''' <summary>
''' SKELETON (to be written): the Application Manager.
''' </summary>
Public Class AppWizard
    Inherits Form
End Class
