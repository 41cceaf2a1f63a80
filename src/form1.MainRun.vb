' Runs one complete multistage-test simulation from the form's current settings and writes the
' results to a family of files named after the output path in TextBox4. MainRun reads settings
' through GetVariables, seeds the random generator and opens the result and usage files. It can
' also enumerate every route through the stages, load or derive item exposure parameters, and load
' earlier item usage. Each replication walks days and time slots, and within a slot gives every
' examinee one module per stage, drawing responses from the true theta in ThetaGrid and
' re-estimating theta after each module. After a slot it writes one line per examinee, and after a
' replication it writes item usage, optional error statistics and the log. Shared form fields such
' as n, m, nStage, Stages, Modules and Itempool carry state between these steps, and each early
' exit closes what it opened and calls ProcessingModeOff.
Imports System.IO

Partial Public Class form1
    Inherits System.Windows.Forms.Form

#Region "MainRun"

    ''' <summary>
    ''' Driven entirely by form controls and fields, with no parameters and no return value. File
    ''' numbers used here are 1 (results), 2 (item usage), 3 (error statistics), 8 (pretest), 31
    ''' (previous usage input), 94 (log) and 100 (response matrix), so callees must not reuse them
    ''' while the run is in progress.
    ''' </summary>
    Private Sub MainRun()

        ' Processing mode is switched on first, and every Exit Sub below is preceded by
        ' ProcessingModeOff so the form does not stay in that mode after an abort.
        Call ProcessingModeOn()

        ' GetVariables fills the shared fields used below (n, m, nStage, seedValue,
        ' estimationMethod and others) and reports problems through getVariableError.
        Call GetVariables()

        ' Stopping here happens before any file is opened, so nothing needs closing.
        If getVariableError = True Then
            Call ProcessingModeOff()
            Exit Sub
        End If

        ' Calling Rnd with a negative argument before Randomize resets the VB generator, so the
        ' same seedValue reproduces the same random sequence; Randomize alone with a repeated seed
        ' does not restart the sequence.
        Rnd(-1)
        Randomize(seedValue)

        '#### opening log files

        Dim output_fname As String

        ' Only the file opens sit in this Try; on failure file 1 is closed and the run ends before
        ' any simulation work.
        Try
            ' File 1 is the main per-examinee result file and stays open across all replications
            ' until the very end of the run.
            FileOpen(1, TextBox4.Text, OpenMode.Output)
            If CheckBox94.Checked = True Then
                ' The usage file shares the directory and base name of the output file with the
                ' extension replaced, for example run.txt becomes run.SCU in the same folder.
                output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".SCU"
                FileOpen(2, output_fname, OpenMode.Output)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Encountered an error while creating the output file. Please check the output file. Program aborted.")
            FileClose(1)
            Call ProcessingModeOff()
            Exit Sub
        End Try

        '#### initialization
        For Each AItem In Itempool
            ' Exposure counters in the item pool are reset once per run, not once per replication.
            AItem.exposure = 0
        Next 'AItem

        ' When replications are switched off the outer loop still runs, exactly once.
        If CheckBox3.Checked = False Then numReps = 1

        ' time_started is a shared field; it is set before any simulation work so later
        ' elapsed-time reporting starts from here.
        time_started = Now
        ' deltaSum1 is indexed by stage position (iModule - 1) and is passed to D-scoring further
        ' down only when CheckBox9 is ticked.
        Dim deltaSum1 = GetMaxSumOfDeltas(Stages)

        '#### main part
        PathList.Clear()

        ' Path enumeration runs only for selection criteria of 4 or more, the same threshold that
        ' switches response generation and TIF/SEE to the delta-corrected versions below.
        If moduleSelectionCriterion >= 4 Then
            ' Each module of the first stage starts a one-module path named by its moduleIndex.
            For Each aModule In Stages(0).moduleList
                Dim tempItemList As List(Of Item) = aModule.itemList
                Dim tempPathName As String

                tempPathName = CStr(aModule.moduleIndex)
                PathList.Add(New MSTDPath(tempPathName))
                PathList(PathList.Count - 1).itemList.AddRange(tempItemList)
                PathList(PathList.Count - 1).moduleList.Add(aModule)
                PathList(PathList.Count - 1).numStages = 1
            Next 'aModule

            ' Each later stage extends every path whose module count equals iStage, meaning paths
            ' ending at the previous stage, by each module of the current stage. With 2
            ' first-stage modules and 3 second-stage modules this gives 2 + 2 × 3 = 8 paths.
            For iStage = 1 To Stages.Count - 1
                For kModule = 0 To Stages(iStage).moduleList.Count - 1
                    Dim tempItemList = Stages(iStage).moduleList(kModule).itemList
                    ' Paths added inside this pass already have iStage + 1 modules, so the filter
                    ' keeps them from being extended again within the same stage.
                    Dim tempPathList = (From aPath In PathList Where aPath.moduleList.Count = iStage Select aPath).ToList
                    For Each aPath In tempPathList
                        Dim tempPathItemList As New List(Of Item)
                        tempPathItemList.AddRange(aPath.itemList)
                        tempPathItemList.AddRange(tempItemList)

                        Dim tempCurrentModuleList As New List(Of TestModule)
                        Dim tempPathName As String
                        ' Path names join module indexes with commas in stage order, for example
                        ' "1,4".
                        tempPathName = aPath.pathName & "," & CStr(Stages(iStage).moduleList(kModule).moduleIndex)
                        PathList.Add(New MSTDPath(tempPathName))
                        PathList(PathList.Count - 1).itemList.AddRange(tempPathItemList)
                        PathList(PathList.Count - 1).moduleList.AddRange(aPath.moduleList)
                        PathList(PathList.Count - 1).moduleList.Add(Stages(iStage).moduleList(kModule))
                        PathList(PathList.Count - 1).numStages = aPath.numStages + 1
                    Next 'aPath
                Next 'kModule
            Next 'iStage

            ' For each path, a Person is placed at a series of theta values, and the expected
            ' D-score over the path's whole item list is computed at each.
            For Each aPath In PathList
                Dim theta As New List(Of Double)
                Dim tif As New List(Of Double)
                Dim evalPersons As New List(Of Person)

                Dim eval_theta As Double

                eval_theta = 0
                ' The theta values start at 0 and rise by 0.01 until the value passes 1.
                Do
                    evalPersons.Add(New Person(CStr(eval_theta), ""))
                    evalPersons(evalPersons.Count - 1).dScore = eval_theta

                    theta.Add(eval_theta)
                    tif.Add(evalPersons(evalPersons.Count - 1).Exp_Dscore(aPath.itemList))

                    eval_theta = eval_theta + 0.01
                Loop Until eval_theta > 1

            Next 'aPath
        End If

        ' Exposure parameters are either read from the file in TextBox19 or derived by a run of
        ' simulations. A read failure aborts the whole run and closes files 28, 1 and 2.
        If RadioButton22.Checked = True Then
            If RadioButton221.Checked = True Then       'reading in an-external data
                Try
                    Call ReadInExpParam(TextBox19.Text)
                    TextBox100.AppendText("[" & System.DateTime.Now & "] item exposure parameters from, '" & TextBox19.Text & "' have been loaded." & vbCrLf)
                Catch ex As Exception
                    Me.getVariableError = True
                    System.Windows.Forms.MessageBox.Show("Errors occured during loading the item paramter data. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox100.AppendText("[" & System.DateTime.Now & "] Errors occured during loading the item paramter data. Process aborted." & vbCrLf)
                    FileClose(28, 1, 2)
                    Call ProcessingModeOff()
                    Exit Sub
                End Try
            ElseIf RadioButton222.Checked = True Then   'deriving data automatically
                TextBox100.AppendText("[" & System.DateTime.Now & "] A series of simulations to derive item exposure parameter have started." & vbCrLf)
                ' Derived parameters go to a .SCE file beside the output file, built the same way
                ' as the .SCU name.
                Call DeriveExpParam(Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".SCE")
                TextBox100.AppendText("[" & System.DateTime.Now & "] A series of simulations to derive item exposure parameter have been completed." & vbCrLf)
            End If
        End If

        'read in prev item usage data
        ReDim prevItemUsage(m)
        ' prevItemUsage is indexed 1..m. When CheckBox6 is off it is left as freshly dimensioned
        ' zeros.
        If CheckBox6.Checked = True Then
            Try
                ' The input file must have at least m lines. A short file makes LineInput throw,
                ' and the Catch aborts the run.
                FileOpen(31, TextBox17.Text, OpenMode.Input)

                ' Line i is taken as item i, and its second tab-separated column is the count; the
                ' first column is not read.
                For i = 1 To m
                    Dim aLine() As String = LineInput(31).Split(vbTab)
                    ' An empty count column counts as 0. A non-numeric value makes CInt throw and
                    ' aborts through the Catch.
                    If aLine(1) = "" Then aLine(1) = "0"
                    prevItemUsage(i) = CInt(aLine(1))
                Next 'i
                FileClose(31)

                TextBox100.AppendText("[" & System.DateTime.Now & "] previous item usage information from, '" & TextBox17.Text & "' has been loaded." & vbCrLf)
            Catch ex As Exception
                Me.getVariableError = True
                System.Windows.Forms.MessageBox.Show("Errors occured during loading the previous item usage data. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextBox100.AppendText("[" & System.DateTime.Now & "] Errors occured during loading the previous item usage data. Process aborted." & vbCrLf)
                FileClose(31, 1, 2)
                Call ProcessingModeOff()
                Exit Sub
            End Try
        End If

        ' Each replication reuses the shared settings but has its own counters, per-replication
        ' files and statistics.
        For iReps = 1 To numReps
            ' From the second replication on, with CheckBox1 ticked, the examinee count is written
            ' back to TextBox_n and GenTheta runs again before the replication. ProcessingModeOn
            ' is called again after GenTheta.
            If CheckBox1.Checked = True And iReps > 1 Then TextBox_n.Text = n : GenTheta() : ProcessingModeOn()

            ' With replications on, the file name gets a _iReps suffix, for example run_2.DAT, so
            ' each replication keeps its own response matrix.
            If CheckBox96.Checked = True Then
                If CheckBox3.Checked = True Then
                    output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & "_" & iReps & ".DAT"
                Else
                    output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".DAT"
                End If
                FileOpen(100, output_fname, OpenMode.Output)
            End If

            ' The pretest file follows the same naming rule as the response matrix and is written
            ' only when RadioButton2 is selected.
            If RadioButton2.Checked = True Then
                If CheckBox3.Checked = True Then
                    output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & "_" & iReps & ".SCP"
                Else
                    output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".SCP"
                End If

                FileOpen(8, output_fname, OpenMode.Output)
            End If

            ToolStripStatusLabel8.Image = My.Resources.blue_clock
            ' These arrays are indexed by item id from 1 to m. nAdm counts administrations of each
            ' item in this replication, and lastAdmDay records the day an item was last given at
            ' or beyond the retirement count.
            Dim nAdm(m) As Integer
            Dim nAct(m) As Integer
            Dim nDayAdm(m) As Integer
            Dim lastAdmDay(m) As Integer

            ' The seed is logged once, since Randomize was called only once before the loop.
            If iReps = 1 Then
                TextBox100.AppendText("[" & System.DateTime.Now & "] SEED value of " & seedValue & " was used." & vbCrLf)
            End If

            If CheckBox3.Checked = True Then ToolStripStatusLabel16.Text = "Replication " & iReps & " / " & numReps

            ' Stratification is redone at the start of every replication when method 2 is in use.
            If itemSelectionMethod = 2 Then
                Call StratifyItems()
            End If

            'initialization: counters
            Dim nSlotsOfPerson As Integer = 0   'number of slots, per person
            ' nExamineesAdmed is the global count of examinees started so far and drives both the
            ' day loop and each examinee's output numbering.
            Dim nExamineesAdmed As Integer = 0  'number of examinees administered
            Dim nSlotsForPerson = 0
            Dim nDaysForPerson = 0

            ' A slot size of 0 means everyone in one slot. The value is also written back into the
            ' form's field and text box, so it persists after the run.
            If nPerSlot = 0 Then
                nPerSlot = n
                TextBox61.Text = CStr(n)
            End If
            ' Zero slots per day is raised to one, both in the field and on the form.
            If numSlotPerDay = 0 Then
                numSlotPerDay = 1
                TextBox62.Text = CStr(numSlotPerDay)
            End If

            ' resultPersons gathers true theta, final estimate, SEE and test length for every
            ' examinee and feeds the error statistics.
            Dim resultPersons As New List(Of Person)
            ' nMaxAdminReq is the largest number of items one examinee can receive. It sets the
            ' third dimension of the per-slot arrays.
            Dim nMaxAdminReq As Integer = 0

            ' For fixed modules, take the biggest module in each stage and add them up. Stage 1
            ' modules of 10 and 12 items and stage 2 modules of 8 give 12 + 8 = 20.
            If RadioButton61.Checked = True Then
                For iStage = 1 To nStage
                    ' The stage is found through the stageNumber of its first module. First throws
                    ' if no stage carries that number.
                    Dim currentModuleList = (From aStage In Stages Where aStage.moduleList(0).stageNumber = iStage Select aStage).First.moduleList
                    Dim maxItemNum As Integer = 0
                    For Each aModule In currentModuleList
                        If maxItemNum < aModule.itemList.Count Then
                            maxItemNum = aModule.itemList.Count
                        End If
                    Next 'aModule

                    nMaxAdminReq += maxItemNum
                Next 'iStage
            ElseIf RadioButton62.Checked = True Then
                ' For shaped modules, the total is the sum of the configured moduleSize of each
                ' stage.
                For iStage = 1 To nStage 'retrieve maxV
                    nMaxAdminReq += moduleSize(iStage)
                Next 'iStage
            End If

            ' Each pass of this loop is one simulated day, and it runs until all n examinees have
            ' been started.
            Do Until nExamineesAdmed >= n
                ' nUpToDate is refreshed once per day, per slot or per stage, depending on which
                ' of RadioButton28, 27 or 26 is chosen.
                If RadioButton28.Checked Then nUpToDate = nExamineesAdmed

                nDaysForPerson += 1

                ' Slots within a day. nSlotsForPerson counts slots across all days and is used
                ' only in the log line.
                For iTime = 1 To numSlotPerDay
                    If RadioButton27.Checked Then nUpToDate = nExamineesAdmed
                    nSlotsForPerson += 1

                    'initialization
                    Dim remember(1, nPerSlot, nMaxAdminReq) As Integer   '#parallel processing, #examinees in each slot, #administered items
                    ' All per-slot arrays are created anew for each slot. Their first index is the
                    ' examinee's position within the slot (1..nPerSlot), not the global examinee
                    ' number. In remember, the layer 0 holds item ids and layer 1 holds responses,
                    ' by administration order.
                    Dim remember_theta(nPerSlot, nMaxAdminReq) As Single
                    Dim remember_score(nPerSlot, nMaxAdminReq) As Integer
                    Dim remember_SEE(nPerSlot, nMaxAdminReq) As Single
                    Dim remember_rawSEE(nPerSlot, nMaxAdminReq) As Single
                    Dim remember_resp(nPerSlot, nMaxAdminReq) As Single
                    Dim remember_TIF(nPerSlot, nMaxAdminReq) As Single
                    ' itemAdmed marks which items each examinee in the slot has seen. The item id
                    ' is used directly as the second index.
                    Dim itemAdmed(nPerSlot, m) As Boolean
                    ' nItemsProv stays 0 until an examinee finishes the last stage, then holds
                    ' that examinee's total item count.
                    Dim nItemsProv(nPerSlot) As Integer
                    nItemsProv.Initialize()
                    ' itemPos holds, for each stage, the module number chosen by SelectModule or
                    ' the first value returned by ShapeModule.
                    Dim itemPos(nPerSlot, nMaxAdminReq) As Integer
                    Dim finalProvAdmItems(nPerSlot) As Integer
                    ' eachItemResp is indexed by administration order, not by item id, even though
                    ' its second dimension is m.
                    Dim eachItemResp(nPerSlot, m) As Integer

                    'to bring n up to date
                    Dim nRemaining As Integer = n - nExamineesAdmed 'remaining individuals
                    Dim nExamsThisTime As Integer = 0   'number of examinees for this slot
                    ' A slot takes nPerSlot examinees, or fewer when fewer remain. With n = 25 and
                    ' nPerSlot = 10, the slots take 10, 10 and then 5.
                    If nRemaining >= nPerSlot Then
                        nExamsThisTime = nPerSlot
                    Else
                        nExamsThisTime = nRemaining
                    End If

                    'administer items to $nExamsThisTime examinees
                    For iExaminee = 1 To nExamsThisTime

                        ' Every examinee goes through all nStage stages before the next examinee
                        ' starts.
                        For iModule = 1 To nStage
                            ' Both branches give the current examinee's global number: at stage 1
                            ' the counter has not yet been incremented, and at later stages it
                            ' already has.
                            Dim iStarting As Integer = 0
                            If iModule = 1 Then
                                iStarting = nExamineesAdmed + 1
                            Else
                                iStarting = nExamineesAdmed
                            End If

                            If RadioButton26.Checked Then nUpToDate = nExamineesAdmed

                            ' Because nItemsProv is set only after the final stage, this guard
                            ' holds for every stage of an examinee in a fresh slot.
                            If nItemsProv(iExaminee) <= 0 Then
                                'Initialization
                                If iModule = 1 Then        'add theta, stderr and add nExaminees
                                    ' The global examinee count goes up once per examinee, at
                                    ' stage 1.
                                    nExamineesAdmed += 1

                                    ' Index 0 of remember_theta holds the starting theta. It is
                                    ' the estimate used to pick the first module and the value
                                    ' passed to the estimators. SEE starts at 9.999 for the three
                                    ' explicit choices.
                                    If RadioButton41.Checked Then
                                        remember_theta(iExaminee, 0) = initialTheta
                                        remember_SEE(iExaminee, 0) = 9.999
                                    ElseIf RadioButton42.Checked Then
                                        ' Rnd returns a value in [0, 1), so the start is uniform
                                        ' between the two bounds. With bounds -2 and 2 and Rnd =
                                        ' 0.25, the start is -1.
                                        Dim randomTheta As Single = initialThetaLower + (initialThetaUpper - initialThetaLower) * Rnd()
                                        remember_theta(iExaminee, 0) = randomTheta
                                        remember_SEE(iExaminee, 0) = 9.999
                                    ElseIf RadioButton47.Checked Then
                                        ' Starting values from file are indexed by global examinee
                                        ' number, which has just been incremented.
                                        remember_theta(iExaminee, 0) = initialThetaFromFile(nExamineesAdmed)
                                        remember_SEE(iExaminee, 0) = 9.999
                                    Else
                                        ' Nothing assigned to a numeric element gives 0.
                                        remember_theta(iExaminee, 0) = Nothing
                                        remember_SEE(iExaminee, 0) = Nothing
                                    End If
                                End If

                                Dim SelectedModule As Integer = 0
                                Dim moduleName As String = ""
                                'module selection--add the module selected to remember
                                If RadioButton61.Checked Then
                                    ' Module selection uses the estimate after the previous stage.
                                    ' For stage 1 that is the starting theta.
                                    SelectedModule = SelectModule(iExaminee, iModule, remember_theta(iExaminee, iModule - 1), nExamineesAdmed)
                                    ' Nothing compared with an Integer is 0, so a return of 0
                                    ' means no module qualified. The open output files are closed
                                    ' and the run stops at once.
                                    If SelectedModule = Nothing Then
                                        System.Windows.Forms.MessageBox.Show("No eligible module available for " & nExamineesAdmed & "th examinee at " & iModule & "th stage administration. MSTGen stopped processing.")
                                        TextBox100.AppendText("[" & System.DateTime.Now & "] No eligible module available for " & nExamineesAdmed & "th examinee at " & iModule & "th stage administration. MSTGen stopped processing." & vbCrLf)
                                        ' Result, usage, response-matrix and pretest files are
                                        ' closed before leaving, so lines already written are kept.
                                        FileClose(1)
                                        FileClose(2, 100, 8)

                                        Call ProcessingModeOff()
                                        Exit Sub
                                    End If
                                    itemPos(iExaminee, iModule) = SelectedModule
                                ElseIf RadioButton62.Checked Then
                                    ' Shaped modules set the shared selection criterion to 1. This
                                    ' turns off every delta-corrected branch for the rest of the
                                    ' run, including later replications.
                                    moduleSelectionCriterion = 1

                                    Dim nItemsAdministered As Integer = 0
                                    For iiii = 1 To iModule - 1
                                        nItemsAdministered += moduleSize(iiii)
                                    Next 'iiii

                                    ' ShapeModule gets itemAdmed, so it can see which items this
                                    ' slot's examinees have already received.
                                    Dim shapedModule() As String = ShapeModule(iExaminee, iModule, remember_theta(iExaminee, iModule - 1), itemAdmed)
                                    ' Element 0 of the returned array is kept as the stage's
                                    ' itemPos entry. It is then replaced by "0" before the array
                                    ' is passed to AddShapedModule.
                                    Dim m1 As Integer = CInt(shapedModule(0))
                                    shapedModule(0) = "0"

                                    ' Stages and Modules are emptied at each examinee's first
                                    ' stage, so they only ever hold the modules shaped for the
                                    ' current examinee.
                                    If iModule = 1 Then
                                        Stages.Clear()
                                        Modules.Clear()
                                    End If
                                    Call AddShapedModule(iModule, shapedModule)
                                    ' With Modules emptied at stage 1, position iModule - 1 below
                                    ' picks the module just added for this stage.
                                    SelectedModule = iModule

                                    itemPos(iExaminee, iModule) = m1
                                End If

                                ' With CheckBox4 alone, every examinee answers from the DIF pool.
                                ' With CheckBox401 as well, only examinees whose global number is
                                ' at most nDIFgroup do; with nDIFgroup = 500, examinees 1 to 500.
                                Dim original_theta As Single = -999999
                                Dim flag As Boolean = False
                                If CheckBox4.Checked = True And CheckBox401.Checked = False Then
                                    flag = True
                                ElseIf CheckBox4.Checked = True And CheckBox401.Checked = True Then
                                    If nDIFgroup >= iStarting Then flag = True
                                End If
                                ' Both branches read the true theta of the current global
                                ' examinee. The ThetaGrid row is that number minus one, since rows
                                ' start at 0.
                                If nExamineesAdmed = iExaminee Then
                                    original_theta = CSng(ThetaGrid.Rows(iExaminee - 1).Cells(1).Value)
                                Else
                                    original_theta = CSng(ThetaGrid.Rows(nExamineesAdmed - 1).Cells(1).Value)
                                End If

                                ' Items of the chosen module are appended after those already
                                ' given, so finalProvAdmItems is a running count across stages.
                                For Each aItem In Modules(SelectedModule - 1).itemList

                                    finalProvAdmItems(iExaminee) += 1
                                    itemAdmed(iExaminee, aItem.id) = True

                                    ' nAdm lives for the whole replication, so counts build up
                                    ' across slots and days.
                                    nAdm(aItem.id) += 1
                                    ' A retireCriterion of 0 turns this off. Otherwise every
                                    ' administration from the threshold onward overwrites
                                    ' lastAdmDay, so it ends up holding the latest day the item
                                    ' was given.
                                    If retireCriterion <> 0 And retireCriterion <= nAdm(aItem.id) Then
                                        lastAdmDay(aItem.id) = nDaysForPerson
                                    End If
                                    ' remember(0, e, k) is the id of the k-th item given to slot
                                    ' examinee e, and remember(1, e, k) below is the response to
                                    ' it.
                                    remember(0, iExaminee, finalProvAdmItems(iExaminee)) = aItem.id

                                    If flag = True Then 'DIF item(s) selected

                                        ' The DIF version of the item is found by matching ids in
                                        ' Itempool_DIF and takes the place of the regular item's
                                        ' parameters for this response.
                                        Dim Temp_Item As IEnumerable(Of Item) = From aDIFitem In Itempool_DIF Where aDIFitem.id = aItem.id Select aDIFitem
                                        ' Criteria of 4 or more use the delta-corrected generator,
                                        ' both with and without DIF.
                                        If moduleSelectionCriterion >= 4 Then
                                            eachItemResp(iExaminee, finalProvAdmItems(iExaminee)) = Temp_Item(0).GenerateRespDeltaCorrected(CDbl(original_theta))
                                        Else
                                            eachItemResp(iExaminee, finalProvAdmItems(iExaminee)) = Temp_Item(0).GenerateResp(CDbl(original_theta))
                                        End If
                                    Else 'no DIF is present in this item(s)
                                        If moduleSelectionCriterion >= 4 Then
                                            eachItemResp(iExaminee, finalProvAdmItems(iExaminee)) = aItem.GenerateRespDeltaCorrected(original_theta)
                                        Else
                                            eachItemResp(iExaminee, finalProvAdmItems(iExaminee)) = aItem.GenerateResp(original_theta)
                                        End If
                                    End If
                                    ' The response is stored by administration order for the
                                    ' estimators and the output below.
                                    remember(1, iExaminee, finalProvAdmItems(iExaminee)) = eachItemResp(iExaminee, finalProvAdmItems(iExaminee))
                                Next 'aItem

                                'theta estimation
                                Dim theta As Single = -999999
                                ' All estimators receive the full remember matrix, the slot
                                ' position and the running item count. MLE, MAP, EAP and MLE-F
                                ' also get the starting theta. Any method number outside 1 to 5
                                ' leaves theta at -999999.
                                Select Case estimationMethod
                                    Case 1 'MLE
                                        theta = CSng(MLE(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, 0)))
                                    Case 2 'MAP
                                        theta = CSng(MAP(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, 0)))
                                    Case 3 'EAP
                                        theta = CSng(EAP(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, 0)))
                                    Case 4 'MLE-F
                                        theta = CSng(MLEF(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, 0)))
                                    Case 5 'D-scoring
                                        ' With CheckBox9, D-scoring gets this stage's entry of
                                        ' deltaSum1; otherwise it gets -99.
                                        If CheckBox9.Checked = True Then
                                            theta = CSng(Dscoring(remember, iExaminee, finalProvAdmItems(iExaminee), CDbl(deltaSum1(iModule - 1))))
                                        Else
                                            theta = CSng(Dscoring(remember, iExaminee, finalProvAdmItems(iExaminee), -99))
                                        End If
                                End Select

                                ' The raw score is recomputed after each stage from the running
                                ' item count.
                                remember_score(iExaminee, iModule) = CInt(ComputeRawScore(remember, iExaminee, finalProvAdmItems(iExaminee)))

                                remember_theta(iExaminee, iModule) = theta
                                ' Clamping is optional and is applied to the stored estimate, not
                                ' to the local theta.
                                If CheckBox41.Checked = True Then
                                    If remember_theta(iExaminee, iModule) > thetaUpperBound Then
                                        remember_theta(iExaminee, iModule) = thetaUpperBound
                                    End If
                                    If remember_theta(iExaminee, iModule) < thetaLowerBound Then
                                        remember_theta(iExaminee, iModule) = thetaLowerBound
                                    End If
                                End If

                                ' Element 0 of the returned pair is the test information and
                                ' element 1 the SEE. The delta version is used under the same
                                ' criterion threshold as response generation.
                                If moduleSelectionCriterion >= 4 Then
                                    Dim TIF_SEE() As Single = ComputeTIF_SEE_Delta(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, iModule))
                                    remember_TIF(iExaminee, iModule) = TIF_SEE(0)
                                    remember_SEE(iExaminee, iModule) = TIF_SEE(1)
                                Else
                                    Dim TIF_SEE() As Single = ComputeTIF_SEE(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, iModule))
                                    remember_TIF(iExaminee, iModule) = TIF_SEE(0)
                                    remember_SEE(iExaminee, iModule) = TIF_SEE(1)
                                End If

                                ' With CheckBox43, the last stage's estimate is replaced by an MLE
                                ' over all items given, clamped the same way. Its TIF and SEE then
                                ' always come from the non-delta routine.
                                If iModule = nStage And CheckBox43.Checked = True Then 'MLE-F
                                    theta = CSng(MLE(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, 0)))
                                    remember_theta(iExaminee, iModule) = theta
                                    If CheckBox41.Checked = True Then
                                        If remember_theta(iExaminee, iModule) > thetaUpperBound Then
                                            remember_theta(iExaminee, iModule) = thetaUpperBound
                                        End If
                                        If remember_theta(iExaminee, iModule) < thetaLowerBound Then
                                            remember_theta(iExaminee, iModule) = thetaLowerBound
                                        End If
                                    End If
                                    Dim TIF_SEE() As Single = ComputeTIF_SEE(remember, iExaminee, finalProvAdmItems(iExaminee), remember_theta(iExaminee, iModule))
                                    remember_TIF(iExaminee, iModule) = TIF_SEE(0)
                                    remember_SEE(iExaminee, iModule) = TIF_SEE(1)
                                End If

                                ' Setting nItemsProv marks the examinee finished and fixes the
                                ' test length used in every output below.
                                If iModule = nStage Then
                                    nItemsProv(iExaminee) = finalProvAdmItems(iExaminee)
                                End If
                            End If
                        Next 'iModule

                        ' DoEvents after each examinee keeps the form responsive during long runs.
                        Call timing(iExaminee, nExamsThisTime)
                        Application.DoEvents()
                    Next 'iExaminee

                    '#after each time slot
                    'show the number of examinees administered
                    TextBox100.AppendText("[" & System.DateTime.Now & "] Day " & nDaysForPerson & ", time slot " & nSlotsForPerson & " (" & nExamineesAdmed & " out of " & n & ") administered." & vbCrLf)
                    ' Output for a slot is written only after every examinee in the slot has
                    ' finished all stages.
                    Application.DoEvents()

                    'show response pattern
                    nAct = nAdm
                    ' Global examinee number = nExamineesAdmed - nExamsThisTime + iExaminee. After
                    ' the second slot of 10, the third examinee is 20 - 10 + 3 = 13.
                    For iExaminee = 1 To nExamsThisTime
                        Dim outputText As String = ""
                        If CheckBox3.Checked = True Then
                            outputText = iReps & vbTab
                        End If
                        ' Columns are the optional replication number, examinee number, true
                        ' theta, test length, final estimate, final SEE, module per stage, and raw
                        ' score per stage, separated by tabs. Optional blocks are added after
                        ' them.
                        outputText = outputText & nExamineesAdmed - nExamsThisTime + iExaminee & vbTab
                        outputText = outputText & String.Format("{0,6}", Format(CDbl(ThetaGrid.Rows(nExamineesAdmed - nExamsThisTime + iExaminee - 1).Cells(1).Value), "0.000")) & vbTab
                        outputText = outputText & nItemsProv(iExaminee) & vbTab

                        ' The Person records true theta, test length, final estimate and SEE in
                        ' single-element lists, and the error statistics read these at index 0.
                        resultPersons.Add(New Person(CStr(nExamineesAdmed - nExamsThisTime + iExaminee), ""))
                        resultPersons(resultPersons.Count - 1).theta.Add(CDbl(ThetaGrid.Rows(nExamineesAdmed - nExamsThisTime + iExaminee - 1).Cells(1).Value))
                        resultPersons(resultPersons.Count - 1).NOfAdministeredItems = nItemsProv(iExaminee)
                        resultPersons(resultPersons.Count - 1).thetaEst.Add(remember_theta(iExaminee, nStage))
                        resultPersons(resultPersons.Count - 1).thetaEstSEE.Add(remember_SEE(iExaminee, nStage))

                        outputText = outputText & String.Format("{0,6}", Format(remember_theta(iExaminee, nStage), "0.000")) & vbTab

                        outputText = outputText & String.Format("{0,6}", Format(remember_SEE(iExaminee, nStage), "0.000")) & vbTab
                        For iModule = 1 To nStage
                            outputText = outputText & itemPos(iExaminee, iModule) & ","
                        Next 'iModule
                        outputText = outputText.TrimEnd(","c) & vbTab
                        For iModule = 1 To nStage
                            outputText = outputText & remember_score(iExaminee, iModule) & ","
                        Next 'iModule
                        outputText = outputText.TrimEnd(","c) & vbTab

                        ' The responses are joined with no separator, followed by the matching
                        ' item ids joined with commas.
                        If CheckBox91.Checked = True Then
                            'print out only items up to the current time
                            For kkk = 1 To finalProvAdmItems(iExaminee)
                                If kkk <= nItemsProv(iExaminee) Then
                                    outputText = outputText & remember(1, iExaminee, kkk)
                                Else
                                    outputText = outputText & " "
                                End If
                            Next 'kkk
                            outputText = outputText & vbTab

                            For kkk = 1 To finalProvAdmItems(iExaminee)
                                If kkk <= nItemsProv(iExaminee) Then
                                    outputText = outputText & remember(0, iExaminee, kkk) & ","
                                Else
                                    outputText = outputText & ","
                                End If
                            Next 'kkk
                            outputText = outputText.TrimEnd(","c)
                        End If

                        ' The theta block runs from index 0, the starting value, up to the last
                        ' stage, comma-separated.
                        If CheckBox92.Checked = True Then
                            outputText = outputText & vbTab
                            For iModule = 0 To nStage
                                If iModule <= nItemsProv(iExaminee) Then
                                    outputText = outputText & String.Format("{0,6}", Format(remember_theta(iExaminee, iModule), "0.000")) & ","
                                Else
                                    outputText = outputText & ","
                                End If
                            Next 'iModule
                            outputText = outputText.TrimEnd(","c)
                        End If

                        ' The SEE values per stage come first, then a tab, then the test
                        ' information per stage.
                        If CheckBox93.Checked = True Then
                            outputText = outputText & vbTab
                            For iModule = 1 To nStage
                                If iModule <= nItemsProv(iExaminee) Then
                                    outputText = outputText & String.Format("{0,6}", Format(remember_SEE(iExaminee, iModule), "0.000")) & ","
                                Else
                                    outputText = outputText & ","
                                End If
                            Next
                            outputText = outputText.TrimEnd(","c) & vbTab
                            For iModule = 1 To nStage
                                If iModule <= nItemsProv(iExaminee) Then
                                    outputText = outputText & String.Format("{0,6}", Format(remember_TIF(iExaminee, iModule), "0.000")) & ","
                                Else
                                    outputText = outputText & ","
                                End If
                            Next
                            outputText = outputText.TrimEnd(","c)
                        End If

                        ' The matrix row is the examinee number padded or cut to 8 characters plus
                        ' two spaces. One response character follows for each item id 1..m, with a
                        ' space for items not given.
                        If CheckBox96.Checked = True Then                'print out item responses on examinee permanence
                            ' The number is padded with spaces before Substring, so short numbers
                            ' do not throw. For example "13" becomes "13" followed by six spaces.
                            Dim a_response_string As String = (CStr(nExamineesAdmed - nExamsThisTime + iExaminee) & "         ").Substring(0, 8) & "  "
                            ' The response for an item is found by scanning the ids in remember
                            ' for a match. The scan stops at the first match.
                            For i = 1 To m
                                If itemAdmed(iExaminee, i) = True Then
                                    For j = 1 To nMaxAdminReq
                                        If remember(0, iExaminee, j) = i Then
                                            a_response_string = a_response_string & remember(1, iExaminee, j)
                                            Exit For
                                        End If
                                    Next 'j
                                Else
                                    a_response_string = a_response_string & " "
                                End If
                            Next 'i
                            PrintLine(100, a_response_string)
                        End If

                        ' Pretest items are given at the examinee's true theta. The line is
                        ' examinee number, true theta and final estimate, each cut to a fixed
                        ' width, followed by the text returned by AdministerPreItems.
                        If RadioButton2.Checked = True Then
                            Dim pre_text As String = AdministerPreItems(CSng(String.Concat(String.Format("{0,6}", Format(ThetaGrid.Rows(nExamineesAdmed - nExamsThisTime + iExaminee - 1).Cells(1).Value, ""), "0.000"), vbTab)))
                            Dim write_to_file As String = ""
                            write_to_file = write_to_file & (CStr(nExamineesAdmed - nExamsThisTime + iExaminee) & "         ").Substring(0, 8) & "  "
                            write_to_file = write_to_file & String.Format("{0,6}", Format(ThetaGrid.Rows(nExamineesAdmed - nExamsThisTime + iExaminee - 1).Cells(1).Value, ""), "0.00000").Substring(0, 6) & "  "
                            write_to_file = write_to_file & String.Format("{0,6}", Format(remember_theta(iExaminee, nStage), "0.00000")).Substring(0, 6) & "  "
                            write_to_file = write_to_file & pre_text
                            PrintLine(8, write_to_file)
                        End If

                        ' The main result line is written last, after the optional files for the
                        ' same examinee.
                        PrintLine(1, outputText)
                    Next 'iExaminee

                    ' Progress is counted in examinees across the whole replication, not per slot.
                    ToolStripProgressBar3.Maximum = n
                    ToolStripProgressBar3.Value = nExamineesAdmed
                Next 'iTime

                ' VB arrays are reference types, so this makes nDayAdm another name for the nAdm
                ' array, not a snapshot of it.
                nDayAdm = nAdm
            Loop

            ' File 2 stays open across replications, so usage rows from all replications end up in
            ' one file, tagged by replication number when that option is on.
            If CheckBox94.Checked = True Then
                For iItem = 1 To m
                    Dim itemUsagetext As String = ""
                    If CheckBox3.Checked = True Then
                        itemUsagetext = iReps & vbTab
                    End If
                    ' Each row is item label, administration count and last day at or past the
                    ' retirement count, with 0 if that count was never reached.
                    itemUsagetext = itemUsagetext & itemID(iItem) & vbTab & nAdm(iItem) & vbTab & lastAdmDay(iItem)
                    PrintLine(2, itemUsagetext)
                Next 'iItem
            End If

            ' The response-matrix and pretest files are closed per replication because each
            ' replication opens its own.
            If CheckBox96.Checked = True Then
                FileClose(100)
                TextBox100.AppendText("[" & System.DateTime.Now & "] Full response maxtrix for replication " & iReps & " has been saved." & vbCrLf)
                Application.DoEvents()
            End If

            If RadioButton2.Checked = True Then
                FileClose(8)
                TextBox100.AppendText("[" & System.DateTime.Now & "] Pretest item adaministration data for replication " & iReps & " has been saved." & vbCrLf)
            End If

            ' The statistics file name carries no replication suffix.
            If CheckBox99.Checked = True Then   'if we need to output error statistics

                ' The error-statistics file is written only when CheckBox99 is ticked.
                output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & "_ErrStats.txt"
                FileOpen(3, output_fname, OpenMode.Output)

                ' The overall range runs from the smallest to the largest true theta. It is used
                ' both for the overall statistics and to widen the outer bins.
                Dim minDom As Double = (From aPerson In resultPersons Select aPerson.theta.Min).Min
                Dim maxDom As Double = (From aPerson In resultPersons Select aPerson.theta.Max).Max

                ' Index 0 selects the first stored true theta and estimate of each Person,
                ' matching the single values added above.
                Dim theBIAS As Double = CBIAS(resultPersons, 0, minDom, maxDom)
                Dim theRMSE As Double = CRMSE(resultPersons, 0, minDom, maxDom)
                Dim theMAE As Double = CMAE(resultPersons, 0, minDom, maxDom)
                Dim theSEM As Double = CSEE(resultPersons, 0, minDom, maxDom)

                PrintLine(3, "N = " & resultPersons.Count)
                PrintLine(3, "Overall BIAS(Theta) = " & Format(theBIAS, "0.00000"))
                PrintLine(3, "Overall RMSE(Theta) = " & Format(theRMSE, "0.00000"))
                PrintLine(3, "Overall MAE(Theta) = " & Format(theMAE, "0.00000"))
                PrintLine(3, "Average SEE(Theta) = " & Format(theSEM, "0.00000"))

                PrintLine(3)

                Dim rowText_NOE = ""
                Dim rowText_NOP = ""

                Dim rowText_BIAS = ""
                Dim rowText_MAE = ""

                Dim rowText_RMSE = ""
                Dim rowText_SEE = ""

                Dim rowText_MNI = ""

                ' With RadioButton121 or 122, true theta is grouped into bins 0.1 wide starting at
                ' 0. The lowest bin reaches down to minDom when minDom ≤ 0, and the bin starting
                ' at 1.0 reaches up to maxDom when maxDom ≥ 1.
                If RadioButton121.Checked = True Or RadioButton122.Checked = True Then
                    For ability_theta As Single = 0 To 1.05F Step 0.1F
                        Dim lowerTheta As Single = ability_theta
                        Dim upperTheta As Single = CSng(ability_theta + 0.1)
                        If ability_theta <= 0.0 And minDom <= 0 Then lowerTheta = CSng(minDom)
                        If ability_theta >= 1.0 And maxDom >= 1 Then upperTheta = CSng(maxDom)

                        ' Bins include their lower edge and exclude their upper edge, and the same
                        ' edges are passed to each statistic.
                        Dim afterNOE As Integer = (From aExaminee In resultPersons Where aExaminee.theta(0) >= lowerTheta And aExaminee.theta(0) < upperTheta).Count
                        Dim afterBias As Double = CBIAS(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterRmse As Double = CRMSE(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterMAE As Double = CMAE(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterSEE As Double = CSEE(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterMNI As Double = CTestLength(resultPersons, 0, lowerTheta, upperTheta)

                        rowText_NOE = rowText_NOE & Format(ability_theta, "0.0") & vbTab
                        rowText_NOP = rowText_NOP & afterNOE & vbTab

                        rowText_BIAS = rowText_BIAS & Format(afterBias, "0.000") & vbTab
                        rowText_MAE = rowText_MAE & Format(afterMAE, "0.000") & vbTab

                        rowText_RMSE = rowText_RMSE & Format(afterRmse, "0.000") & vbTab
                        rowText_SEE = rowText_SEE & Format(afterSEE, "0.000") & vbTab

                        rowText_MNI = rowText_MNI & Format(afterMNI, "0") & vbTab
                    Next 'ability_theta
                Else
                    ' Otherwise the bins are 0.5 wide, from -9.25 to 8.75, which makes 37 bins.
                    ' The first reaches down to minDom when minDom ≤ -9, and the last reaches up
                    ' to maxDom when maxDom ≥ 9.
                    For ability_theta As Single = -9.25F To 8.75F Step 0.5F
                        Dim lowerTheta As Single = ability_theta
                        Dim upperTheta As Single = CSng(ability_theta + 0.5)
                        If ability_theta <= -9.0 And minDom <= -9 Then lowerTheta = CSng(minDom)
                        If ability_theta >= 8.75 And maxDom >= 9 Then upperTheta = CSng(maxDom)

                        Dim afterNOE As Integer = (From aExaminee In resultPersons Where aExaminee.theta(0) >= lowerTheta And aExaminee.theta(0) < upperTheta).Count
                        Dim afterBias As Double = CBIAS(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterRmse As Double = CRMSE(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterMAE As Double = CMAE(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterSEE As Double = CSEE(resultPersons, 0, lowerTheta, upperTheta)
                        Dim afterMNI As Double = CTestLength(resultPersons, 0, lowerTheta, upperTheta)

                        ' Bins are labelled by their midpoint, so the bin [-0.25, 0.25) is
                        ' labelled 0.0.
                        rowText_NOE = rowText_NOE & Format(ability_theta + 0.25, "0.0") & vbTab
                        rowText_NOP = rowText_NOP & afterNOE & vbTab

                        rowText_BIAS = rowText_BIAS & Format(afterBias, "0.000") & vbTab
                        rowText_MAE = rowText_MAE & Format(afterMAE, "0.000") & vbTab

                        rowText_RMSE = rowText_RMSE & Format(afterRmse, "0.000") & vbTab
                        rowText_SEE = rowText_SEE & Format(afterSEE, "0.000") & vbTab

                        rowText_MNI = rowText_MNI & Format(afterMNI, "0") & vbTab
                    Next 'ability_theta
                End If

                ' Each statistic becomes one tab-separated row with one column per bin, under a
                ' header row of bin labels.
                PrintLine(3, "Theta Area " & vbTab & rowText_NOE)
                PrintLine(3, "# of Cases " & vbTab & rowText_NOP)
                PrintLine(3, "Test Length" & vbTab & rowText_MNI)
                PrintLine(3, "CBias      " & vbTab & rowText_BIAS)
                PrintLine(3, "CRMSE      " & vbTab & rowText_RMSE)
                PrintLine(3, "CMAE       " & vbTab & rowText_MAE)
                PrintLine(3, "CSEE       " & vbTab & rowText_SEE)

                FileClose(3)
            End If

            '#write the log file
            output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".LOG"
            ' The log is rewritten after every replication with the whole text box content, so it
            ' always holds the full log of the run so far.
            FileOpen(94, output_fname, OpenMode.Output)
            PrintLine(94, TextBox100.Text)
            FileClose(94)

            TextBox100.AppendText("[" & System.DateTime.Now & "] Log file has been saved (updated) (" & output_fname & ")." & vbCrLf)
        Next 'iReps

        'closing log files
        If CheckBox94.Checked = True Then
            ' The usage file is closed only after the last replication, since all replications
            ' write to it.
            FileClose(2)
            output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".SCU"
            TextBox100.AppendText("[" & System.DateTime.Now & "] Item usage file has been saved (" & output_fname & ")." & vbCrLf)
        End If

        ' The main result file, opened before the replication loop, is closed here once all
        ' replications are done.
        FileClose(1)

        ' This name is built only for the completion message.
        output_fname = Path.GetDirectoryName(TextBox4.Text) & "\" & Path.GetFileNameWithoutExtension(TextBox4.Text) & ".SCA"
        TextBox100.AppendText("[" & System.DateTime.Now & "] Simulation completed (" & output_fname & ")." & vbCrLf)

        ' This is the normal-completion counterpart of the ProcessingModeOn call at the start.
        Call ProcessingModeOff()
    End Sub
#End Region

End Class
