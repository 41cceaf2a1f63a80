''' <summary>
''' The tests call the form's MLE, MAP, EAP and MLEF estimators by name on one item set built by
''' hand over a five-item bank. They check that estimates rise with the number-right score and that
''' a standard normal prior pulls the all-correct estimate inward.
''' </summary>
Public Class EstimationTests
    Private Shared Function Estimate(ByVal f As form1, ByVal method As String, ByVal responses As Integer()) As Double
        ' Row 0 of itemSet holds the item numbers 1..k and row 1 the 0/1 responses, both under
        ' middle index 1.
        Dim itemSet(1, 1, responses.Length) As Integer
        For k = 1 To responses.Length
            itemSet(0, 1, k) = k
            itemSet(1, 1, k) = responses(k - 1)
        Next
        Return CDbl(Invoke(f, method, itemSet, 1, responses.Length, 0.0F))
    End Function

    <Fact>
    Sub EstimatesRiseWithTheScoreAndPriorsShrinkThem()
        WithForm(
            Sub(f)
                Invoke(f, "ReadInItem", TempFile("estimate.wgix", Bank(5)))
                f.pMean = 0 : f.pSD = 1
                For Each method In {"MLE", "MAP", "EAP", "MLEF"}
                    Dim low = Estimate(f, method, {1, 1, 0, 0, 0})
                    Dim high = Estimate(f, method, {1, 1, 1, 1, 0})
                    Assert.InRange(low, -2.5, 0.5)
                    Assert.InRange(high, low + 0.5, 3)
                Next
                Dim allRight = {1, 1, 1, 1, 1}
                Assert.True(Estimate(f, "MAP", allRight) < Estimate(f, "MLE", allRight))
                Assert.InRange(Estimate(f, "EAP", allRight), 0.5, 4)
                ' The quadrature grid spans four SDs on each side of any prior mean.
                f.pMean = 2
                Assert.InRange(Estimate(f, "EAP", allRight), 2, 6)
            End Sub)
    End Sub
End Class
