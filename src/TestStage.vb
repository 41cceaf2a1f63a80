''' <summary>
''' A stage of a multistage test and its modules. A module added to moduleList takes the stage's
''' number as its stageNumber.
''' </summary>
Public Class TestStage
    Public StageIndex As Integer
    Public moduleList As StageModules

    Public Sub New(ByVal name As String)
        StageIndex = CInt(name)
        moduleList = New StageModules(Me)
    End Sub

    Public Class StageModules
        Inherits List(Of TestModule)
        Private ReadOnly stage As TestStage

        Public Sub New(ByVal stage As TestStage)
            Me.stage = stage
        End Sub

        ''' <summary>
        ''' UpdateModules adds Nothing for a module name that the module lines do not hold.
        ''' </summary>
        Public Shadows Sub Add(ByVal aModule As TestModule)
            If aModule IsNot Nothing Then aModule.stageNumber = stage.StageIndex
            MyBase.Add(aModule)
        End Sub
    End Class
End Class
