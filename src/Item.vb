''' <summary>
''' One item of the bank. id is the item's number (1 to m), which also indexes form1's a, b and c
''' arrays; module files name items by that number. Responses are drawn with Rnd(), so a run
''' seeded by MainRun repeats exactly.
''' </summary>
Public Class Item
    Public id As Integer
    Public model As String
    Public D As Single
    Public a, b, c As Single
    Public delta As Double
    Public exposure As Integer

    ''' <summary>
    ''' status is "1" for an item of the operational bank and "" for a DIF/drift copy; delta starts
    ''' at the -99 placeholder until the reader sets it; note is free text.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal content As Integer, ByVal model As String, ByVal D As Single, ByVal a As Single, ByVal b As Single, ByVal c As Single, ByVal status As String, ByVal delta As Double, ByVal note As String)
        Me.id = id
        Me.model = model
        Me.D = D
        Me.a = a
        Me.b = b
        Me.c = c
        Me.delta = delta
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return CStr(id)
        End Get
    End Property

    ''' <summary>
    ''' Probability of the score category (1 correct, 0 incorrect) at theta under the item's model:
    ''' the rational function model on the 0..1 D-scale for DRFM3 items, the logistic 1PLM, 2PLM
    ''' or 3PLM otherwise.
    ''' </summary>
    Public Function SCRF(ByVal theta As Double, ByVal category As Integer) As Double
        Dim p As Double
        If model.ToUpper = "DRFM3" Then
            p = ProbRational(theta)
        Else
            p = ProbLogistic(theta)
        End If
        If category = 1 Then Return p
        Return 1 - p
    End Function

    Public Function GenerateResp(ByVal theta As Double) As Integer
        If Rnd() < ProbLogistic(theta) Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' The D-scoring response: theta lies on the 0..1 D-scale and the rational function model
    ''' gives the probability.
    ''' </summary>
    Public Function GenerateRespDeltaCorrected(ByVal theta As Double) As Integer
        If Rnd() < ProbRational(theta) Then Return 1
        Return 0
    End Function

    Private Function ProbLogistic(ByVal theta As Double) As Double
        Return c + (1 - c) / (1 + Math.Exp(-D * a * (theta - b)))
    End Function

    ''' <summary>
    ''' P = c + (1 - c) / (1 + (b(1 - theta) / (theta(1 - b)))^a): 0.5 above c at theta = b, c at
    ''' theta 0 and 1 at theta 1. Theta is kept within the 0..1 scale.
    ''' </summary>
    Private Function ProbRational(ByVal theta As Double) As Double
        theta = Math.Min(1, Math.Max(0, theta))
        Return c + (1 - c) / (1 + Math.Pow(b * (1 - theta) / (theta * (1 - b)), a))
    End Function
End Class
