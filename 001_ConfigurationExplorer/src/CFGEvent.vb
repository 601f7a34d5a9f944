''' <summary>
''' One step of processing, as the workspace records it. UID is its key in CFGEvents and its
''' position there. VarValue and VarExpansion keep the variable's value as it stood then.
''' </summary>
<Serializable()>
Public Class CFGEvent
    Public UID As Integer
    Public EType As CFGEnums.CFGEventType
    Public Description As String
    Public ParentLine As CFGLine
    Public ParentFile As CFGFile
    Public Variable As CFGVariable
    ''' <summary>
    ''' The file's level when the event was added; -999 when no file was being processed.
    ''' </summary>
    Public Level As Integer
    Public VarValue As String
    Public VarExpansion As String
End Class
