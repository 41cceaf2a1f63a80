' Chooses the next module of a multistage test for one examinee at a given ability estimate theta.
' SelectModule scores the fixed modules already stored for a stage and returns the index of the
' best one. ShapeModule instead builds a module from items examinee i has not yet taken. It first
' sets a content category for each slot, then fills the slots at random, then improves the module
' by random one-item swaps. The swaps reduce the squared gap between the module's information and
' the stage target still left after the items already given. Both methods read the shared
' target-grid fields, and ShapeModule may rewrite them, so any later call sees the changed grid.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks a module from the current stage by criterion: 1 takes the largest summed information,
    ''' 2 the mean b nearest theta, 3 a random one, 4 the smallest MSE, 5 the smallest error. Any other value
    ''' returns -999.
    ''' </summary>
    Private Function SelectModule(ByVal i As Integer, ByVal currentStage As Integer, ByVal theta As Single, ByVal examineeCount As Integer)
        Dim nextModule As Integer = -999
        ' Uses the first stage whose stageIndex matches. LINQ First throws if no stage matches.
        Dim moduleList As List(Of Global.MSTGen.TestModule) = (From s In Stages Where s.stageIndex = currentStage Select s).First().moduleList

        Select Case moduleSelectionCriterion
            Case 1
                ' The LINQ sort is stable, so when scores tie, the module that comes first in
                ' moduleList wins. The same holds for the other sorted criteria.
                nextModule = (From m In moduleList Order By m.computeSumOfModuleInformation(m, theta, targetTIFIntervals, targetTIFLowerBound, targetTIFUpperBound, a, b, c, targetTIFs) Descending Select m)(0).moduleIndex
            Case 2
                nextModule = (From m In moduleList Order By Abs(m.Mean_b - theta) Select m)(0).moduleIndex
            Case 3
                ' Next(Count) returns a value from 0 to Count-1, so every module has the same
                ' chance.
                nextModule = moduleList(rand.Next(moduleList.Count)).moduleIndex
            Case 4
                nextModule = (From m In moduleList Order By m.computeModuleMSE(m, theta, targetTIFIntervals, targetTIFLowerBound, targetTIFUpperBound, a, b, c, targetTIFs) Select m)(0).moduleIndex
            Case 5
                nextModule = (From m In moduleList Order By m.computeModuleError(m, theta, targetTIFIntervals, targetTIFLowerBound, targetTIFUpperBound, a, b, c, targetTIFs) Select m)(0).moduleIndex
        End Select

        Return nextModule
    End Function
    ''' <summary>
    ''' Returns a string array: slot 0 holds the number of search iterations run, and slots 1 to n
    ''' hold the chosen item numbers as strings.
    ''' </summary>
    Private Function ShapeModule(ByVal i As Integer, ByVal currentStage As Integer, ByVal theta As Single, ByVal itemAdministered(,) As Boolean)
        Dim n As Integer = moduleSize(currentStage)
        Dim item As Integer = 0
        Dim nextModule(n) As String
        Dim contentBalancingScript(n) As Integer
        Dim infoAccumulated(targetTIFIntervals - 1) As Single
        infoAccumulated.Initialize()
        Dim currentMSE As Single
        Dim nIteration As Integer = 0
        Dim BestNIteration As Integer = 0
        Dim informationDelta As Single = 0
        ' With one interval or fewer, the grid collapses to theta itself, and the shared fields
        ' are overwritten. For example, a lower bound of -1, an upper bound of 1 and 5 intervals
        ' give a step of 0.5, so the points are theta-1, theta-0.5, theta, theta+0.5 and theta+1.
        If Not (targetTIFIntervals > 1) Then
            targetTIFIntervals = 1
            informationDelta = 0
            targetTIFUpperBound = 0
            targetTIFLowerBound = 0
        Else
            informationDelta = (targetTIFUpperBound - targetTIFLowerBound) / (targetTIFIntervals - 1)
        End If
        Dim targetError(targetTIFIntervals - 1) As Single

        For c As Integer = 0 To targetTIFIntervals - 1
            Dim tempTheta As Single = theta + targetTIFLowerBound + c * informationDelta
            For q = 1 To m
                ' The loop variable c shadows the field of the same name, which is why the field
                ' is reached through Me.
                If itemAdministered(i, q) = True Then infoAccumulated(c) += ComputeIIF(a(q, 1), b(q, 1), Me.c(q, 1), tempTheta)
            Next q
            Dim tempError As Single = targetTIFs(currentStage, c) - infoAccumulated(c)
            ' If earlier items already exceed the target, the remaining target at that point is
            ' clamped to 0. For example, a target of 10 with 12 already given leaves 0, not -2.
            If tempError < 0 Then tempError = 0
            targetError(c) = tempError
        Next

        'determine contentBalancingScript
        If contentBalancingMethod = 2 Then
            ' previous becomes the overall position of this stage's first item, counting all
            ' earlier stages.
            Dim previous As Integer = 1
            For s = 1 To currentStage - 1
                previous += moduleSize(s)
            Next
            For c As Integer = 1 To n
                Dim scriptIndex As Integer = 0
                ' contentScript.Length counts both rows, so subtracting the two column-0 cells and
                ' halving gives the number of usable script columns.
                Dim halfScriptLength As Integer = (contentScript.Length - 2) / 2
                Dim remainder As Integer = 0
                Math.DivRem(previous + c - 1, halfScriptLength, remainder)
                ' Positions cycle through the script columns, with remainder 0 mapped to the last
                ' column. For example, with 4 columns and previous 6, slot 1 is position 6, which
                ' gives column 2.
                If remainder = 0 Then remainder = halfScriptLength
                scriptIndex = contentScript(1, remainder)
                contentBalancingScript(c) = scriptIndex
            Next
        ElseIf contentBalancingMethod = 3 Then
            Dim previous As Integer = 0
            For s = 1 To currentStage - 1
                previous += moduleSize(s)
            Next
            Dim thisScript As Integer = 0
            Dim relaxedProportion(1, contentPercent.Length / 2 - 1) As Single
            Dim constraintSum As Single = 0
            For count As Integer = 1 To contentPercent.Length / 2 - 1
                constraintSum += contentPercent(1, count)
            Next
            For count As Integer = 1 To contentPercent.Length / 2 - 1
                ' Rescales the target percentages so that they sum to 1.
                relaxedProportion(1, count) = contentPercent(1, count) / constraintSum
            Next
            Dim counter(contentPercent.Length / 2 - 1) As Object
            For j = 1 To m
                If itemAdministered(i, j) = True Then
                    For k As Integer = 1 To contentPercent.Length / 2 - 1
                        If contentPercent(0, k) = cont(j) Then
                            ' counter starts as the number of items per category that this
                            ' examinee has already been given.
                            counter(k) += 1
                            Exit For
                        End If
                    Next
                End If
            Next
            Dim selectedContentID As Integer
            Dim proportion As Single
            For module1 = 1 To n
                Dim lock As Boolean = False
                Do While lock = False
                    selectedContentID = CInt(Math.Ceiling(Rnd() * (contentPercent.Length / 2 - 1)))
                    If selectedContentID = 0 Then selectedContentID = 1
                    ' The very first item of the whole test accepts any category.
                    If previous + module1 = 1 Then
                        thisScript = CInt(contentPercent(0, (selectedContentID)))
                        lock = True
                    Else
                        ' A category is accepted only while its share is below its rescaled
                        ' target. For example, a count of 2 at position 6 gives 0.33, which is
                        ' accepted against a target of 0.5.
                        proportion = counter(selectedContentID) / (previous + module1)
                        If proportion < relaxedProportion(1, selectedContentID) Then
                            thisScript = CInt(contentPercent(0, (selectedContentID)))
                            lock = True
                        End If
                    End If
                Loop
                contentBalancingScript(module1) = thisScript
                counter(selectedContentID) += 1
            Next
        End If

        'initial module
        For a As Integer = 1 To n
            Dim lock As Boolean = False
            Dim selectedItem As Integer
            Do While lock = False
                ' The draw runs from 1 to m+1, and the top value is folded into m.
                selectedItem = CInt(1 + Math.Floor(Rnd() * (m + 1)))
                If selectedItem > m Then selectedItem = m
                ' This needs an unadministered item for every script slot, or the loop never ends.
                ' Method 1 skips the content match. An item already in the module is drawn again.
                If itemAdministered(i, selectedItem) = False And Not nextModule.Contains(CStr(selectedItem)) And (contentBalancingMethod = 1 Or (cont(selectedItem) = contentBalancingScript(a))) Then
                    nextModule(a) = selectedItem
                    lock = True
                End If
            Loop
        Next

        'compute current MSE
        BestNIteration = 1
        nIteration = 1
        currentMSE = 0
        Dim newError(targetTIFIntervals - 1) As Object
        Dim CountNumberOfIntervalSatisfyingTIFConstraint As Integer = 0
        For c As Integer = 0 To targetTIFIntervals - 1
            Dim tempTheta As Single = theta + targetTIFLowerBound + c * informationDelta
            For q = 1 To n
                ' newError starts empty, and VB late binding treats an empty Object as 0 in this
                ' addition.
                newError(c) += ComputeIIF(a(CInt(nextModule(q)), 1), b(CInt(nextModule(q)), 1), Me.c(CInt(nextModule(q)), 1), tempTheta)
            Next
            Dim tempError As Single = CSng(newError(c) - targetError(c))
            ' This is a sum of squared gaps across the points, not a mean. The candidate loop uses
            ' the same measure, so the two can be compared directly.
            currentMSE += tempError ^ 2
            'save the module if all intervals are satisfied and indicated that module can be out of bound
            If Me.CheckBox10.Checked = True And tempError >= 0 Then
                ' A point counts as satisfied when the module's information meets or exceeds the
                ' remaining target there. The count is kept only when CheckBox10 is ticked.
                CountNumberOfIntervalSatisfyingTIFConstraint += 1
            End If
        Next

        'approximate the best module
        For iteration As Integer = 2 To nIteration4MSTS
            nIteration = nIteration + 1
            Dim computeCandidateModule(n) As String
            For z = 1 To n
                computeCandidateModule(z) = nextModule(z)
            Next
            'substitute item from other module
            Dim substituteModule As Integer
            ' The slot to replace is drawn with the same folding as the item draw, so the top
            ' value lands on slot n.
            substituteModule = CInt(1 + Math.Floor(Rnd() * (n + 1)))
            If substituteModule > n Then substituteModule = n
            Dim flag1 As Boolean = False
            Do While flag1 = False
                Dim selectedItem As Integer
                selectedItem = CInt(1 + Math.Floor(Rnd() * (m + 1)))
                If selectedItem > m Then selectedItem = m
                Dim result As Boolean = False
                For k = 1 To n
                    ' The string slot is compared with an integer, which VB converts. An item
                    ' already anywhere in the current module is rejected.
                    If nextModule(k) = selectedItem Then result = True
                Next
                If result = False And itemAdministered(i, selectedItem) = False And (contentBalancingMethod = 1 Or cont(selectedItem) = contentBalancingScript(substituteModule)) Then
                    computeCandidateModule(substituteModule) = selectedItem
                    flag1 = True
                End If
            Loop
            'compute MSE
            Dim candidateMSE As Single = 0
            Dim candidateError(targetTIFIntervals - 1) As Object
            ' The count is reset on every pass, so it describes only the candidate.
            CountNumberOfIntervalSatisfyingTIFConstraint = 0
            For c As Integer = 0 To targetTIFIntervals - 1
                Dim tempTheta As Single = theta + targetTIFLowerBound + c * informationDelta
                For q = 1 To n
                    candidateError(c) = candidateError(c) + ComputeIIF(a(CInt(computeCandidateModule(q)), 1), b(CInt(computeCandidateModule(q)), 1), Me.c(CInt(computeCandidateModule(q)), 1), tempTheta)
                Next
                Dim tempError As Single = CSng(candidateError(c) - targetError(c))
                candidateMSE += tempError ^ 2
                If Me.CheckBox10.Checked = True And tempError >= 0 Then
                    CountNumberOfIntervalSatisfyingTIFConstraint += 1
                End If
            Next

            ' Ties are accepted, so the search can move between modules with equal cost.
            If currentMSE >= candidateMSE Then
                For q = 1 To n
                    nextModule(q) = computeCandidateModule(q)
                Next
                currentMSE = candidateMSE
                BestNIteration += 1
            End If

            'minimum error reached, by the module just kept
            If Me.CheckBox10.Checked = True And CountNumberOfIntervalSatisfyingTIFConstraint = targetTIFIntervals And currentMSE = candidateMSE Then iteration = nIteration4MSTS + 1
        Next

        ' For example, with nIteration4MSTS of 100 and no early stop, slot 0 holds "100".
        nextModule(0) = CStr(nIteration)
        Return nextModule
    End Function
End Class
