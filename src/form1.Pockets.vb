' Five routines decide whether item position j joins the pocket of row i, which is the set of
' earlier positions k with IP(i, k) = 1. Each routine ranks items by the value b(admin(0, i, k),
' 1) and takes the pocket size from TextBox11. Every routine reads only positions 1 to j-1. Except
' for Pocket2s, which rebuilds the pocket from scratch, the calls for a row must therefore run in
' increasing j so that earlier decisions carry forward. IP_turnover(i) rises on each add or swap,
' and IP_review(i) counts pocket entries scanned or direct admissions.
Imports System.Web.UI.DataVisualization.Charting
Imports Microsoft.Win32


Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the IP_min highest-valued items. The first IP_min positions enter unconditionally, and
    ''' after that a new item replaces the lowest-valued pocket item only if it beats it.
    ''' </summary>
    Private Sub DetermineItemsForPocket1(admin, ByRef IP, ByVal i, ByVal j, ByVal trueTheta, ByRef IP_turnover)
        ' The textbox text is converted implicitly to Integer, so non-numeric text throws here.
        Dim IP_min As Integer = TextBox11.Text
        Dim sthetainfo(1) As Single
        ' Index 1 holds the running minimum and index 0 its position. The high starting value
        ' guarantees that the first pocket item scanned becomes the minimum.
        sthetainfo(1) = 99999


        If j <= IP_min Then
            IP(i, j) = 1
            IP_turnover(i) += 1
        Else
            ' For example, with pocket values 0.2, -0.5 and 1.0, the scan settles on the -0.5
            ' entry. A new item of 0.3 then evicts it, because -0.5 < 0.3.
            For k As Integer = 1 To j - 1 Step 1
                If (IP(i, k) = 1 And b(admin(0, i, k), 1) < sthetainfo(1)) Then
                    sthetainfo(0) = k
                    sthetainfo(1) = b(admin(0, i, k), 1)

                End If
            Next k
            ' A swap clears one flag and sets another, so the pocket size stays at IP_min.
            If (sthetainfo(1) < b(admin(0, i, j), 1)) Then
                IP(i, sthetainfo(0)) = 0
                IP(i, j) = 1
                IP_turnover(i) += 1
            End If
        End If


    End Sub
    ''' <summary>
    ''' Grows the pocket only with items whose value exceeds trueTheta + 0.5. Once it holds IP_min
    ''' items, such an item replaces the lowest-valued entry.
    ''' </summary>
    Private Sub DetermineItemsForPocket2(admin, ByRef IP, ByVal i, ByVal j, ByVal trueTheta, ByRef IP_turnover, ByRef IP_review)

        Dim IP_min As Integer = TextBox11.Text
        Dim sthetainfo(1) As Single
        sthetainfo(1) = 99999

        Dim nItemsinPocket As Integer
        nItemsinPocket = 0
        ' The pocket is counted from the flags instead of from j, because items may have been
        ' skipped.
        For n As Integer = 1 To j - 1 Step 1
            nItemsinPocket = nItemsinPocket + IP(i, n)

        Next n

        If nItemsinPocket = IP_min Then
            If (b(admin(0, i, j), 1) > trueTheta + 0.5) Then
                For k As Integer = 1 To j - 1 Step 1
                    If (IP(i, k) = 1) Then
                        ' Every flagged item looked at during the scan counts as one review.
                        IP_review(i) += 1
                        If (b(admin(0, i, k), 1) < sthetainfo(1)) Then
                            sthetainfo(0) = k
                            sthetainfo(1) = b(admin(0, i, k), 1)
                        End If
                    End If

                Next k


                If (sthetainfo(1) < b(admin(0, i, j), 1)) Then
                    IP(i, sthetainfo(0)) = 0
                    IP(i, j) = 1
                    IP_turnover(i) += 1
                End If

            End If
        Else

            ' While the pocket is not full, a qualifying item is added directly and counts as one
            ' review.
            If b(admin(0, i, j), 1) > trueTheta + 0.5 Then
                IP_review(i) += 1
                IP(i, j) = 1
                IP_turnover(i) += 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' A randomized form of Pocket2. An item 0.5 to 1 above trueTheta is considered with
    ''' probability rpos1 (0.5), and one more than 1 above with probability rpos2 (0.7). Items at or
    ''' below trueTheta + 0.5 get probability 0 and are never taken.
    ''' </summary>
    Private Sub DetermineItemsForPocket4(admin, ByRef IP, ByVal i, ByVal j, ByVal trueTheta, ByRef IP_turnover, ByRef IP_review)
        Dim IP_min As Integer = TextBox11.Text
        Dim rpos1 As Single = 0.5
        Dim rpos2 As Single = 0.7
        Dim rpos3 As Single = 1
        Dim sthetainfo(1) As Single
        sthetainfo(1) = 99999

        Dim nItemsinPocket As Integer
        nItemsinPocket = 0
        For n As Integer = 1 To j - 1 Step 1
            nItemsinPocket = nItemsinPocket + IP(i, n)

        Next n
        If nItemsinPocket = IP_min Then
            Dim thisItemsinQueue As Single = 0
            Dim rnum As Single = Rnd()
            Dim onqueue As Boolean = False
            Dim toInactive As Boolean = False
            If (b(admin(0, i, j), 1) > trueTheta + 0.5 And b(admin(0, i, j), 1) <= 1 + trueTheta) Then thisItemsinQueue = rpos1
            If b(admin(0, i, j), 1) > trueTheta + 1 Then thisItemsinQueue = rpos2
            If (rnum < thisItemsinQueue) Then
                onqueue = True
            End If
            rnum = Rnd()
            ' Rnd returns values below 1, so with rpos3 at 1 this second draw always passes and
            ' toInactive simply equals onqueue.
            If (onqueue And rnum <= rpos3) Then
                toInactive = True
            End If
            If toInactive Then
                For k As Integer = 1 To j - 1 Step 1
                    If (IP(i, k) = 1) Then
                        IP_review(i) += 1
                        'y-FSS
                        Dim newtheta As Single
                        newtheta = b(admin(0, i, k), 1) - sthetainfo(1)
                        Dim accpt As Single = 0
                        ' The first flagged item faces the sentinel, which makes newtheta huge.
                        ' Only this case keeps accpt at 1, because the third test excludes the
                        ' sentinel, so that item is always accepted as the starting minimum.
                        If sthetainfo(1) = 99999 Then
                            accpt = 1
                        End If
                        If Math.Abs(newtheta) < 0.5 Then
                            accpt = rpos1
                        End If
                        If Math.Abs(newtheta) >= 0.5 And sthetainfo(1) <> 99999 Then
                            accpt = rpos2
                        End If
                        Dim onqueuenew As Boolean = False
                        rnum = Rnd()
                        If (rnum <= accpt) Then
                            onqueuenew = True
                        End If

                        ' A later item replaces the current minimum only if it is lower and wins
                        ' its own draw. An item within 0.5 of the current minimum is kept with
                        ' probability 0.5, and a farther one with 0.7.
                        If (b(admin(0, i, k), 1) < sthetainfo(1) And onqueuenew) Then
                            sthetainfo(0) = k
                            sthetainfo(1) = b(admin(0, i, k), 1)
                        End If

                    End If

                Next k
                '(x-FSS)
                Dim newitemtheta As Single
                ' The new item's swap draw uses the same bands, measured against the chosen
                ' minimum rather than against trueTheta.
                newitemtheta = b(admin(0, i, j), 1) - sthetainfo(1)
                Dim accpt2 As Single = 0
                If Math.Abs(newitemtheta) < 0.5 Then
                    accpt2 = rpos1
                End If
                If Math.Abs(newitemtheta) >= 0.5 Then
                    accpt2 = rpos2
                End If
                Dim onqueue2 As Boolean = False
                rnum = Rnd()
                If (rnum <= accpt2) Then
                    onqueue2 = True
                End If

                If (sthetainfo(1) < b(admin(0, i, j), 1) And onqueue2) Then
                    IP(i, sthetainfo(0)) = 0
                    IP(i, j) = 1
                    IP_turnover(i) += 1
                End If
            End If
        Else
            Dim thisItemsinQueue2 As Single = 0
            Dim rnum2 As Single = Rnd()
            Dim onqueue3 As Boolean = False
            If (b(admin(0, i, j), 1) > trueTheta + 0.5 And b(admin(0, i, j), 1) <= 1 + trueTheta) Then thisItemsinQueue2 = rpos1
            If (b(admin(0, i, j), 1) > trueTheta + 1) Then thisItemsinQueue2 = rpos2
            If rnum2 < thisItemsinQueue2 Then onqueue3 = True
            If onqueue3 Then

                IP_review(i) += 1
                IP(i, j) = 1
                IP_turnover(i) += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the pocket as a sliding window of the most recent positions, then applies Pocket2's
    ''' full-pocket replacement rule.
    ''' </summary>
    Private Sub DetermineItemsForPocket2s(admin, ByRef IP, ByVal i, ByVal j, ByVal trueTheta, ByRef IP_turnover, ByRef IP_review)

        Dim IP_min As Integer = TextBox11.Text
        Dim sthetainfo(1) As Single
        sthetainfo(1) = 99999
        ' The boundary position max(1, j - IP_min) is cleared here and then set again by the next
        ' loop, so it stays in. For j = 10 and IP_min = 3, positions 1 to 6 end at 0 and positions
        ' 7 to 9 at 1. For j = 1, position 1 is cleared and the second loop does not run.
        For k As Integer = 1 To Math.Max(1, j - IP_min) Step 1
            IP(i, k) = 0
        Next k
        For k As Integer = Math.Max(1, j - IP_min) To j - 1 Step 1
            IP(i, k) = 1
        Next k

        If (b(admin(0, i, j), 1) > trueTheta + 0.5) Then
            For k As Integer = 1 To j - 1 Step 1
                If (IP(i, k) = 1) Then
                    IP_review(i) += 1
                    If (b(admin(0, i, k), 1) < sthetainfo(1)) Then
                        sthetainfo(0) = k
                        sthetainfo(1) = b(admin(0, i, k), 1)

                    End If
                End If

            Next k
            If (sthetainfo(1) < b(admin(0, i, j), 1)) Then
                IP(i, sthetainfo(0)) = 0
                IP(i, j) = 1
                IP_turnover(i) += 1
            End If
        End If


    End Sub
    ''' <summary>
    ''' Mirror of Pocket1 that keeps the lowest values. It evicts the highest-valued pocket item
    ''' when the new item is lower.
    ''' </summary>
    Private Sub DetermineItemsForPocket3(admin, ByRef IP, ByVal i, ByVal j, ByVal trueTheta, ByRef IP_turnover)

        Dim IP_min As Integer = TextBox11.Text
        Dim sthetainfo(1) As Single
        ' The negative sentinel lets the first scanned pocket item become the running maximum.
        sthetainfo(1) = -99999


        If j <= IP_min Then
            IP(i, j) = 1
            IP_turnover(i) += 1
        Else
            For k As Integer = 1 To j - 1 Step 1
                If (IP(i, k) = 1 And b(admin(0, i, k), 1) > sthetainfo(1)) Then
                    sthetainfo(0) = k
                    sthetainfo(1) = b(admin(0, i, k), 1)

                End If
            Next k
            If (sthetainfo(1) > b(admin(0, i, j), 1)) Then
                IP(i, sthetainfo(0)) = 0
                IP(i, j) = 1
                IP_turnover(i) += 1
            End If
        End If


    End Sub

End Class
