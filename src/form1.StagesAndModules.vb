' Loads test-assembly inputs from text files into the form's text boxes, then parses those boxes
' into the shared Modules and Stages lists and writes a summary to TextBox26. There are two paths.
' ReadInModuleFile fills TextBox25 and TextBox24 and then calls UpdateModules, which links stages
' to modules and modules to items from Itempool. ReadInStageFile fills TextBox621 and TextBox622
' and then calls UpdateStages4MSTS, which sets per-stage module sizes and the targetTIFs grid.
' Both paths reset and refill moduleSize, nModule and nStage. Two helpers compute item information
' and a normal density.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ' MSTS: multi-stage testing simulation variables

    ' ShapedModules

    'Required by the Windows Form Designer

    Private Sub ReadInModuleFile(filename As String)
        ' TextBox25 receives the stage lines, TextBox24 the module lines, and TextBox26 the report
        ' that UpdateModules rebuilds.
        TextBox24.Clear()
        TextBox25.Clear()
        TextBox26.Clear()

        ' File number 161 is fixed, and ReadInStageFile uses 162, so the two readers never share a
        ' file number.
        FileOpen(161, filename, OpenMode.Input)

        Dim ismodule As Boolean = False
        Do While Not EOF(161)
            Dim buffer1 As String = LineInput(161)
            Dim indexstr1() As String = buffer1.Split(":"c)
            Dim indexstr2() As String = buffer1.Split("@"c)

            ' A line with no colon that contains "MI" switches output from stage lines to module
            ' lines, and the keyword line is replaced by the next line so it never reaches a text
            ' box. For example, the lines "1:A", "2:A,B", "MI", "A:i1,i2" put the first two lines
            ' in TextBox25 and the last line in TextBox24.
            If (indexstr1.Length = 1 And indexstr1(0).ToUpper.Contains("MI")) Then
                ismodule = True
                buffer1 = LineInput(161)
            ElseIf indexstr1(0).ToUpper.Contains("IM") Then
                MessageBox.Show("MSTGen does not support 'IM (item@module)' keyword anymore. Please use 'MI' keyword and '(module:item,item, ..., item)' input strucuture.")
                Exit Do
            Else
                ' Any other line with neither ':' nor '@', such as a blank line, ends the read,
                ' and the rest of the file is ignored.
                If (indexstr1.Length = 1 And indexstr2.Length = 1) Then
                    Exit Do
                End If
            End If
            If ismodule = False Then
                TextBox25.AppendText(buffer1 & vbNewLine)
            Else
                TextBox24.AppendText(buffer1 & vbNewLine)
            End If
        Loop

        FileClose(161)

        ' Parsing starts as soon as the file is read, and any exception it raises goes back to
        ' this method's caller.
        UpdateModules()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try
            ' An item or module name with no match makes UpdateModules throw, and this handler
            ' turns that into the error box.
            UpdateModules()
        Catch ex As Exception
            MessageBox.Show("MSTGen found errors in the module structure (and/or in the item data). Please check the inputs and the item data. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub RadioButton61_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton62.CheckedChanged, RadioButton61.CheckedChanged
        ' Exactly one of the two group boxes is enabled, following whichever radio button is
        ' checked.
        If (RadioButton61.Checked = True) Then
            GroupBox61.Enabled = True
            GroupBox62.Enabled = False
        ElseIf (RadioButton62.Checked = True) Then
            GroupBox61.Enabled = False
            GroupBox62.Enabled = True
        End If
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        OpenFileDialog16.Filter = "MSTGen Stage Files (*.MGT)|*.mgt|All Files (*.*)|*.*"
        OpenFileDialog16.FileName = ""
        If (OpenFileDialog16.ShowDialog() = DialogResult.OK) Then
            If OpenFileDialog16.FileName.Length > 0 Then
                ' Because the Catch takes every exception, ProcessingModeOff still runs after a
                ' stage file that fails to parse.
                ProcessingModeOn()
                Try
                    ReadInStageFile(OpenFileDialog16.FileName)
                    TextBox100.AppendText("[" & Date.Now & "] Stage data file, " & "'" & OpenFileDialog16.FileName & "' has been loaded." & vbNewLine)
                Catch
                    TextBox100.AppendText("[" & Date.Now & "] MSTGen detected abnormalities in the stage data file, '" & OpenFileDialog16.FileName & "'." & vbNewLine)
                End Try
                ProcessingModeOff()
            End If
        End If
    End Sub

    Private Sub ReadInStageFile(filename As String)
        TextBox621.Clear()
        TextBox622.Clear()

        FileOpen(162, filename, OpenMode.Input)
        Dim ismodule As Boolean = False
        Do While Not EOF(162)
            Dim buffer1 As String = LineInput(162)
            Dim indexstr() As String = buffer1.Split(":"c)
            ' A colon-free line holding both parentheses is the target-TIF header. Unlike the "MI"
            ' keyword, it is kept, because UpdateStages4MSTS reads it as the first line of
            ' TextBox622. Any other colon-free line ends the read.
            If (indexstr.Length = 1 And indexstr(0).ToUpper.Contains("(") And indexstr(0).ToUpper.Contains(")")) Then
                ismodule = True
            ElseIf indexstr.Length = 1 Then
                Exit Do
            End If
            If ismodule = False Then
                TextBox621.AppendText(buffer1 & vbNewLine)
            Else
                TextBox622.AppendText(buffer1 & vbNewLine)
            End If

        Loop
        FileClose(162)

        UpdateStages4MSTS()

    End Sub

    Private Sub UpdateModules()
        TextBox26.Clear()

        ' Both lists are rebuilt from the text boxes, so an exception partway through leaves them
        ' only partly filled.
        Modules.Clear()
        Stages.Clear()

        ' User input structure
        ' 1. Update the modules
        Dim expmodules() As String = TextBox24.Text.Split(CChar(vbNewLine))
        For i As Integer = 0 To expmodules.Length - 1 Step +1
            If (expmodules(i).Contains("@")) Then
                ' Returning here leaves Modules cleared and holding only the modules read before
                ' the offending line.
                MessageBox.Show("The simbol '@' cannot be used in MSTGen. Test module not updated.")
                Return
            End If
            Dim aSplit() As String = expmodules(i).Split(":"c)
            ' The first line without a colon ends the module section.
            If (aSplit.Length = 1) Then
                Exit For
            Else
                ' Text before the first colon becomes the module index, and only the text between
                ' the first and second colons is read as the item list.
                Modules.Add(New TestModule(aSplit(0)))
                Dim bSplit() As String = aSplit(1).Split(","c)
                Dim thislist As List(Of Item)
                For Each ss As String In bSplit
                    ' Items are found by exact name. When a name is duplicated, the first match is
                    ' used. When a name is absent, thislist(0) throws, and Button13_Click reports
                    ' the error.
                    thislist = Itempool.Where(Function(et) et.Name = ss).ToList
                    Modules(Modules.Count - 1).itemList.Add(thislist(0))
                Next
            End If
        Next

        ' 2. Update the stages
        Dim expstages() As String = TextBox25.Text.Split(CChar(vbNewLine))
        ' s counts lines from 1, so a stage's index is its line position: the third line becomes
        ' stage "3".
        Dim s As Integer = 0
        Do Until s = expstages.Length
            s = s + 1
            Dim aSplit() As String = expstages(s - 1).Split(":"c)
            If (aSplit.Length = 1) Then
                Exit Do
            Else
                Dim bSplit() As String = aSplit(1).Split(","c)
                Stages.Add(New TestStage(CStr(s)))
                For Each ss In bSplit
                    Dim thislist As IEnumerable(Of TestModule)
                    ' Stage entries are matched against the moduleIndex strings, which is why
                    ' modules must be built in step 1 before stages are read.
                    thislist = From m In Modules Where m.moduleIndex = ss Select m
                    Stages(Stages.Count - 1).moduleList.Add(thislist(0))
                Next
            End If
        Loop

        ' Report the update
        Dim UpdateReport As String = "Stage / Module information updated [" & CStr(Date.Now) & "]" & vbNewLine
        UpdateReport = UpdateReport & "Total # of Items in the Item Bank: " & CStr(Itempool.Count) & vbNewLine
        UpdateReport = UpdateReport & "Total # of Stages: " & CStr(Stages.Count) & vbNewLine
        UpdateReport = UpdateReport & "Total # of Modules: " & CStr(Modules.Count) & vbNewLine

        Dim moduleItemCounter As Integer = 0
        For Each thisModule In Modules
            moduleItemCounter = moduleItemCounter + thisModule.itemList.Count
        Next

        ' An item placed in two modules is counted twice here.
        UpdateReport = UpdateReport & "Total # of Items in all Modules (including duplicates): " & CStr(moduleItemCounter) & vbNewLine & vbNewLine


        For Each thisStage In Stages
            ' "{0,3}" right-aligns the index in three characters, so "7" prints as "  7".
            Dim stageInfo As String = " Stage " & String.Format("{0,3}", thisStage.StageIndex) & " (" & CStr(thisStage.moduleList.Count) & " modules): "
            For Each thisModule In thisStage.moduleList
                stageInfo = stageInfo & CStr(thisModule.moduleIndex) & ","
            Next
            UpdateReport = UpdateReport & stageInfo.TrimEnd(","c) & vbNewLine
        Next

        UpdateReport = UpdateReport & vbNewLine
        TextBox26.AppendText(UpdateReport)

        ' 3. Update the module study summary
        Dim ModuleSummary As String = ""
        For Each thisModule In Modules
            ModuleSummary = ModuleSummary & " Module " & String.Format("{0,3}", thisModule.moduleIndex) & " (" & CStr(thisModule.itemList.Count) & " items): "
            ' RadioButton121 switches the summary from A/B statistics to Delta statistics.
            If (RadioButton121.Checked = True) Then
                ModuleSummary = ModuleSummary & "Mean(Delta)= " & Format(thisModule.Mean_delta, "0.00") & ", SD(Delta)= " & Format(thisModule.SD_delta, "0.00") & vbNewLine
            Else
                ModuleSummary = ModuleSummary & "Mean(A)= " & Format(thisModule.Mean_a, "0.00") & ", SD(A)= " & Format(thisModule.SD_a, "0.00") & ", Mean(B)= " & Format(thisModule.Mean_b, "0.00") & ", SD(B)= " & Format(thisModule.SD_b, "0.00") & vbNewLine
            End If
            ' moduleSize is filled from slot 1: the first module's item count goes in
            ' moduleSize(1), and slot 0 is not written.
            moduleSize(Modules.IndexOf(thisModule) + 1) = thisModule.itemList.Count
        Next
        nModule = Modules.Count
        nStage = Stages.Count

        TextBox26.AppendText(ModuleSummary)

    End Sub
    ''' <summary>
    ''' Builds one module and one stage, both named after thisStage, from itemlist entries 1 onward,
    ''' so entry 0 is skipped. Indexing by thisStage - 1 requires calls with 1, 2, 3… in order on
    ''' emptied lists, so that the new module and stage land at that position.
    ''' </summary>
    Private Sub AddShapedModule(ByVal thisStage As Integer, ByVal itemlist() As String)
        Modules.Add(New TestModule(CStr(thisStage)))
        For ii As Integer = 1 To itemlist.Length - 1
            Dim itxt As String = itemlist(ii)
            Dim thislist As List(Of Item) = Itempool.Where(Function(et) et.Name = itxt).ToList
            Modules(thisStage - 1).itemList.Add(thislist(0))
        Next
        Stages.Add(New TestStage(CStr(thisStage)))
        Stages(thisStage - 1).moduleList.Add(Modules(thisStage - 1))
    End Sub

    ' UpdateStages4MSTS: load input data for MSTS (multistage testing simulation)
    Private Sub UpdateStages4MSTS()
        TextBox26.Clear()

        ' reset stages
        Stages.Clear()
        Dim maxModuleItems As Integer = 0
        moduleSize.Initialize()
        ' Array.Clear zeroes every slot, so sizes from an earlier load do not linger for stages
        ' absent from this one.
        Array.Clear(moduleSize, 0, moduleSize.Length)
        nModule = 0
        nStage = 0

        ' read number of items in each module
        Dim sizeBuffer() As String = TextBox621.Text.Split(CChar(vbNewLine))
        ' Each "stage:size" line, such as "2:10", sets moduleSize(2) = 10. nStage counts the lines
        ' read, not the highest stage number.
        For i As Integer = 0 To sizeBuffer.Length - 1 Step +1
            Dim a_split() As String = sizeBuffer(i).Split(":"c)
            If (a_split.Length = 1) Then
                Exit For
            End If
            nStage += 1
            moduleSize(CInt(a_split(0))) = CInt((a_split(1)))
        Next
        ' In this mode each stage holds one module, so the module count equals the stage count.
        nModule = nStage

        ' read targetTIFs
        Dim targetTIFBuffer() As String = TextBox622.Text.Split(CChar(vbNewLine))
        ' The first line has the form "(lower,upper,intervals)". For example, "(-3,3,13)" gives
        ' bounds -3 and 3 with 13 target points.
        Dim tifSplit() As String = targetTIFBuffer(0).Split("("c)
        Dim tifSplit2() As String = tifSplit(1).Split(")"c)
        Dim tifSplit3() As String = tifSplit2(0).Split(","c)
        targetTIFLowerBound = CSng((tifSplit3(0)))
        targetTIFUpperBound = CSng((tifSplit3(1)))
        targetTIFIntervals = CInt((tifSplit3(2)))
        If targetTIFIntervals = 1 Then ' for single fixed-form test (only 1 module)
            targetTIFLowerBound = 0
            targetTIFUpperBound = 0
        End If

        ' Rows run 0 to nStage and are indexed by stage number, and columns run 0 to intervals -
        ' 1. A stage number above nStage, or a row with more values than intervals, throws, and
        ' Button15_Click reports the error.
        ReDim targetTIFs(nStage, targetTIFIntervals - 1)


        For i As Integer = 1 To targetTIFBuffer.Length - 1 Step +1
            Dim tifline() As String = targetTIFBuffer(i).Split(":"c)
            If (tifline.Length = 1) Then
                Exit For
            End If
            Dim targetTIF() As String = tifline(1).Split(","c)
            For j As Integer = 0 To targetTIF.Length - 1
                targetTIFs(CInt(tifline(0)), j) = CSng(targetTIF(j))
            Next j
            Stages.Add(New TestStage(CStr(i)))
            Stages(Stages.Count - 1).moduleList.Add(New TestModule("-999"))
        Next

        ' Report the update
        Dim UpdateReport4MSTS As String = "Stage / Module information updated [" & CStr(Date.Now) & "]" & vbNewLine
        ' The item-bank count printed here comes from m rather than Itempool.Count.
        UpdateReport4MSTS = UpdateReport4MSTS & "Total # of Items in the Item Bank: " & CStr(m) & vbNewLine
        UpdateReport4MSTS = UpdateReport4MSTS & "Total # of Stages: " & CStr(nStage) & vbNewLine
        TextBox26.AppendText(UpdateReport4MSTS)

    End Sub

    ''' <summary>
    ''' Computes three-parameter item information. q is the logistic term without guessing, p adds
    ''' the lower asymptote c1, and the result is D²·a²·p(1−p)·(q/p)². For example, at theta = b1
    ''' with c1 = 0.2: q = 0.5 and p = 0.6, giving 0.24·0.694 ≈ 0.167·D²·a². With c1 = 0 the same
    ''' point gives 0.25·D²·a².
    ''' </summary>
    Private Function ComputeIIF(a1 As Single, b1 As Single, c1 As Single, theta As Single)
        Dim thisiif As Single
        Dim p As Single = CSng(c1 + (1 - c1) * (Exp(D * a1 * (theta - b1)) / (1 + Exp(D * a1 * (theta - b1)))))
        Dim q As Single = CSng(Exp(D * a1 * (theta - b1)) / (1 + Exp(D * a1 * (theta - b1))))
        ' thisiif starts at zero, so the result is this single term.
        thisiif = CSng(thisiif + Pow(D, 2) * p * (1 - p) * Pow(a1, 2) * Pow((q / p), 2))
        Return thisiif
    End Function
    ''' <summary>
    ''' Returns the normal probability density at x. For example, mean 0, SD 1 and x = 0 give
    ''' 1/√(2π) ≈ 0.3989.
    ''' </summary>
    Public Function WeightNorm(normWeightMean As Single, normWeightSD As Single, x As Single)
        Dim y As Single
        y = CSng(1 / (normWeightSD * Sqrt(2 * PI)))
        y = CSng(y * Exp(-(Pow((x - normWeightMean), 2) / (2 * Pow((normWeightSD), 2)))))
        Return y
    End Function

    Private Sub RadioButton2_CheckedChanged_2(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' Button8 is usable only while RadioButton2 is checked.
        If (RadioButton2.Checked = True) Then
            Button8.Enabled = True
        Else
            Button8.Enabled = False
        End If
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            ' Malformed size or TIF lines throw inside UpdateStages4MSTS, and this handler shows
            ' one error box for all such cases.
            UpdateStages4MSTS()
        Catch ex As Exception
            MessageBox.Show("MSTGen found errors in the stage structure (and/or in the target TIFs). Please check the inputs. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer's component container is disposed only on an explicit Dispose call, not
        ' during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
