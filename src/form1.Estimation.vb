' Simulates an adaptive test under the three-parameter logistic model. SelectItem scores every
' eligible item with the criterion chosen by itemSelectionMethod, ranks the items and applies the
' exposure rule chosen by exposureControlMethod to return the next item, and GenResp draws the
' examinee's 0/1 answer to that item. The estimators turn an examinee's record into an ability
' value in one of several ways: a quadrature posterior mean, a Newton search for the posterior
' mode, Fisher-scoring maximum likelihood with or without fence items, or a delta-weighted score.
' They get most inputs from form state rather than parameters: the a, b and c arrays indexed as
' (item, 1), D, the prior pMean and pSD, and the selection and exposure settings. Responses travel
' in itemSet, where itemSet(0, i, n) is the item at position n for examinee i and itemSet(1, i, n)
' is its 0/1 answer, and each estimator reads positions 1 to k.
Imports System.Math

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the item number (1 to m) for position j of examinee i's test, or -99999.
    ''' </summary>
    Private Function SelectItem(ByVal i As Integer, ByVal j As Integer, ByVal currentContent As Integer, ByVal theta As Single, ByVal itemAdministered(,) As Boolean, ByVal itemExp() As Integer, ByVal admin(,,) As Integer, ByVal examineeCount As Integer)

        Dim stratumLength As Integer
        ' Row 0 holds an item number and row 1 holds its score, in columns 1 to scoredItemCount.
        ' Column 0 is never written, so the numbering matches the 1-based item numbers, and m
        ' columns are enough because each item is scored at most once per call.
        Dim sortedItems(1, m) As Single
        Dim scoredItemCount As Integer

        Dim selected_item As Integer
        ' The -99999 sentinel is what goes back when nothing can be chosen, and the randomesque
        ' and cell-wise draws below keep looping while selected_item still holds it.
        selected_item = -99999

        ' Each branch scores the eligible items with its own criterion, and the shared code after
        ' End Select ranks them and picks one. Every branch applies the same filters. On content,
        ' any item passes when contentBalancingMethod is 1, and otherwise only items whose cont
        ' value equals currentContent. Items already given to examinee i are skipped, and so are
        ' retired items.
        Select Case itemSelectionMethod

            Case 1

                ' Method 1 scores each item by its ComputeTIF value at the current theta,
                ' multiplied by the exposure factor.
                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        ' Retirement applies when CheckBox23 is ticked and retireCriterion is
                        ' nonzero. An item whose earlier usage plus its exposure count in this run
                        ' has reached the criterion is skipped. For example, a criterion of 50
                        ' with prevItemUsage 30 and itemExp 20 gives 50 <= 50, so the item is
                        ' passed over.
                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If

                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            ' Exposure method 5 scales the score by how far the item's observed
                            ' exposure rate sits below targetExp. For example, targetExp 0.2,
                            ' itemExp 10 and examineeCount 100 give a rate of 0.1 and a factor of
                            ' (0.2 - 0.1) / 0.2 = 0.5. An item used 25 times would give -0.25,
                            ' which is floored to 0.00001, so the item stays in the list with a
                            ' near-zero score.
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        ' The counter rises only for items that passed every filter, so it also
                        ' marks the next free column of sortedItems.
                        scoredItemCount = scoredItemCount + 1

                        ' Element 0 stays 0, and element 1 carries the single item number handed
                        ' to ComputeTIF.
                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        Dim pvalue As Single = ComputeTIF(itemObj, theta)

                        sortedItems(1, scoredItemCount) = pvalue * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

            Case 2

                ' For example, projectedLength 30 and nStrata 4 give a stratum length of 7.
                ' Position 8 then maps to stratum Ceiling(8 / 7) = 2, and position 29 would give
                ' 5, which is capped to the last stratum, 4.
                stratumLength = Math.Floor(projectedLength / nStrata)
                Dim targetStratum As Integer
                targetStratum = Ceiling(j / stratumLength)
                If targetStratum > nStrata Then targetStratum = nStrata

                For temp As Integer = 1 To m

                    ' Besides the shared filters, only items whose stratum value equals the target
                    ' stratum for this position take part.
                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False And stratum(temp) = targetStratum Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            ' Here the score is a distance, and after the reversal further down
                            ' the smallest score is taken first, so the factor is inverted. With
                            ' the numbers above, 0.5 becomes 1.00001 - 0.5 = 0.50001. An
                            ' over-exposed item floored to 0 gets 1.00001, the largest multiplier,
                            ' which pushes it away from the front.
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.0
                            exposureProb = 1.00001 - exposureProb
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        ' The score is the absolute gap between the item's b value and theta. For
                        ' example, b 0.3 at theta 0.5 scores 0.2.
                        Dim diffTheta As Single = Abs(b(temp, 1) - theta)

                        sortedItems(1, scoredItemCount) = diffTheta * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

            ' Method 3 uses the same distance criterion and inverted exposure factor as method 2,
            ' but over the whole pool with no stratum filter.
            Case 3

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.0
                            exposureProb = 1.00001 - exposureProb
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        Dim diffTheta As Single = Abs(b(temp, 1) - theta)

                        sortedItems(1, scoredItemCount) = diffTheta * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

            Case 4

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        ' Method 4 ignores theta. Each eligible item gets a uniform random score
                        ' from Rnd, still scaled by the exposure factor, so the ranking is a
                        ' random order.
                        Dim diffTheta As Single = Rnd()

                        sortedItems(1, scoredItemCount) = diffTheta * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

            Case 5

                Dim searchingLow As Single
                Dim searchingHigh As Single

                ' The window spans two current standard errors on each side of theta. currentSE is
                ' form state rather than a parameter, so the window follows whatever value it
                ' holds when SelectItem runs.
                searchingLow = theta - 2 * currentSE
                searchingHigh = theta + 2 * currentSE

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        Dim step_size As Single
                        ' Eleven evenly spaced points cover the window from end to end, and the
                        ' score is the mean of the item's ComputeTIF values at those points. For
                        ' example, theta 0 and currentSE 0.5 give a window from -1 to 1 with a
                        ' step of 0.2.
                        step_size = (searchingHigh - searchingLow) / 10
                        Dim tmp_sumPvalue As Single = 0.0
                        For tmp As Integer = 0 To 10
                            Dim tmp_theta As Single
                            tmp_theta = searchingLow + step_size * tmp
                            tmp_sumPvalue = tmp_sumPvalue + ComputeTIF(itemObj, tmp_theta)
                        Next

                        Dim pvalue As Single = tmp_sumPvalue / 11

                        sortedItems(1, scoredItemCount) = pvalue * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

            Case 6

                Dim searchingLow As Single
                Dim searchingHigh As Single

                ' The window is fixed at three units on each side of theta and split into 20 steps
                ' of 0.3.
                searchingLow = theta - 3
                searchingHigh = theta + 3

                Dim numPartition As Integer = 20
                Dim interval As Single = 6 / numPartition
                Dim LH2(numPartition) As Single
                Dim xss(numPartition) As Single

                'Compute Likelihood

                Dim tmp_point As Single
                ' Starting one interval below the low end makes the first point land exactly on
                ' searchingLow, so the 20 points run from theta - 3 to theta + 2.7.
                tmp_point = searchingLow - interval
                For ii As Integer = 1 To numPartition

                    tmp_point = tmp_point + interval

                    ' At the first position nothing has been answered, so every point gets weight
                    ' 1. Otherwise the weight is ComputeLH at that point for examinee i over the
                    ' first j - 1 positions in admin. The weights are built once, before the item
                    ' loop, because they do not depend on the item.
                    If j = 1 Then
                        LH2(ii) = 1.0
                    Else
                        LH2(ii) = ComputeLH(tmp_point, i, j - 1, admin)
                    End If


                Next

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        Dim tmp_sumPvalue As Single = 0.0

                        ' The same 20 points are walked again in the same order, so LH2(ii) lines
                        ' up with the point it was computed for.
                        tmp_point = searchingLow - interval
                        For ii As Integer = 1 To numPartition

                            tmp_point = tmp_point + interval

                            ' The score is the weighted sum of the item's ComputeTIF values at the
                            ' 20 points, so it is largest for items whose values are high where
                            ' the weights are high.
                            tmp_sumPvalue = tmp_sumPvalue + LH2(ii) * ComputeTIF(itemObj, tmp_point)

                        Next

                        sortedItems(1, scoredItemCount) = tmp_sumPvalue * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next


            Case 7

                Dim c_temp As Single

                ' The half-width of the window shrinks as the test goes on. For example, c_KLI 3
                ' at position 4 gives 3 / Sqrt(4) = 1.5.
                c_temp = c_KLI / Math.Sqrt(j)

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim step_size As Single
                        ' Eleven points run from theta - c_temp to theta + c_temp with a step of 2
                        ' * c_temp / 10, which is 0.3 in the example above.
                        step_size = (2 * c_temp) / 10
                        Dim tmp_sumPvalue As Single = 0.0
                        For tmp As Integer = 0 To 10
                            Dim tmp_theta As Single
                            tmp_theta = (theta - c_temp) + step_size * tmp

                            ' The score is the mean KL between the answer distribution at theta
                            ' and the one at each point. KL is computed directly from the item's
                            ' a, b and c values rather than through ComputeTIF.
                            tmp_sumPvalue = tmp_sumPvalue + KL(theta, tmp_theta, a(temp, 1), b(temp, 1), c(temp, 1))
                        Next

                        Dim pvalue As Single = tmp_sumPvalue / 11

                        sortedItems(1, scoredItemCount) = pvalue * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next


            Case 8

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If


                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        Dim tifCurrent As Single = ComputeTIF(itemObj, theta)
                        ' This is the closed-form point at which the three-parameter logistic
                        ' information of this item peaks. With c 0 the logarithm is ln 1 = 0, and
                        ' the point is just b.
                        Dim tifExaminee As Single = b(temp, 1) + 1 / (D * a(temp, 1)) * Math.Log((1 + (1 + 8 * c(temp, 1)) ^ 0.5) / 2)
                        ' The item's ComputeTIF value at that peak point serves below as a
                        ' normaliser.
                        Dim tifExaminee2 As Single = ComputeTIF(itemObj, tifExaminee)

                        ' L is lifted to j once the test runs past projectedLength, so at that
                        ' point the multiplier below settles at exactly 1.
                        Dim L As Integer = projectedLength
                        If projectedLength < j Then L = j

                        ' For example, L 20, j 5 and tifExaminee2 0.8 give (20 - 5 * 0.2) / (0.8 *
                        ' 20) = 19 / 16 = 1.1875 times the current ComputeTIF value. The
                        ' multiplier is 1 / tifExaminee2 when j is 0 and falls to 1 when j reaches
                        ' L.
                        Dim kli_temp As Single = tifCurrent * ((L - j * (1 - tifExaminee2)) / (tifExaminee2 * L))

                        sortedItems(1, scoredItemCount) = kli_temp * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

            Case 9

                'first, trim liklihood function

                Dim trim_se As Single

                ' currentSE is capped at 1 before the window is built, so a large error early in
                ' the test cannot widen it past theta ± 2. For example, currentSE 1.5 gives
                ' trim_se 1 and a window from theta - 2 to theta + 2 in steps of 0.4.
                If currentSE > 1.0 Then
                    trim_se = 1
                Else
                    trim_se = currentSE
                End If

                'second, search from -2 SE to +2 SE

                Dim searchingLow As Single
                Dim searchingHigh As Single

                searchingLow = theta - 2 * trim_se
                searchingHigh = theta + 2 * trim_se

                For temp As Integer = 1 To m

                    If (contentBalancingMethod = 1 Or cont(temp) = currentContent) And itemAdministered(i, temp) = False Then

                        If CheckBox23.Checked = True And retireCriterion <> 0 And retireCriterion <= prevItemUsage(temp) + itemExp(temp) Then

                            Continue For

                        End If

                        Dim exposureProb As Single = 1.0

                        If exposureControlMethod = 5 Then
                            exposureProb = (targetExp - itemExp(temp) / examineeCount) / targetExp
                            If exposureProb <= 0 Then exposureProb = 0.00001
                        End If

                        scoredItemCount = scoredItemCount + 1

                        Dim itemObj(1) As Integer
                        itemObj(1) = temp

                        Dim tifCurrent As Single = ComputeTIF(itemObj, theta)
                        Dim tifExaminee As Single = b(temp, 1) + 1 / (D * a(temp, 1)) * Math.Log((1 + (1 + 8 * c(temp, 1)) ^ 0.5) / 2)
                        Dim tifExaminee2 As Single = ComputeTIF(itemObj, tifExaminee)

                        Dim step_size As Single
                        step_size = (searchingHigh - searchingLow) / 10
                        Dim tmp_sumPvalueKL As Single = 0.0
                        Dim tmp_sumPvalueTIF As Single = 0.0
                        For tmp As Integer = 0 To 10
                            Dim tmp_theta As Single
                            tmp_theta = searchingLow + step_size * tmp

                            Dim pvalueTIF As Single = ComputeTIF(itemObj, tmp_theta)

                            tmp_sumPvalueTIF = tmp_sumPvalueTIF + pvalueTIF

                            ' Each point contributes its ComputeTIF value twice: once as it is,
                            ' and once divided by the value at the item's peak point.
                            Dim pvalueKL As Single = pvalueTIF / tifExaminee2

                            tmp_sumPvalueKL = tmp_sumPvalueKL + pvalueKL
                        Next

                        ' The score adds the two sums over the 11 points, without averaging them.
                        Dim pvalue As Single = tmp_sumPvalueKL + tmp_sumPvalueTIF

                        sortedItems(1, scoredItemCount) = pvalue * exposureProb
                        sortedItems(0, scoredItemCount) = temp

                    End If

                Next

        End Select

        ' No item survived the filters of the chosen branch, so the user is told and the -99999
        ' sentinel goes back. A caller that uses the result as an item number needs to test for
        ' this value first.
        If scoredItemCount = 0 Then

            MessageBox.Show("No Eligible Items Availble. Process Aborted")

            Return selected_item

        Else

            ' This trims the array to the filled columns so sortBestItems sees no empty trailing
            ' columns. Preserve can change only the last dimension, and that is the one being cut
            ' here.
            ReDim Preserve sortedItems(1, scoredItemCount)

            sortBestItems(sortedItems)

            ' Methods 2 and 3 score by distance rather than by a quantity to maximise, so their
            ' order from sortBestItems is reversed. Every exposure rule below then treats column 1
            ' as the first choice.
            If itemSelectionMethod = 2 Or itemSelectionMethod = 3 Then 'flip the order

                Dim tmptmpSortedItems(1, scoredItemCount) As Single
                ' The copy goes through a temporary array because swapping in place would
                ' overwrite columns not yet read. Column ii takes column scoredItemCount - ii + 1;
                ' with 4 items, column 1 gets column 4.
                For ii As Integer = 1 To scoredItemCount
                    tmptmpSortedItems(0, ii) = sortedItems(0, scoredItemCount - ii + 1)
                    tmptmpSortedItems(1, ii) = sortedItems(1, scoredItemCount - ii + 1)
                Next
                For ii As Integer = 1 To scoredItemCount
                    sortedItems(0, ii) = tmptmpSortedItems(0, ii)
                    sortedItems(1, ii) = tmptmpSortedItems(1, ii)
                Next

            End If

            Select Case exposureControlMethod

                Case 0, 5

                    ' There is no randomisation here: the first ranked item is taken. Under method
                    ' 5 the exposure control has already acted through the score factor.
                    selected_item = CInt(sortedItems(0, 1))

                Case 1 'randomization

                    Dim randVal As Single
                    ' Picks uniformly among the top numCandidates positions. Example:
                    ' numCandidates 5 and Rnd() 0.43 give 2.15, position 3. A draw of exactly 0 is
                    ' mapped to position 1. Fewer scored items narrow the draw to those.
                    randVal = Rnd() * Math.Min(numCandidates, scoredItemCount)
                    If randVal = 0 Then randVal = 1

                    Dim selectedPosition As Integer = Ceiling(randVal)

                    selected_item = CInt(sortedItems(0, selectedPosition))

                Case 2 'progressive

RT_2:
                    ' In the progressive pass, the code walks the ranked list from the top and
                    ' accepts each item with probability PAS of that item. If the whole list is
                    ' passed with no acceptance, the pass restarts from the top until an item is
                    ' taken. For example, PAS values of 0.3 and 0.6 for the first two items, with
                    ' draws of 0.5 and then 0.4, accept the second item.
                    If selected_item <= 0 Then

                        For temp As Integer = 1 To scoredItemCount

                            Dim randVal As Single
                            Dim temp_item As Integer
                            temp_item = CInt(sortedItems(0, temp))

                            randVal = Rnd()

                            If randVal <= PAS(temp_item) Then
                                selected_item = CInt(temp_item)
                                Exit For
                            End If

                        Next

                        GoTo RT_2

                    End If

                Case 3 ' randomesque

                    ' tmpCumP(t) is the chance that such a top-down pass stops at position t: PAS
                    ' of that item times 1 - PAS of every item ranked above it. For example, PAS
                    ' values of 0.5 and 0.4 give 0.5 for position 1 and 0.5 * 0.4 = 0.2 for
                    ' position 2, so sumP is 0.7.
                    Dim tmpCumP(scoredItemCount) As Single
                    Dim sumP As Single = 0.0

                    For temp As Integer = 1 To scoredItemCount

                        Dim tmpP As Single = 1.0

                        For tmp_2 As Integer = 1 To temp - 1

                            Dim selected_item_temp_in_tmp_2 As Integer
                            selected_item_temp_in_tmp_2 = CInt(sortedItems(0, tmp_2))

                            tmpP = CSng(tmpP * (1 - PAS(selected_item_temp_in_tmp_2)))

                        Next

                        Dim selected_item_temp As Integer
                        selected_item_temp = CInt(sortedItems(0, temp))

                        tmpCumP(temp) = tmpP * PAS(selected_item_temp)
                        sumP = sumP + tmpCumP(temp)

                    Next

' One draw on [0, sumP) is matched against the cumulative intervals, so each position wins in
' proportion to its tmpCumP. With the numbers above, a Rnd of 0.8 gives 0.56, which falls in
' position 2's interval from 0.5 to 0.7.
RT_1:
                    If selected_item = -99999 Then

                        Dim tmpRand As Single
                        tmpRand = Rnd() * sumP

                        ' sumP is reset and rebuilt as the running upper bound of each interval,
                        ' so after a full pass it returns to its earlier total.
                        sumP = 0.0

                        For tmp As Integer = 1 To scoredItemCount

                            sumP = sumP + tmpCumP(tmp)

                            If sumP - tmpCumP(tmp) <= tmpRand And sumP >= tmpRand Then

                                selected_item = CInt(sortedItems(0, tmp))

                                Exit For

                            End If

                        Next

                        GoTo RT_1

                    End If

                Case 4 'cell-wise method

                    Dim loopCnt As Integer

                    ' The theta cell is 1 below lBound_CMM, the last cell at or above uBound_CMM,
                    ' and otherwise the equal-width interval that contains theta. For example,
                    ' bounds of -3 and 3 with 6 intervals give a width of 1, and theta 0.4 lands
                    ' in cell 4 because -3 + 3 <= 0.4 < -3 + 4.
                    Dim selected_cell As Integer = -99999
                    If theta < lBound_CMM Then selected_cell = 1
                    If theta >= uBound_CMM Then selected_cell = numInterval_CMM

                    Dim intervalLen_CMM As Single

                    intervalLen_CMM = (uBound_CMM - lBound_CMM) / numInterval_CMM

                    For loopCnt = 1 To numInterval_CMM

                        If lBound_CMM + intervalLen_CMM * (loopCnt - 1) <= theta And theta < lBound_CMM + intervalLen_CMM * loopCnt Then

                            selected_cell = loopCnt

                        End If

                    Next

                    ' These are the same stop-position probabilities as in method 3, using PAS_CMM
                    ' of each item in the selected cell in place of PAS.
                    Dim tmpCumP(scoredItemCount) As Single
                    Dim sumP As Single = 0.0

                    For temp As Integer = 1 To scoredItemCount

                        Dim tmpP As Single = 1.0

                        For tmp_2 As Integer = 1 To temp - 1

                            Dim selected_item_temp_in_tmp_2 As Integer
                            selected_item_temp_in_tmp_2 = CInt(sortedItems(0, tmp_2))

                            tmpP = CSng(tmpP * (1 - PAS_CMM(selected_item_temp_in_tmp_2, selected_cell)))

                        Next

                        Dim selected_item_temp As Integer
                        selected_item_temp = CInt(sortedItems(0, temp))

                        tmpCumP(temp) = tmpP * PAS_CMM(selected_item_temp, selected_cell)
                        sumP = sumP + tmpCumP(temp)

                    Next

' This is the same proportional draw as in method 3, repeated while no position has matched.
RT_3:
                    If selected_item = -99999 Then

                        Dim tmpRand As Single
                        tmpRand = Rnd() * sumP

                        sumP = 0.0

                        For tmp As Integer = 1 To scoredItemCount

                            sumP = sumP + tmpCumP(tmp)

                            If sumP - tmpCumP(tmp) <= tmpRand And sumP >= tmpRand Then

                                selected_item = CInt(sortedItems(0, tmp))

                                Exit For

                            End If

                        Next

                        If selected_item = -99999 Then

                            MessageBox.Show("")

                        End If

                        GoTo RT_3

                    End If

            End Select

            Return selected_item

        End If

    End Function

    ''' <summary>
    ''' Draws a simulated 0/1 answer to item current for ability theta. The a, b and c values are
    ''' replaced by the dif_ values when CheckBox4 is ticked and either CheckBox401 is off or the
    ''' examinee is flagged DIFexaminee.
    ''' </summary>
    Private Function GenResp(ByVal current As Integer, ByVal theta As Single, ByVal DIFexaminee As Boolean)

        Dim tmp1 As Single
        Dim tmp2 As Single
        Dim tmp3 As Single

        tmp1 = a(current, 1)
        tmp2 = b(current, 1)
        tmp3 = c(current, 1)

        If CheckBox4.Checked Then
            If CheckBox401.Checked = False _
                Or CheckBox401.Checked = True And DIFexaminee = True Then
                tmp1 = dif_a(current, 1)
                tmp2 = dif_b(current, 1)
                tmp3 = dif_c(current, 1)
            End If
        End If

        ' This is the three-parameter logistic probability, and a uniform draw below it returns 1.
        ' For example, tmp1 1, tmp2 0 and tmp3 0.2 at theta 0 give 0.2 + 0.8 * 0.5 = 0.6 whatever
        ' D is, so about 60 percent of draws return 1.
        Dim prob As Single = tmp3 + (1 - tmp3) * (Exp(D * tmp1 * (theta - tmp2)) / (1 + Exp(D * tmp1 * (theta - tmp2))))

        If Rnd() < prob Then
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Gives the same three-parameter logistic probability as GenResp, without the draw. KL and the
    ''' EAP and MAP estimators use it. The value nears itemInfo_c for very low theta and 1 for very
    ''' high theta.
    ''' </summary>
    Private Function Prob3PLM(ByVal theta As Single, ByVal itemInfo_a As Single, ByVal itemInfo_b As Single, ByVal itemInfo_c As Single)

        Dim tmpProb As Single = itemInfo_c + (1 - itemInfo_c) * (Exp(D * itemInfo_a * (theta - itemInfo_b)) / (1 + Exp(D * itemInfo_a * (theta - itemInfo_b))))

        Return tmpProb

    End Function

    ''' <summary>
    ''' Computes the Kullback-Leibler divergence between the 0/1 answer distributions of one item at
    ''' theta0 and at theta. It is 0 when the two thetas give the same probability and grows as the
    ''' probabilities move apart.
    ''' </summary>
    Private Function KL(ByVal theta0 As Single, ByVal theta As Single, ByVal itemInfo_a As Single, ByVal itemInfo_b As Single, ByVal itemInfo_c As Single)

        Dim tmpKL As Single
        ' The first term covers the answer 1, weighted by its probability at theta0, and the next
        ' line adds the answer 0 the same way.
        tmpKL = Prob3PLM(theta0, itemInfo_a, itemInfo_b, itemInfo_c) * Math.Log(Prob3PLM(theta0, itemInfo_a, itemInfo_b, itemInfo_c) / Prob3PLM(theta, itemInfo_a, itemInfo_b, itemInfo_c))
        tmpKL = tmpKL + (1 - Prob3PLM(theta0, itemInfo_a, itemInfo_b, itemInfo_c)) * Math.Log((1 - Prob3PLM(theta0, itemInfo_a, itemInfo_b, itemInfo_c)) / (1 - Prob3PLM(theta, itemInfo_a, itemInfo_b, itemInfo_c)))

        Return tmpKL

    End Function

    ''' <summary>
    ''' Computes the same quadrature posterior mean as EAP below, but on 20 points, and only
    ''' positions among the first k whose ip flag for examinee i is 0 enter the likelihood.
    ''' Positions with any other flag leave it untouched.
    ''' </summary>
    Private Function EAP_IP(ByVal itemSet(,,) As Integer, ByVal ip(,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal initialTheta As Single)

        Dim j As Integer
        Dim n As Integer
        Dim h As Single

        Dim px(0 To 20 - 1) As Single
        Dim px0 As Single

        Dim xi As Single

        Dim temp1 As Single
        Dim temp2 As Single

        Dim sumMean As Single
        Dim temp_denominator As Single
        Dim qua_n As Integer

        j = k
        n = 20
        ' Example: pMean 0 and pSD 1 give h = 0.4 and 20 points from -4 to 3.6, around any pMean.
        h = Math.Abs((4 * pSD) / (n / 2))

        ' The prior weight at each point is the normal density with mean pMean and SD pSD. The
        ' next loop divides the weights by their sum so they add to 1.
        For qua_n = 0 To n - 1
            xi = pMean - 4 * pSD + qua_n * h
            px(qua_n) = 1 / Math.Sqrt(2 * Math.PI * Math.Pow(pSD, 2)) * Math.Exp(-Math.Pow(xi - pMean, 2) / (2 * Math.Pow(pSD, 2)))
            px0 = px0 + px(qua_n)
        Next

        Dim lh(0 To 20 - 1) As Single

        For qua_n = 0 To n - 1
            px(qua_n) = px(qua_n) / px0
            lh(qua_n) = 1.0
        Next

        For qua_n = 0 To n - 1

            Dim theta_tmp As Single
            theta_tmp = pMean - 4 * pSD + qua_n * h

            For itemNo As Integer = 1 To j

                If ip(i, itemNo) = 0 Then


                    Dim tmp_item_a As Single
                    Dim tmp_item_b As Single
                    Dim tmp_item_c As Single
                    Dim tmp_item_r As Integer

                    tmp_item_a = a(itemSet(0, i, itemNo), 1)
                    tmp_item_b = b(itemSet(0, i, itemNo), 1)
                    tmp_item_c = c(itemSet(0, i, itemNo), 1)
                    tmp_item_r = itemSet(1, i, itemNo)

                    Dim itemProb As Single
                    itemProb = Prob3PLM(theta_tmp, tmp_item_a, tmp_item_b, tmp_item_c)

                    Dim raw_prob As Single
                    ' With a 0/1 response, this picks P when the answer is 1 and 1 - P when it is
                    ' 0.
                    raw_prob = (itemProb ^ tmp_item_r) * ((1 - itemProb) ^ (1 - tmp_item_r))

                    lh(qua_n) = lh(qua_n) * raw_prob

                End If

            Next

        Next

        For qua_n = 0 To n - 1

            Dim L_prior_x As Single
            L_prior_x = pMean - 4 * pSD + qua_n * h

            temp1 = lh(qua_n) * px(qua_n)
            temp2 = temp1 * L_prior_x
            sumMean = sumMean + temp2
            temp_denominator = temp_denominator + temp1

        Next

        ' The posterior mean is the sum of point times likelihood times prior, over the sum of
        ' likelihood times prior. The step width h would cancel out, so it is left out of both
        ' sums.
        EAP_IP = sumMean / temp_denominator

        Return EAP_IP

    End Function

    ''' <summary>
    ''' Gives the number-correct score by adding the response row itemSet(1, i, n) for positions 1
    ''' to k. A k of 0 gives 0.
    ''' </summary>
    Private Function ComputeRawScore(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer)

        Dim itemNo As Integer

        Dim itemScore As Integer

        itemScore = 0

        For itemNo = 1 To k

            itemScore = itemScore + itemSet(1, i, itemNo)

        Next

        Return itemScore

    End Function

    Private Function EAP(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal initialTheta As Single)

        '---endpoint: +-4*sqrt(pv),
        'theta_k (k=0~n): endpoint[i] + h*i
        'px: density function of prior distribution
        'lh: likelihood function
        'EAP: sum(lh(theta_k)*theta_k*px(theta_k)*h)/sum(lh(theta_k)*px(theta_k)*h
        'f(x-u/s) (density function of N(u,s))
        '=exp(-(x-u)^2/(2*s^2))/sqrt(2pi*s^2)

        Dim j As Integer
        Dim n As Integer
        Dim h As Single

        Dim px(0 To 40 - 1) As Single
        Dim px0 As Single

        Dim xi As Single

        Dim temp1 As Single
        Dim temp2 As Single

        Dim sumMean As Single
        Dim temp_denominator As Single
        Dim qua_n As Integer

        j = k                                        'number of items
        ' With 40 points and pSD 1, h is 0.2 and the points run from pMean - 4 to pMean + 3.8,
        ' stopping one step short of +4 SD.
        n = 40
        h = Math.Abs((4 * pSD) / (n / 2))   'distance between quadrature points

        For qua_n = 0 To n - 1          'Computing prior prob & abscissa
            xi = pMean - 4 * pSD + qua_n * h     'abscissa
            px(qua_n) = 1 / Math.Sqrt(2 * Math.PI * Math.Pow(pSD, 2)) * Math.Exp(-Math.Pow(xi - pMean, 2) / (2 * Math.Pow(pSD, 2))) 'density
            px0 = px0 + px(qua_n)
        Next

        Dim lh(0 To 40 - 1) As Single

        For qua_n = 0 To n - 1
            px(qua_n) = px(qua_n) / px0
            lh(qua_n) = 1.0
        Next

        ' Each point's likelihood is the product over all k answered positions of examinee i, with
        ' no flag check as in EAP_IP.
        For qua_n = 0 To n - 1

            Dim theta_tmp As Single
            theta_tmp = pMean - 4 * pSD + qua_n * h

            For itemNo As Integer = 1 To j

                Dim tmp_item_a As Single
                Dim tmp_item_b As Single
                Dim tmp_item_c As Single
                Dim tmp_item_r As Integer

                tmp_item_a = a(itemSet(0, i, itemNo), 1)
                tmp_item_b = b(itemSet(0, i, itemNo), 1)
                tmp_item_c = c(itemSet(0, i, itemNo), 1)
                tmp_item_r = itemSet(1, i, itemNo)

                Dim itemProb As Single
                itemProb = Prob3PLM(theta_tmp, tmp_item_a, tmp_item_b, tmp_item_c)

                Dim raw_prob As Single
                raw_prob = (itemProb ^ tmp_item_r) * ((1 - itemProb) ^ (1 - tmp_item_r))

                lh(qua_n) = lh(qua_n) * raw_prob

            Next

        Next

        For qua_n = 0 To n - 1

            Dim L_prior_x As Single
            L_prior_x = pMean - 4 * pSD + qua_n * h

            temp1 = lh(qua_n) * px(qua_n)
            temp2 = temp1 * L_prior_x
            sumMean = sumMean + temp2
            temp_denominator = temp_denominator + temp1

        Next

        EAP = sumMean / temp_denominator

        Return EAP

    End Function

    ''' <summary>
    ''' Runs a Newton search for the posterior mode under a normal prior, using only positions whose
    ''' ip flag is 0 among the first k.
    ''' </summary>
    Private Function MAP_IP(ByVal itemSet(,,) As Integer, ByVal ip(,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal initialTheta As Single)

        Dim J As Integer
        J = k

        Dim theta As Single
        ' The search starts at the prior mean, pMean.
        theta = pMean

        Dim tmp_diff As Single
        Dim tmp_limit As Single
        tmp_limit = 0.5

        Dim tmp_counter As Integer = 1

RT:

        Dim first_derivative As Single
        Dim second_derivative As Single

        first_derivative = 0.0
        second_derivative = 0.0

        For itemNo As Integer = 1 To J

            If ip(i, itemNo) = 0 Then

                Dim tmp_item_a As Single
                Dim tmp_item_b As Single
                Dim tmp_item_c As Single
                Dim tmp_item_r As Integer

                tmp_item_a = a(itemSet(0, i, itemNo), 1)
                tmp_item_b = b(itemSet(0, i, itemNo), 1)
                tmp_item_c = c(itemSet(0, i, itemNo), 1)
                tmp_item_r = itemSet(1, i, itemNo)

                Dim P As Single
                P = Prob3PLM(theta, tmp_item_a, tmp_item_b, tmp_item_c)

                'first derivative

                Dim w_ As Single
                Dim residual As Single
                Dim w As Single
                Dim first_derivative_tmp As Single

                ' w is the score term D a (r - P)(P - c) / (P(1 - c)). The second-derivative terms
                ' below form the three-parameter logistic information D² a² ((1 - P) / P) ((P - c)
                ' / (1 - c))², summed and used with a minus sign as the curvature.
                w_ = (1 - P) / P
                residual = tmp_item_r - P

                w = D * tmp_item_a * residual * ((P - tmp_item_c) / (P * (1 - tmp_item_c)))

                first_derivative_tmp = w

                first_derivative = first_derivative + first_derivative_tmp

                'second derivative

                Dim second_derivative_tmp1 As Single
                Dim second_derivative_tmp2 As Single
                Dim second_derivative_tmp3 As Single
                Dim second_derivative_tmp As Single

                second_derivative_tmp1 = (D ^ 2) * (tmp_item_a ^ 2) * w_

                second_derivative_tmp2 = ((P - tmp_item_c) / (1 - tmp_item_c)) ^ 2

                second_derivative_tmp3 = second_derivative_tmp1 * second_derivative_tmp2

                second_derivative_tmp = second_derivative_tmp3

                second_derivative = second_derivative + second_derivative_tmp

            End If

        Next

        ' The normal prior adds -(theta - pMean) / pSD² to the slope and -1 / pSD² to the
        ' curvature. Since the summed information is not negative, the curvature stays below zero.
        first_derivative = first_derivative - (theta - pMean) / (pSD ^ 2)
        second_derivative = -(second_derivative) - 1 / (pSD ^ 2)

        ' theta minus slope over curvature is a Newton step, and with negative curvature it moves
        ' theta uphill.
        tmp_diff = first_derivative / second_derivative

        ' Steps are capped at 0.5 in either direction, so a raw step of 1.3 becomes 0.5 and one of
        ' -0.8 becomes -0.5.
        If Math.Abs(tmp_diff) < tmp_limit Then

        Else

            If tmp_diff > 0 Then
                tmp_diff = tmp_limit
            Else
                tmp_diff = -tmp_limit
            End If

        End If

        theta = theta - tmp_diff

        ' The search stops once a step is under 0.001, or after 20 passes through RT, and returns
        ' the latest theta.
        If Math.Abs(tmp_diff) < 0.001 Then
            Return theta
        End If

        tmp_counter = tmp_counter + 1

        If tmp_counter <= 20 Then
            GoTo RT
        End If

        Return theta

    End Function

    ''' <summary>
    ''' Runs the same Newton search as MAP_IP, starting at pMean, but over all of the first k
    ''' positions of examinee i, with no flag check.
    ''' </summary>
    Private Function MAP(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal initialTheta As Single)

        Dim J As Integer
        J = k

        Dim theta As Single
        theta = pMean

        Dim tmp_diff As Single
        Dim tmp_limit As Single
        tmp_limit = 0.5

        Dim tmp_counter As Integer = 1

RT:

        Dim first_derivative As Single
        Dim second_derivative As Single

        first_derivative = 0.0
        second_derivative = 0.0

        For itemNo As Integer = 1 To J

            Dim tmp_item_a As Single
            Dim tmp_item_b As Single
            Dim tmp_item_c As Single
            Dim tmp_item_r As Integer

            tmp_item_a = a(itemSet(0, i, itemNo), 1)
            tmp_item_b = b(itemSet(0, i, itemNo), 1)
            tmp_item_c = c(itemSet(0, i, itemNo), 1)
            tmp_item_r = itemSet(1, i, itemNo)

            Dim P As Single
            P = Prob3PLM(theta, tmp_item_a, tmp_item_b, tmp_item_c)

            'first derivative

            Dim w_ As Single
            Dim residual As Single
            Dim w As Single
            Dim first_derivative_tmp As Single

            w_ = (1 - P) / P
            residual = tmp_item_r - P

            w = D * tmp_item_a * residual * ((P - tmp_item_c) / (P * (1 - tmp_item_c)))

            first_derivative_tmp = w

            first_derivative = first_derivative + first_derivative_tmp

            'second derivative

            Dim second_derivative_tmp1 As Single
            Dim second_derivative_tmp2 As Single
            Dim second_derivative_tmp3 As Single
            Dim second_derivative_tmp As Single

            second_derivative_tmp1 = (D ^ 2) * (tmp_item_a ^ 2) * w_

            second_derivative_tmp2 = ((P - tmp_item_c) / (1 - tmp_item_c)) ^ 2

            second_derivative_tmp3 = second_derivative_tmp1 * second_derivative_tmp2

            second_derivative_tmp = second_derivative_tmp3

            second_derivative = second_derivative + second_derivative_tmp

        Next

        first_derivative = first_derivative - (theta - pMean) / (pSD ^ 2)
        second_derivative = -(second_derivative) - 1 / (pSD ^ 2)

        tmp_diff = first_derivative / second_derivative

        If Math.Abs(tmp_diff) < tmp_limit Then

        Else

            If tmp_diff > 0 Then
                tmp_diff = tmp_limit
            Else
                tmp_diff = -tmp_limit
            End If

        End If

        theta = theta - tmp_diff

        If Math.Abs(tmp_diff) < 0.001 Then
            Return theta
        End If

        tmp_counter = tmp_counter + 1

        If tmp_counter <= 20 Then
            GoTo RT
        End If

        Return theta

    End Function

    ''' <summary>
    ''' Runs a maximum-likelihood Fisher-scoring search that adds two fence items, so all-correct
    ''' and all-wrong patterns still reach a finite maximum.
    ''' </summary>
    Private Function MLEF(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal initialTheta As Single)

        Dim J As Integer
        J = k

        ' theta is not assigned, so the search starts at 0, the default value for Single.
        Dim theta As Single

        Dim n As Integer
        n = 10

        Dim theta_posi As Single

        Dim tmp_diff As Single
        Dim tmp_limit As Single
        tmp_limit = 1.0

        For n_th As Integer = 1 To n

            Dim first_derivative As Single
            Dim second_derivative As Single

            first_derivative = 0.0
            second_derivative = 0.0

            ' The loop runs two past k so that the fence items join the same sums as the real
            ' answers.
            For itemNo As Integer = 1 To J + 2

                Dim tmp_item_a As Single
                Dim tmp_item_b As Single
                Dim tmp_item_c As Single
                Dim tmp_item_r As Integer

                If itemNo <= J Then

                    tmp_item_a = a(itemSet(0, i, itemNo), 1)
                    tmp_item_b = b(itemSet(0, i, itemNo), 1)
                    tmp_item_c = c(itemSet(0, i, itemNo), 1)
                    tmp_item_r = itemSet(1, i, itemNo)

                ElseIf itemNo = J + 1 Then

                    ' The fence positions are pseudo-items with 3 and 0 in place of a and c. One
                    ' at lowerFence is answered 1 and one at upperFence is answered 0, which
                    ' lowers the likelihood beyond each fence.
                    tmp_item_a = 3.0
                    tmp_item_b = lowerFence
                    tmp_item_c = 0.0
                    tmp_item_r = 1

                ElseIf itemNo = J + 2 Then

                    tmp_item_a = 3.0
                    tmp_item_b = upperFence
                    tmp_item_c = 0.0
                    tmp_item_r = 0

                End If

                Dim P As Single

                Dim D1 As Single
                D1 = D * tmp_item_a * (theta - tmp_item_b)
                Dim L As Single
                L = 1 / (1 + Math.Exp(-D1))
                P = tmp_item_c + (1 - tmp_item_c) * L

                ' P is clamped to [0.00001, 0.99999] so the divisions by P and the weights below
                ' stay finite.
                Dim eps = 0.00001
                If P < eps Then P = eps
                If P > 1 - eps Then P = 1 - eps

                'first derivative

                Dim w_ As Single
                Dim residual As Single
                Dim w As Single
                Dim first_derivative_tmp As Single

                ' The information here is D² a² P(1 - P)(L / P)². It equals the MAP form (1 - P) /
                ' P ((P - c) / (1 - c))² because P - c = (1 - c) L. Likewise, w uses L / P where
                ' MAP has (P - c) / (P(1 - c)).
                w_ = (1 - P) * P
                residual = tmp_item_r - P

                w = D * tmp_item_a * residual * (L / P)

                first_derivative_tmp = w

                first_derivative = first_derivative + first_derivative_tmp

                'second derivative

                Dim second_derivative_tmp1 As Single
                Dim second_derivative_tmp2 As Single
                Dim second_derivative_tmp3 As Single
                Dim second_derivative_tmp As Single

                second_derivative_tmp1 = (D ^ 2) * (tmp_item_a ^ 2) * w_
                second_derivative_tmp2 = (L / P) ^ 2

                second_derivative_tmp3 = second_derivative_tmp1 * second_derivative_tmp2


                second_derivative_tmp = second_derivative_tmp3

                second_derivative = second_derivative + second_derivative_tmp

            Next

            ' The Fisher-scoring step is score over information, capped at 1 per pass, for at most
            ' 10 passes.
            tmp_diff = first_derivative / second_derivative

            If Math.Abs(tmp_diff) < tmp_limit Then

            Else

                If tmp_diff > 0 Then
                    tmp_diff = tmp_limit
                Else
                    tmp_diff = -tmp_limit
                End If

            End If

            theta = theta + tmp_diff

            ' theta_posi records the pass that converged. It keeps its default of 0 when all 10
            ' passes ran without a step under 0.001.
            If Math.Abs(tmp_diff) < 0.001 Then

                theta_posi = n_th
                Exit For

            End If

        Next

        ' Only element 0, the estimate, is returned.
        Dim theta_posi_rtn(1) As Single
        theta_posi_rtn(0) = theta
        theta_posi_rtn(1) = theta_posi

        Return theta_posi_rtn(0)

    End Function

    ''' <summary>
    ''' Computes a delta-weighted proportion correct. Each position adds its item's delta to the
    ''' denominator and, when answered 1, to the numerator. For example, deltas 1, 2 and 3 answered
    ''' 1, 0 and 1 give (1 + 3) / 6 = 0.667.
    ''' </summary>
    Public Function Dscoring(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, Optional ByVal in_sumOfDelta As Double = -99)

        Dim J As Integer
        J = k

        Dim theta As Single
        theta = 0.0

        Dim p_sumOfDelta As Double
        p_sumOfDelta = 0.0

        For itemNo As Integer = 1 To J

            Dim p_delta As Double
            ' Itempool is indexed from 0, so item number n is read at n - 1.
            p_delta = Itempool(itemSet(0, i, itemNo) - 1).delta

            p_sumOfDelta = p_sumOfDelta + p_delta

            Dim dscr As Integer
            dscr = itemSet(1, i, itemNo)

            theta = theta + dscr * p_delta

        Next

        ' The default -99 means no denominator was passed in, and the sum of the deltas over
        ' positions 1 to k is used. Any other value replaces that sum.
        If in_sumOfDelta = -99 Then
            theta = theta / p_sumOfDelta
        Else
            theta = theta / in_sumOfDelta
        End If

        Dscoring = theta

    End Function

    ''' <summary>
    ''' Runs a Fisher-scoring maximum-likelihood search over the first k positions, starting from
    ''' initialTheta. It uses the same score and information terms as MLEF, with no fence items.
    ''' </summary>
    Private Function MLE(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal initialTheta As Single)

        Dim J As Integer
        J = k

        Dim theta As Single
        theta = initialTheta
        Dim tmp_diff As Single
        Dim tmp_limit As Single
        tmp_limit = 1.0

        Dim tmp_counter As Integer = 1

RT:

        Dim first_derivative As Single
        Dim second_derivative As Single

        first_derivative = 0.0
        second_derivative = 0.0

        For itemNo As Integer = 1 To J

            Dim tmp_item_a As Single
            Dim tmp_item_b As Single
            Dim tmp_item_c As Single
            Dim tmp_item_r As Integer

            tmp_item_a = a(itemSet(0, i, itemNo), 1)
            tmp_item_b = b(itemSet(0, i, itemNo), 1)
            tmp_item_c = c(itemSet(0, i, itemNo), 1)
            tmp_item_r = itemSet(1, i, itemNo)

            Dim D1 As Single
            Dim Dparma As Single

            Dparma = D * tmp_item_a * (theta - tmp_item_b)
            D1 = 1 / (1 + Math.Exp(-Dparma))

            Dim P As Single

            P = tmp_item_c + (1 - tmp_item_c) * D1

            Dim eps = 0.00001
            If P < eps Then P = eps
            If P > 1 - eps Then P = 1 - eps

            'first derivative

            Dim w_ As Single
            Dim residual As Single
            Dim w As Single
            Dim first_derivative_tmp As Single

            w_ = (1 - P) * P
            residual = tmp_item_r - P

            w = D * tmp_item_a * residual * (D1 / P)

            first_derivative_tmp = w

            first_derivative = first_derivative + first_derivative_tmp

            'second derivative

            Dim second_derivative_tmp1 As Single
            Dim second_derivative_tmp2 As Single
            Dim second_derivative_tmp3 As Single
            Dim second_derivative_tmp As Single

            second_derivative_tmp1 = (D ^ 2) * (tmp_item_a ^ 2) * w_
            second_derivative_tmp2 = (D1 / P) ^ 2

            second_derivative_tmp3 = second_derivative_tmp1 * second_derivative_tmp2

            second_derivative_tmp = second_derivative_tmp3

            second_derivative = second_derivative + second_derivative_tmp

        Next

        tmp_diff = first_derivative / second_derivative

        If Math.Abs(tmp_diff) < tmp_limit Then

        Else

            If tmp_diff > 0 Then
                tmp_diff = tmp_limit
            Else
                tmp_diff = -tmp_limit
            End If

        End If

        theta = theta + tmp_diff

        If Math.Abs(tmp_diff) < 0.001 Then
            Return theta
        End If

        ' Without fences, an all-correct or all-wrong pattern has no finite maximum, so the search
        ' returns as soon as |theta| reaches 10.
        If Math.Abs(theta) >= 10 Then
            Return theta
        End If

        tmp_counter = tmp_counter + 1

        ' Steps are capped at 1 per pass, and up to 300 passes are allowed before the latest theta
        ' is returned.
        If tmp_counter <= 300 Then
            GoTo RT
        End If

        Return theta

    End Function

End Class
