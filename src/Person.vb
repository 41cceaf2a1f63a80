''' <summary>
''' One examinee: true thetas, the estimates of a run with their SEEs, and the D-score.
''' </summary>
Public Class Person
    Public theta As New List(Of Double)
    Public thetaEst As New List(Of Double)
    Public thetaEstSEE As New List(Of Double)
    Public dScore As Double
    Public NOfAdministeredItems As Integer

    ''' <summary>
    ''' The id is the examinee's number; group is free text that the callers leave empty.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal group As String)
    End Sub

    ''' <summary>
    ''' Expected D-score at dScore over the items: the delta-weighted mean of the probabilities of
    ''' a correct response, as Dscoring weighs observed responses.
    ''' </summary>
    Public Function Exp_Dscore(ByVal items As List(Of Item)) As Double
        Dim sumOfDelta As Double = 0
        Dim expected As Double = 0
        For Each anItem In items
            expected += anItem.delta * anItem.SCRF(dScore, 1)
            sumOfDelta += anItem.delta
        Next
        Return expected / sumOfDelta
    End Function
End Class
