' Ranks an array of Single values by sorting a copy alongside the original positions, then mapping
' each position to its sorted place; the button handler starts MainRun.
Imports Microsoft.VisualBasic
Imports System.Web.UI.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports ZedGraph

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0-based ranks in input order, and equal values keep their input order because only a
    ''' strict greater-than swaps. Example: {3, 1, 2} sorts to indexes {1, 2, 0}, which gives ranks
    ''' {2, 0, 1}.
    ''' </summary>
    Public Function GetRank(ByVal inputArr() As Single)
        Dim targetIndexes(UBound(inputArr)) As Integer
        Dim targetArr(UBound(inputArr)) As Single
        For i = 0 To UBound(targetArr)
            targetIndexes(i) = i
            targetArr(i) = inputArr(i)
        Next

        Dim length As Integer
        Dim K As Long
        Dim M As Long
        Dim P As Long
        Dim S As Long
        Dim Temp1 As Single, temp2 As Single

        length = UBound(targetArr)
        K = LBound(targetArr)
        S = length
        ' This is a bubble sort in which S holds the last swap position, and the next pass stops
        ' before it. A pass with S = 0 ends the loop.
        Do
            P = S - 1
            S = 0
            For M = K To P
                Temp1 = targetArr(M)
                temp2 = targetIndexes(M)
                If Temp1 > targetArr(M + 1) Then
                    targetArr(M) = targetArr(M + 1)
                    targetIndexes(M) = targetIndexes(M + 1)
                    targetArr(M + 1) = Temp1
                    targetIndexes(M + 1) = temp2
                    S = M
                End If
            Next M
        Loop Until S = 0

        Dim targetRank(UBound(targetArr)) As Integer
        Dim ii As Integer
        For ii = 0 To UBound(targetArr)
            ' Inverts the permutation, so original index targetIndexes(ii) receives sorted
            ' position ii.
            targetRank(targetIndexes(ii)) = ii
        Next
        Return targetRank
    End Function
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Call MainRun()
    End Sub
End Class
