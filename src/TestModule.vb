''' <summary>
''' A module of a multistage test: its number, its items and the stage it was put in. The
''' selection criteria of SelectModule rank a stage's modules by the compute functions.
''' </summary>
Public Class TestModule
    Public moduleIndex As Integer
    Public itemList As New List(Of Item)
    Public stageNumber As Integer

    Public Sub New(ByVal name As String)
        moduleIndex = CInt(name)
    End Sub

    Public ReadOnly Property Mean_a As Double
        Get
            Return itemList.Average(Function(it) CDbl(it.a))
        End Get
    End Property

    Public ReadOnly Property SD_a As Double
        Get
            Return SD(itemList.Select(Function(it) CDbl(it.a)).ToList)
        End Get
    End Property

    Public ReadOnly Property Mean_b As Double
        Get
            Return itemList.Average(Function(it) CDbl(it.b))
        End Get
    End Property

    Public ReadOnly Property SD_b As Double
        Get
            Return SD(itemList.Select(Function(it) CDbl(it.b)).ToList)
        End Get
    End Property

    Public ReadOnly Property Mean_delta As Double
        Get
            Return itemList.Average(Function(it) it.delta)
        End Get
    End Property

    Public ReadOnly Property SD_delta As Double
        Get
            Return SD(itemList.Select(Function(it) it.delta).ToList)
        End Get
    End Property

    ''' <summary>
    ''' Sample SD (n - 1), 0 with fewer than two values, as in form1's item summary.
    ''' </summary>
    Private Function SD(ByVal values As List(Of Double)) As Double
        If values.Count < 2 Then Return 0
        Dim mean As Double = values.Average
        Return Math.Sqrt(values.Sum(Function(v) (v - mean) ^ 2) / (values.Count - 1))
    End Function

    ''' <summary>
    ''' Sum of the 3PL item information of the module's items at theta, from form1's a, b and c
    ''' arrays (indexed by item id) and each item's D.
    ''' </summary>
    Public Function computeSumOfModuleInformation(ByVal m As TestModule, ByVal theta As Single, ByVal targetTIFIntervals As Integer, ByVal targetTIFLowerBound As Single, ByVal targetTIFUpperBound As Single, ByVal a(,) As Single, ByVal b(,) As Single, ByVal c(,) As Single, ByVal targetTIFs(,) As Single) As Double
        Dim info As Double = 0
        For Each it In m.itemList
            Dim q As Double = 1 / (1 + Math.Exp(-it.D * a(it.id, 1) * (theta - b(it.id, 1))))
            Dim p As Double = c(it.id, 1) + (1 - c(it.id, 1)) * q
            info += it.D ^ 2 * a(it.id, 1) ^ 2 * p * (1 - p) * (q / p) ^ 2
        Next
        Return info
    End Function

    ''' <summary>
    ''' Min DD: mean squared distance between the D-score theta and the items' deltas.
    ''' </summary>
    Public Function computeModuleMSE(ByVal m As TestModule, ByVal theta As Single, ByVal targetTIFIntervals As Integer, ByVal targetTIFLowerBound As Single, ByVal targetTIFUpperBound As Single, ByVal a(,) As Single, ByVal b(,) As Single, ByVal c(,) As Single, ByVal targetTIFs(,) As Single) As Double
        Return m.itemList.Average(Function(it) (it.delta - theta) ^ 2)
    End Function

    ''' <summary>
    ''' Min D-b: mean absolute distance between the D-score theta and the items' b on the D-scale.
    ''' </summary>
    Public Function computeModuleError(ByVal m As TestModule, ByVal theta As Single, ByVal targetTIFIntervals As Integer, ByVal targetTIFLowerBound As Single, ByVal targetTIFUpperBound As Single, ByVal a(,) As Single, ByVal b(,) As Single, ByVal c(,) As Single, ByVal targetTIFs(,) As Single) As Double
        Return m.itemList.Average(Function(it) Math.Abs(b(it.id, 1) - theta))
    End Function
End Class
