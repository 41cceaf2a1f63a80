' Derives item exposure-control parameters by simulation: DeriveExpParam has n examinees take
' adaptive tests in time slots and days, choosing items, generating responses and re-estimating
' ability after each item. After each pass it shrinks the parameter of every item given more often
' than the target rate and writes the parameters to a file. It repeats this for maxIteration
' passes, and each pass runs against the previous pass's tightened values. Much of the state lives
' in form-level fields that this code sets without passing them as arguments, such as PAS,
' PAS_CMM, nUpToDate and currentSE. RunCue runs MainRun over a list of syntax files,
' ProcessingModeOn and ProcessingModeOff lock and unlock the UI, and ReadinContentBalancing loads
' a content-balancing table.
Option Strict Off

Imports System.IO

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' wgs is the exposure-parameter output path, rewritten after every iteration. Parameters start
    ''' at 1 and can only fall, because the factor applied to an over-exposed item is its target
    ''' count over its observed count times 0.9, which is always below 0.9.
    ''' </summary>
    Private Sub DeriveExpParam(ByVal wgs As String)
        ' ReDim zero-fills both arrays. Only the one matching RadioButton25 is then set to 1; the
        ' other stays all zero.
        ReDim PAS(m)
        ReDim PAS_CMM(m, numInterval_CMM)

        ' Number of examinees whose true theta falls in each interval (index 0 unused). Method 4
        ' uses these counts as the denominators of the per-interval exposure rates.
        Dim nExamineesInInterval(numInterval_CMM) As Integer
        For i = 1 To m
            If RadioButton25.Checked = True Then
                For t = 1 To numInterval_CMM
                    PAS_CMM(i, t) = 1
                Next
            Else
                PAS(i) = 1
            End If
        Next

        If exposureControlMethod = 4 Then
            Dim targetInterval As Integer = -99999
            ' Example: with lBound_CMM -3, uBound_CMM 3 and 6 intervals, the width is 1. A theta
            ' of 0.5 lands in interval 4 because -3+3 <= 0.5 < -3+4, a theta of -3.5 goes to
            ' interval 1, and a theta of 3 or more goes to interval 6.
            Dim intervalWidth As Single = (uBound_CMM - lBound_CMM) / numInterval_CMM
            For i = 1 To n
                ' Column 1 of row i-1 holds examinee i's true theta. Option Strict Off lets the
                ' cell's Object value convert implicitly to Single.
                Dim initialThetaOfExaminee As Single = ThetaGrid.Rows(i - 1).Cells(1).Value
                If initialThetaOfExaminee < lBound_CMM Then targetInterval = 1
                If initialThetaOfExaminee >= uBound_CMM Then targetInterval = numInterval_CMM
                For j = 1 To numInterval_CMM
                    If (lBound_CMM + intervalWidth * (j - 1)) <= initialThetaOfExaminee And initialThetaOfExaminee < (lBound_CMM + intervalWidth * j) Then
                        targetInterval = j
                    End If
                Next
                nExamineesInInterval(targetInterval) += 1
            Next
        End If

        ' Reset on every call. When CheckBox6 is set, the file must have at least m lines, and
        ' each line's second tab-separated field is read as that item's usage count, with a blank
        ' field read as 0.
        ReDim prevItemUsage(m)
        If CheckBox6.Checked = True Then
            Try
                FileOpen(31, TextBox17.Text, OpenMode.Input)
                For i = 1 To m
                    Dim tmp() As String = LineInput(31).Split(vbTab)
                    If tmp(1) = "" Then tmp(1) = "0"
                    prevItemUsage(i) = CInt(tmp(1))
                Next
                FileClose(31)
                TextBox100.AppendText("[" & Date.Now & "] previous item usage information from, '" & TextBox17.Text & "' has been loaded." & vbCrLf)
            Catch ex As Exception
                FileClose(31)
                getVariableError = True
                MessageBox.Show("Errors occured during loading the previous item usage data. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        ' Counts and slot arrays are rebuilt on every pass, but PAS and PAS_CMM carry over, so
        ' each pass simulates under the parameters the previous pass adjusted.
        For iteration = 1 To maxIteration
            ToolStripStatusLabel16.Text = "Iteration " & iteration & " / " & maxIteration
            ToolStripStatusLabel8.Image = My.Resources.blue_clock

            ' nAdm is the live count per item. nAct is a copy taken at the end of each slot and
            ' nDayAdm a copy taken at the end of each day. RadioButton26, 27 or 28 picks which of
            ' the three SelectItem sees, that is, how up to date the usage counts are during
            ' selection.
            Dim nAdm(m) As Integer
            Dim nAct(m) As Integer
            Dim nDayAdm(m) As Integer
            ' Holds the latest day on which an item was given while its count was at or past
            ' retireCriterion.
            Dim lastAdmDay(m) As Integer
            Dim nAdm_CMM(m, numInterval_CMM) As Single
            ' Strata are rebuilt at the start of each iteration, after the previous pass changed
            ' the parameters.
            If itemSelectionMethod = 2 Then
                StratifyItems()
            End If

            Dim identifiedMinLength As Integer = 0
            Dim itemResp(,,) As Integer
            Dim thetaEst(,) As Single
            Dim seeEst(,) As Single
            Dim seeTrue(,) As Single
            Dim tifTrue(,) As Single
            Dim tifEst(,) As Single

            Dim itemAdmed(,) As Boolean
            Dim testEndLength() As Integer

            ' A slot size of 0 means the whole group goes in one slot. The defaulted value is also
            ' written back to its text box, as is the slot count below.
            If nPerSlot = 0 Then
                nPerSlot = n
                TextBox61.Text = n
            End If

            If numSlotPerDay = 0 Then
                numSlotPerDay = 1
                TextBox62.Text = numSlotPerDay
            End If

            Dim nUpToDate_slot As Integer = 0
            Dim day As Integer = 0
            Dim slot As Integer = 0
            Dim startingLength_class As Integer = 0

            ' slot counts examinees started so far; it grows by one when each examinee receives a
            ' first item. Each pass of this loop is one day.
            While slot < n
                ' nUpToDate records how many examinees had started when the counts were last
                ' refreshed: per day here, per slot at RadioButton27 and per examinee at
                ' RadioButton26.
                If RadioButton28.Checked = True Then nUpToDate = slot

                day = day + 1 ' Day on which a time-slot is implemented'

                ' This loop does not check slot < n. Slots left over on the final day see
                ' remainedSize_class = 0 and process nobody, though they still log and call
                ' timing.
                For k = 1 To numSlotPerDay ' Number of time slots per day '

                    If RadioButton27.Checked = True Then nUpToDate = slot

                    nUpToDate_slot = nUpToDate_slot + 1

                    ' The arrays below are sized to the longest possible test: fixedLength, or
                    ' maxLength, or 9999 when no maximum is set.
                    If RadioButton51.Checked = True Then
                        startingLength_class = fixedLength
                    Else
                        If maxLength > 0 Then
                            startingLength_class = maxLength
                        Else
                            startingLength_class = 9999
                        End If
                    End If

                    ' Layer 0 of itemResp holds the item id and layer 1 the response, indexed by
                    ' the examinee's position in the slot and the item position. All slot arrays
                    ' are reallocated here, so their data do not outlive the slot.
                    ReDim itemResp(1, nPerSlot, startingLength_class)
                    ReDim thetaEst(nPerSlot, startingLength_class), seeEst(nPerSlot, startingLength_class), seeTrue(nPerSlot, startingLength_class), tifTrue(nPerSlot, startingLength_class), tifEst(nPerSlot, startingLength_class)
                    ReDim itemAdmed(nPerSlot, m)
                    ReDim testEndLength(nPerSlot)
                    testEndLength.Initialize()

                    ' Example: n = 100 and nPerSlot = 30 give slots of 30, 30, 30 and 10
                    ' examinees.
                    Dim remainedSize_class As Integer = n - slot
                    Dim initialSize_class As Integer = 0
                    If remainedSize_class < nPerSlot Then
                        initialSize_class = remainedSize_class
                    Else
                        initialSize_class = nPerSlot
                    End If

                    ' Item position is the outer loop. Every examinee in the slot takes item t
                    ' before anyone takes item t+1, so the usage counts grow in that interleaved
                    ' order.
                    For t = 1 To startingLength_class
                        For i = 1 To initialSize_class
                            Dim itemSeq_class As Integer = 0
                            ' itemSeq_class is the examinee's overall number. At t = 1, slot has
                            ' been raised only for earlier examinees, so slot+1 fits. Later, slot
                            ' covers the whole slot. Example: 30 examinees before this slot, a
                            ' slot size of 30 and i = 5 give 35 either way.
                            If t = 1 Then
                                itemSeq_class = slot + 1
                            Else
                                itemSeq_class = slot - initialSize_class + i
                            End If

                            Dim contentArea_CAT As Integer = DetermineContentArea(itemAdmed, i, t)

                            If RadioButton26.Checked = True Then nUpToDate = slot

                            ' A positive testEndLength marks a finished test, and that examinee is
                            ' skipped for every later item position.
                            If testEndLength(i) <= 0 Then

                                ' The examinee's first pass starts the examinee and sets the
                                ' starting estimate. seeEst(i, 0) = 9.999 serves as the starting
                                ' SE. If none of the three options is checked, thetaEst(i, 0)
                                ' stays 0.
                                If t = 1 Then
                                    slot = slot + 1
                                    If RadioButton41.Checked = True Then
                                        thetaEst(i, 0) = initialTheta
                                        seeEst(i, 0) = 9.999
                                    ElseIf RadioButton42.Checked = True Then
                                        Dim rndTheta As Single = initialThetaLower + (initialThetaUpper - initialThetaLower) * Rnd()
                                        thetaEst(i, 0) = rndTheta
                                        seeEst(i, 0) = 9.999
                                    ElseIf RadioButton47.Checked = True Then
                                        ' slot has just been raised, so it is this examinee's
                                        ' overall number, 1-based.
                                        thetaEst(i, 0) = initialThetaFromFile(slot)
                                        seeEst(i, 0) = 9.999
                                    End If
                                End If

                                ' currentSE is set just before SelectItem is called: the SE after
                                ' the previous item, or 1.0 before the first.
                                If t > 1 Then
                                    currentSE = seeEst(i, t - 1)
                                Else
                                    currentSE = 1.0#
                                End If

                                Dim selectedItem As Integer

                                ' The usage array passed depends on the update mode. If none of
                                ' the three buttons is checked, no call is made.
                                If RadioButton26.Checked = True Then
                                    selectedItem = SelectItem(i, t, contentArea_CAT, thetaEst(i, t - 1), itemAdmed, nAdm, itemResp, slot)
                                ElseIf RadioButton27.Checked = True Then
                                    selectedItem = SelectItem(i, t, contentArea_CAT, thetaEst(i, t - 1), itemAdmed, nAct, itemResp, slot)
                                ElseIf RadioButton28.Checked = True Then
                                    selectedItem = SelectItem(i, t, contentArea_CAT, thetaEst(i, t - 1), itemAdmed, nDayAdm, itemResp, slot)
                                End If

                                ' 0 means no eligible item. The whole derivation then stops,
                                ' closes file numbers 1 and 2 and restores the UI, and this
                                ' iteration's parameters are not saved.
                                If selectedItem = 0 Then
                                    Dim errorMsg As String = "No eligible item available for " & itemSeq_class & "th examinee at " & t & "th item administration. MSTGen stopped processing."
                                    MessageBox.Show(errorMsg)
                                    TextBox100.AppendText("[" & Date.Now & "] No eligible item available for " & itemSeq_class & "th examinee at " & t & "th item administration. MSTGen stopped processing." & "No items available in the content area " & contentArea_CAT & "." & vbCrLf)
                                    FileClose(1)
                                    FileClose(2)
                                    Call ProcessingModeOff()
                                    Exit Sub
                                End If

                                itemAdmed(i, selectedItem) = True
                                nAdm(selectedItem) += 1
                                ' A retireCriterion of 0 turns this tracking off.
                                If retireCriterion <> 0 And retireCriterion <= nAdm(selectedItem) Then
                                    lastAdmDay(selectedItem) = day
                                End If

                                itemResp(0, i, t) = selectedItem ' 'i' examinee id.
                                Dim original_theta As Single = -999999
                                Dim updateEst As Boolean = False

                                ' updateEst is passed to GenResp. It is true when CheckBox4 is set
                                ' and either CheckBox401 is clear or the examinee's overall number
                                ' is within the first nDIFgroup.
                                If CheckBox4.Checked = True And CheckBox401.Checked = False Then
                                    updateEst = True
                                ElseIf CheckBox4.Checked = True And CheckBox401.Checked = True Then
                                    If nDIFgroup >= itemSeq_class Then
                                        updateEst = True
                                    End If
                                End If

                                ' Whenever slot equals i, itemSeq_class also equals i, so both
                                ' branches read the grid row of the examinee's overall number.
                                If slot = i Then
                                    original_theta = ThetaGrid.Rows(i - 1).Cells(1).Value
                                Else
                                    original_theta = ThetaGrid.Rows(itemSeq_class - 1).Cells(1).Value
                                End If

                                itemResp(1, i, t) = GenResp(selectedItem, original_theta, updateEst)

                                ' Classified by true theta with the same rule as nExamineesInInterval, so the
                                ' per-interval counts and their denominators match.
                                If exposureControlMethod = 4 Then
                                    Dim targetInterval As Integer = -99999
                                    Dim intervalWidth As Single = (uBound_CMM - lBound_CMM) / numInterval_CMM
                                    If original_theta < lBound_CMM Then targetInterval = 1
                                    If original_theta >= uBound_CMM Then targetInterval = numInterval_CMM
                                    For j = 1 To numInterval_CMM
                                        If (lBound_CMM + intervalWidth * (j - 1)) <= original_theta And original_theta < (lBound_CMM + intervalWidth * j) Then
                                            targetInterval = j
                                        End If
                                    Next
                                    ' nAdm_CMM counts administrations per item within each
                                    ' true-theta interval. It feeds the method-4 adjustment after
                                    ' the pass.
                                    nAdm_CMM(selectedItem, targetInterval) += 1
                                End If

                                Dim theta As Single = -999999
                                ' Each estimator gets all responses so far for examinee i plus the
                                ' starting value. Any other estimationMethod leaves theta at
                                ' -999999.
                                Select Case estimationMethod 'Examinee ability estimates'
                                    Case 1 'MLE'
                                        theta = MLE(itemResp, i, t, thetaEst(i, 0))
                                    Case 2 'MAP'
                                        theta = MAP(itemResp, i, t, thetaEst(i, 0))
                                    Case 3 'EAP'
                                        theta = EAP(itemResp, i, t, thetaEst(i, 0))
                                End Select

                                ' Limits how far the estimate can move per item up to position
                                ' estimateJumpEnd. Example: previous estimate 0.2, new estimate
                                ' -1.5, estimateJump 0.5; the difference 1.7 is at least 0.5, so
                                ' the stored estimate becomes -0.3.
                                If CheckBox42.Checked = True And t <= estimateJumpEnd Then
                                    If thetaEst(i, t - 1) - theta >= estimateJump Then
                                        thetaEst(i, t) = thetaEst(i, t - 1) - estimateJump
                                    ElseIf thetaEst(i, t - 1) - theta <= -1.0F * estimateJump Then
                                        thetaEst(i, t) = thetaEst(i, t - 1) + estimateJump
                                    Else
                                        thetaEst(i, t) = theta
                                    End If
                                Else
                                    thetaEst(i, t) = theta
                                End If

                                ' Clamping comes after the jump limit, so the bounds win when the
                                ' two conflict.
                                If CheckBox41.Checked = True Then
                                    If thetaEst(i, t) > thetaUpperBound Then thetaEst(i, t) = thetaUpperBound
                                    If thetaEst(i, t) < thetaLowerBound Then thetaEst(i, t) = thetaLowerBound
                                End If

                                ' Element 0 is the information and element 1 the SE at the current
                                ' estimate. The SE feeds the SEE stopping rule and the next item's
                                ' currentSE.
                                Dim See() As Single = ComputeTIF_SEE(itemResp, i, t, thetaEst(i, t))
                                tifEst(i, t) = See(0)
                                seeEst(i, t) = See(1)

                                ' Optional information and SE at the true theta, for comparison
                                ' with the estimated values.
                                If CheckBox95.Checked = True Then
                                    Dim seeII() As Single = ComputeTIF_SEE(itemResp, i, t, original_theta)
                                    tifTrue(i, t) = seeII(0)
                                    seeTrue(i, t) = seeII(1)
                                End If

                                ' Under fixed length the arrays hold exactly fixedLength
                                ' positions, so the t loop also ends there.
                                If RadioButton51.Checked = True And t = fixedLength Then testEndLength(i) = t

                                ' Variable length: each enabled rule that is met adds one, and the
                                ' test ends when the number met equals numTerminationRules, or at
                                ' maxLength regardless.
                                If RadioButton52.Checked = True Then
                                    Dim nRulesMet As Integer = 0
                                    If CheckBox51.Checked = True Then
                                        If t >= minLength Then
                                            nRulesMet += 1
                                        End If
                                    End If

                                    If CheckBox52.Checked = True Then
                                        If t <= maxLength Then
                                            nRulesMet += 1
                                        End If
                                    End If

                                    If CheckBox53.Checked = True Then
                                        If seeEst(i, t) <= maxSEE Then
                                            nRulesMet += 1
                                        End If
                                    End If

                                    If CheckBox54.Checked = True Then
                                        ' jumping stays True only if each of the last
                                        ' numLastItems-1 earlier estimates lies within
                                        ' limitForThetaChange of the current one. Example: with
                                        ' numLastItems 3 at t = 7, the current estimate is
                                        ' compared with positions 6 and 5.
                                        If t >= numLastItems Then
                                            Dim jumping As Boolean = True
                                            For j = 2 To numLastItems
                                                If Math.Abs(thetaEst(i, t) - thetaEst(i, t - j + 1)) > limitForThetaChange Then
                                                    jumping = False
                                                End If
                                            Next

                                            If jumping = True Then
                                                nRulesMet += 1
                                            End If
                                        End If
                                    End If

                                    If nRulesMet = numTerminationRules Or t = maxLength Then
                                        testEndLength(i) = t
                                    End If
                                End If 'end of termination'
                            End If ' testEndLength(i) <= 0'
                        Next 'end of slot'

                        ' Called once per item position across the slot; DoEvents keeps the form
                        ' responsive during long runs.
                        timing(t, n)
                        Application.DoEvents()
                    Next ' end of test length'

                    TextBox100.AppendText("[" & Date.Now & "] Day " & day & ", time slot " & nUpToDate_slot & " (" & slot & " out of " & n & ") administered." & vbCrLf)
                    ToolStripProgressBar3.Maximum = n
                    ToolStripProgressBar3.Value = slot
                    Application.DoEvents()
                    ' A copy, so these counts stay as of this slot while the live ones grow.
                    nAct = nAdm.Clone()
                Next ' end of slot per day

                ' Snapshot at the end of the day, used when counts refresh daily.
                nDayAdm = nAdm.Clone()
            End While 'end of examinees'

            Dim noItemExceedTargetExp As Integer = 0

            Select Case exposureControlMethod
                ' Methods 2 and 3 use one parameter per item. Example: n = 1000 and targetExp 0.2
                ' give a target of 200; an item given 250 times gets d = 200/250 × 0.9 = 0.72.
                Case 2, 3
                    Dim nItemExceedTargetExp As Integer = 0
                    Dim totalDiffExp As Single = 0
                    Dim totalDiffExpII As Integer = 0
                    Dim maxExpRate As Single = 0
                    Dim maxObservedExpRate As Single = 0
                    Dim itemID_maxExpRate As Integer = 0
                    For i = 1 To m
                        If nAdm(i) > n * targetExp Then
                            nItemExceedTargetExp += 1
                            totalDiffExp += nAdm(i) - n * targetExp
                            Dim d As Single = ((n * targetExp) / nAdm(i)) * 0.9
                            PAS(i) = PAS(i) * d 'Adjust the PSA parameter(resulting in a change of Pi(theta), the probability of item selection, Pi(theta))'
                        End If

                        ' maxExpRate tracks the largest parameter; the log reports the largest
                        ' observed rate instead.
                        If maxExpRate < PAS(i) Then
                            maxExpRate = PAS(i)
                        End If

                        If maxObservedExpRate < (nAdm(i) / n) Then
                            maxObservedExpRate = nAdm(i) / n
                            itemID_maxExpRate = i
                        End If
                    Next
                    totalDiffExpII += nItemExceedTargetExp
                    noItemExceedTargetExp += nItemExceedTargetExp
                    ' Average excess relative to the target over the items that exceeded it; 0 when
                    ' no item did.
                    If nItemExceedTargetExp > 0 Then totalDiffExp = totalDiffExp / (nItemExceedTargetExp * (n * targetExp))

                    TextBox100.AppendText("[" & Date.Now & "] After iteration " & iteration & ", " & nItemExceedTargetExp & " items exceeded the target exposure by " & Format(totalDiffExp * 100, "0") & "% in average). Maximum observed exposure rate was " & Format(maxObservedExpRate, "0.000") & " (Item " & itemID_maxExpRate & ")." & vbCrLf)

                    ' Output mode overwrites the file, so it always holds the latest pass's
                    ' parameters, one item per line as id, tab, value.
                    FileOpen(70, wgs, OpenMode.Output)
                    For i = 1 To m
                        Dim tmpwrite70 As String = itemID(i) & vbTab & PAS(i)
                        PrintLine(70, tmpwrite70)
                    Next
                    FileClose(70)

                    TextBox100.AppendText("[" & Date.Now & "] Item exposure parameter file has been saved (updated) (" & wgs & ")." & vbCrLf)

                ' Method 4 adjusts each item separately in each theta interval. Example: an
                ' interval with 50 examinees and targetExp 0.2 has a target of 10; an item given
                ' 16 times there gets d = 10/16 × 0.9 = 0.5625.
                Case 4

                    TextBox100.AppendText("[" & Date.Now & "] After iteration " & iteration & ", " & vbCrLf)

                    Dim nItemExceedTargetExp_BIN(numInterval_CMM) As Integer 'Number of items exceed target exposure
                    Dim totalDiffExp_BIN(numInterval_CMM) As Single 'Total difference of exposure rates among items exceed the target exposure'
                    Dim totalDiffExp_BIN_II(numInterval_CMM) As Integer
                    Dim maxExpRate(numInterval_CMM) As Single
                    Dim itemID_maxExpRate(numInterval_CMM) As Integer

                    For j = 1 To numInterval_CMM
                        For i = 1 To m
                            If nAdm_CMM(i, j) > nExamineesInInterval(j) * targetExp Then
                                nItemExceedTargetExp_BIN(j) += 1
                                totalDiffExp_BIN(j) = totalDiffExp_BIN(j) + (nAdm_CMM(i, j) - nExamineesInInterval(j) * targetExp)
                                Dim d As Single = ((nExamineesInInterval(j) * targetExp) / nAdm_CMM(i, j)) * 0.9
                                PAS_CMM(i, j) = PAS_CMM(i, j) * d
                            End If

                            ' Rate is this interval's count over the number of examinees whose
                            ' true theta is in the interval.
                            If maxExpRate(j) < (nAdm_CMM(i, j) / nExamineesInInterval(j)) Then
                                maxExpRate(j) = nAdm_CMM(i, j) / nExamineesInInterval(j)
                                itemID_maxExpRate(j) = i
                            End If
                        Next

                        noItemExceedTargetExp += nItemExceedTargetExp_BIN(j)
                        totalDiffExp_BIN_II(j) = totalDiffExp_BIN_II(j) + nItemExceedTargetExp_BIN(j)
                        totalDiffExp_BIN(j) = totalDiffExp_BIN(j) / (nItemExceedTargetExp_BIN(j) * (nExamineesInInterval(j) * targetExp))
                        TextBox100.AppendText("(Interval " & j & ") " & nItemExceedTargetExp_BIN(j) & " items exceeded the target exposure by " & Format(totalDiffExp_BIN(j) * 100, "0") & "% in average. Maximum observed exposure rate was " & Format(maxExpRate(j), "0.000") & " (Item " & itemID_maxExpRate(j) & ")." & vbCrLf)
                    Next

                    ' The first line holds the three text-box values joined by commas. Each line
                    ' after it holds an item id followed by one tab-separated parameter per
                    ' interval.
                    FileOpen(70, wgs, OpenMode.Output)
                    Dim tmpwritewgs70_line1 As String = TextBox251.Text & "," & TextBox252.Text & "," & TextBox253.Text
                    PrintLine(70, tmpwritewgs70_line1)

                    For i = 1 To m
                        Dim tmpwrite70 As String = itemID(i)
                        For t = 1 To numInterval_CMM
                            tmpwrite70 = tmpwrite70 & vbTab & PAS_CMM(i, t)
                        Next
                        PrintLine(70, tmpwrite70)
                    Next
                    FileClose(70)

                    TextBox100.AppendText("[" & Date.Now & "] Item exposure parameter file has been saved (updated) (" & wgs & ")." & vbCrLf)

            End Select

            ' The log sits next to the file named in TextBox4, with the same base name and a .LOG
            ' extension. It is rewritten with the full log text after every iteration.
            Dim LOGFile As String = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".LOG"

            FileOpen(94, LOGFile, OpenMode.Output)
            PrintLine(94, TextBox100.Text)

            FileClose(94)

        Next

    End Sub

    ''' <summary>
    ''' Each line of the cue file names a syntax file, which is loaded and run in turn with a fresh
    ''' log. The first missing file stops the rest of the list.
    ''' </summary>
    Private Sub RunCue(ByVal cue As String)
        FileOpen(85, cue, OpenMode.Input)
        TabControl1.SelectTab(2)
        Dim s As Integer = 0
        Do While EOF(85) <> True
            TextBox100.Clear()
            s = s + 1
            Dim tmpString As String = LineInput(85)
            Dim tmpPath As String = Path.GetDirectoryName(tmpString.Trim)
            Dim tmpFile As String = Path.GetFileName(tmpString.Trim)
            ' Only a bare file name is resolved against the cue file's folder; a line with a
            ' folder part is used as written.
            If tmpPath = "" Then tmpPath = Path.GetDirectoryName(cue)
            tmpFile = tmpPath & "\" & tmpFile

            If File.Exists(tmpFile) = True Then
                readinSyntax(tmpFile)
                TextBox100.AppendText("[" & Date.Now & "] Syntax file, '" & tmpString & "'  has been loaded." & vbCrLf)
                Button1.Text = "'" & Path.GetFileName(tmpFile) & "' is being processed"
                MainRun()
            Else
                Dim msg As String = tmpString & " does not exist. Process aborted."
                MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Button1.Text = "Run Simulation"
                FileClose(85)
                Exit Sub
            End If
        Loop
        Button1.Text = "Run Simulation"
        FileClose(85)
    End Sub

    ''' <summary>
    ''' Locks the tabs and menu so settings cannot change during a run; ProcessingModeOff undoes
    ''' this.
    ''' </summary>
    Public Sub ProcessingModeOn()
        TabControl1.Enabled = False
        ToolStripStatusLabel15.Text = "Processing"
        TabControl1.Enabled = False
        MenuStrip1.Enabled = False
    End Sub

    ''' <summary>
    ''' Also resets the progress bar and status icon left from the last run.
    ''' </summary>
    Public Sub ProcessingModeOff()
        TabControl1.Enabled = True
        ToolStripProgressBar3.Value = 0
        ToolStripStatusLabel18.Image = My.Resources.blank
        ToolStripStatusLabel15.Text = "Ready"
        TabControl1.Enabled = True
        MenuStrip1.Enabled = True
        TabControl1.Enabled = True
        MenuStrip1.Enabled = True
        Label27.Enabled = True
        TextBox100.Enabled = True
    End Sub

    ''' <summary>
    ''' Checking this forces CheckBox41, which turns on clamping, and disables the bound fields next
    ''' to it; unchecking only re-enables the fields.
    ''' </summary>
    Private Sub RadioButton43_CheckedChanged(sender As Object, e As EventArgs)
        If RadioButton43.Checked = True Then
            CheckBox41.Checked = True
            Label30.Enabled = False
            Label31.Enabled = False
            TextBox43.Enabled = False
            TextBox44.Enabled = False
        Else
            Label30.Enabled = True
            Label31.Enabled = True
            TextBox43.Enabled = True
            TextBox44.Enabled = True
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        OpenFileDialog8.Filter = "MSTGen Content Files (*.mgc)|*.scc|All Files (*.*)|*.*"
        OpenFileDialog8.FileName = ""

        If OpenFileDialog8.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog8.FileName.Length > 0 Then
            ReadinContentBalancing(OpenFileDialog8.FileName)
        End If
    End Sub

    ''' <summary>
    ''' The first line picks the format: "scr" means a required-count script and "wei" means
    ''' percentages, with "scr" tested first. Any other first line is rejected.
    ''' </summary>
    Private Sub ReadinContentBalancing(ByVal scc As String)
        FileOpen(8, scc, OpenMode.Input)
        Dim tmp As String
        tmp = LineInput(8)
        ListBox1.Items.Clear()

        If tmp.ToLower.Contains("scr") Then ' number of required items
            RadioButton32.Checked = True
            Dim t As Integer = 0
            ' Rows start at 1; reading stops at end of file or at the first line containing ";".
            ReDim contentScript(1, 1000000)
            Array.Clear(contentScript, 0, contentScript.Length)

            Do While EOF(8) <> True
                tmp = LineInput(8)
                If tmp.Contains(";") Then Exit Do
                t = t + 1
                ' A line without a tab makes tmp_line(1) throw, and the load stops with rows
                ' already read still stored and the array not trimmed.
                Dim tmp_line() As String = tmp.Split(vbTab)
                Try
                    contentScript(0, t) = tmp_line(0)
                    contentScript(1, t) = tmp_line(1)
                    ListBox1.Items.Add(tmp)
                Catch ex As Exception
                    MessageBox.Show("MSTGen detected abnormalities in the content file. Process aborted", "MSTGen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    FileClose(8)
                    Exit Sub
                End Try

            Loop
            ' The row count is the last dimension, so ReDim Preserve can trim it to the t rows
            ' read; Preserve can resize only the last dimension.
            ReDim Preserve contentScript(1, t)
            TextBox100.AppendText("[" & Date.Now & "] Content script file has been loaded.")
            TextBox100.AppendText("[" & Date.Now & "] The script contained content informaton for " & t & " items.")

        ElseIf tmp.ToLower.Contains("wei") Then ' percent
            RadioButton33.Checked = True
            Dim t As Integer = 0
            ReDim contentPercent(1, 1000000)
            Array.Clear(contentPercent, 0, contentPercent.Length)
            Do While EOF(8) <> True
                tmp = LineInput(8)
                If tmp.Contains(";") Then Exit Do
                t = t + 1
                Dim tmp_line() As String = tmp.Split(vbTab)
                Try
                    contentPercent(0, t) = tmp_line(0)
                    contentPercent(1, t) = tmp_line(1)
                    ListBox1.Items.Add(tmp)
                Catch ex As Exception
                    MessageBox.Show("MSTGen detected abnormalities in the content file. Process aborted", "MSTGen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    FileClose(8)
                    Exit Sub
                End Try
            Loop
            ReDim Preserve contentPercent(1, t)

        Else
            MessageBox.Show("MSTGen detected abnormalities in the content file. Process aborted", "MSTGen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FileClose(8)
            Exit Sub
        End If
        FileClose(8)
    End Sub

    ''' <summary>
    ''' Checking RadioButton31 disables loading and viewing the content file.
    ''' </summary>
    Private Sub RadioButton31_CheckedChanged(sender As Object, e As EventArgs)
        If RadioButton31.Checked = True Then
            Button6.Enabled = False
            ListBox1.Enabled = False
        Else
            Button6.Enabled = True
            ListBox1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The chosen item parameter file is read with the UI locked for the duration.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        OpenFileDialog9.FileName = ""
        OpenFileDialog9.Filter = "WinGen extended item parameter files (*.wgix)|*.wgix|All Files (*.*)|*.*"

        If OpenFileDialog9.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog9.FileName.Length > 0 Then
            ProcessingModeOn()
            ReadinPreitem(OpenFileDialog9.FileName)
            ProcessingModeOff()
        End If
    End Sub

End Class
