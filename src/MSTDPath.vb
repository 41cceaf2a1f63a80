''' <summary>
''' A path through the stages: the modules taken in order and all their items.
''' </summary>
Public Class MSTDPath
    Public pathName As String
    Public itemList As New List(Of Item)
    Public moduleList As New List(Of TestModule)
    Public numStages As Integer

    Public Sub New(ByVal pathName As String)
        Me.pathName = pathName
    End Sub
End Class
