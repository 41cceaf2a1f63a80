' Loads a precalibrated item bank from a tab-delimited file and lists it, simulates scored
' responses to a random subset of those items, and summarises the loaded item parameters as means
' and standard deviations. ReadinPreitem fills the shared pre-item arrays (preM, preA, preB, preC,
' PreCont, preModel, preCate, preItemID, preParlines), and AdministerPreItems reads them, so it
' needs a completed load first. The menu and button handlers open file dialogs. Some pass the
' chosen path to a loader between ProcessingModeOn and ProcessingModeOff and write results to the
' TextBox100 log. Others only copy the path into a text box or switch controls on and off to
' follow a check box or radio button.
Imports System.IO
Imports System.Math


Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file twice: once to count item lines, then again to read exactly that many. All
    ''' arrays are 1-based (index 0 is unused). Each line is split on tabs into ID, model, category
    ''' and parameters. The extended layout adds a column at index 1 that is stored in PreCont,
    ''' which shifts every later column one place right. Any exception, such as a non-numeric
    ''' parameter or too few columns, ends the load in the Catch block.
    ''' </summary>
    Private Sub ReadinPreitem(ByVal wgi As Object) 'As Integer
        Dim readin As String
        Dim temp() As String
        Dim aline As String
        Dim extendedformat As Boolean = False


        Try

            time_started = Now()

            ' Compares the last four characters of the path, ignoring case, so "bank.WGIX" selects
            ' the extended layout and "bank.wgi" does not. A path shorter than four characters
            ' makes Substring throw, which the Catch block handles.
            If wgi.ToString().ToLower().Substring(wgi.ToString().Length - 4, 4) = "wgix" Then
                extendedformat = True
            End If
            'count number of precalibrated items 
            '------------------------------------
            FileOpen(2, wgi, OpenMode.Input)

            preM = 0
            ' Counting stops at the first empty line, and that line is not counted. Example: five
            ' item lines, then a blank line, then more text gives preM = 6 - 1 = 5, and everything
            ' after the blank line is ignored.
            While Not EOF(2)

                preM = preM + 1

                readin = LineInput(2)

                If readin = "" Then
                    preM = preM - 1
                    Exit While
                End If

            End While
            FileClose(2)

            'input precalibrated item bank
            '-----------------------------
            FileOpen(2, wgi, OpenMode.Input)
            ' ReDim gives indexes 0 to preM, and the loop below fills only 1 to preM.
            ReDim preParlines(preM)

            ListBox2.Items.Clear()


            For i As Integer = 1 To preM
                ' The two trailing tabs add empty fields to the end of the split result. A lookup
                ' one or two columns past the last real one then finds an empty string instead of
                ' going out of range.
                preParlines(i) = LineInput(2) & vbTab & vbTab
            Next
            FileClose(2)

            ' The second dimension allows up to 10 values per item, but this loader fills only
            ' column 1.
            ReDim preB(preM, 10)
            ReDim preA(preM, 10) ' necessasy for MC3PLM
            ReDim preC(preM, 10)
            ReDim PreCont(preM)
            ReDim preModel(preM)
            ReDim preCate(preM)
            ReDim preItemID(preM)

            ToolStripProgressBar3.Minimum = 0
            ToolStripProgressBar3.Maximum = preM

            'Assigning parameters 
            For i As Integer = 1 To preM

                aline = preParlines(i)
                temp = aline.Split(vbTab)
                preItemID(i) = temp(0)


                ' Standard layout: ID(0), model(1), category(2), parameters from index 3. Extended
                ' layout: ID(0), content(1), model(2), category(3), parameters from index 4.
                If extendedformat Then
                    preModel(i) = temp(2).ToUpper
                    preCate(i) = temp(3).ToUpper

                Else
                    preModel(i) = temp(1).ToUpper
                    preCate(i) = temp(2).ToUpper

                End If


                ' Parameter A = Slope
                ' Parameter B = Location
                ' Parameter C = Guessing



                If preModel(i).ToUpper = "1PLM" Then
                    If extendedformat Then
                        ' Only the extended layout carries a content value per item; the standard
                        ' layout sets PreCont to 1 for every item.
                        PreCont(i) = CInt(temp(1))
                        preA(i, 1) = 1.0
                        ' The string field is converted to a number on assignment, so text that is
                        ' not numeric throws here. An item whose model is not 1PLM, 2PLM or 3PLM
                        ' keeps the zero parameters and zero PreCont left by ReDim.
                        preB(i, 1) = temp(4)
                        preC(i, 1) = 0.0
                    Else
                        PreCont(i) = 1
                        preA(i, 1) = 1.0
                        preB(i, 1) = temp(3)
                        preC(i, 1) = 0.0
                    End If

                End If

                If preModel(i).ToUpper = "2PLM" Then
                    If extendedformat Then
                        PreCont(i) = CInt(temp(1))
                        preA(i, 1) = temp(4)
                        preB(i, 1) = temp(5)
                        preC(i, 1) = 0.0
                    Else
                        PreCont(i) = 1
                        preA(i, 1) = temp(3)
                        preB(i, 1) = temp(4)
                        preC(i, 1) = 0.0
                    End If

                End If

                If preModel(i).ToUpper = "3PLM" Then
                    If extendedformat Then
                        PreCont(i) = CInt(temp(1))
                        preA(i, 1) = temp(4)
                        preB(i, 1) = temp(5)
                        preC(i, 1) = temp(6)
                    Else
                        PreCont(i) = 1
                        preA(i, 1) = temp(3)
                        preB(i, 1) = temp(4)
                        preC(i, 1) = temp(5)
                    End If
                End If


            Next


            ' The ComboBox3 selection, not each item's own model, chooses the display columns, and
            ' every item is rewritten the same way. The ID read from the file is replaced by the
            ' sequential index. If the selection matches none of the three models, ListBox2 stays
            ' empty but the arrays remain loaded.
            If ComboBox3.Text.ToUpper = "1PLM" Then
                For i As Integer = 1 To preM

                    preItemID(i) = i


                    ' The row reads index, content, model, category, then b to three decimals, so
                    ' b = 0.5 shows as "0.500".
                    preParlines(i) = i & vbTab & PreCont(i) & vbTab & preModel(i) & vbTab & preCate(i) & vbTab & Format(preB(i, 1), "#0.000") & vbTab

                    ' Maximum was set to preM before the loop, so i never goes past the bar's
                    ' range.
                    ToolStripProgressBar3.Value = i
                    timing(i, preM)

                    ' Lets the form repaint and handle input while a long bank is being listed.
                    Application.DoEvents()

                    ListBox2.Items.Add(preParlines(i))
                Next
            End If

            If ComboBox3.Text.ToUpper = "2PLM" Then
                For i As Integer = 1 To preM

                    preItemID(i) = i

                    preParlines(i) = i & vbTab & PreCont(i) & vbTab & preModel(i) & vbTab & preCate(i) & vbTab & Format(preA(i, 1), "#0.000") & vbTab & Format(preB(i, 1), "#0.000") & vbTab

                    ToolStripProgressBar3.Value = i
                    timing(i, preM)

                    Application.DoEvents()

                    ListBox2.Items.Add(preParlines(i))
                Next
            End If

            If ComboBox3.Text.ToUpper = "3PLM" Then
                For i As Integer = 1 To preM

                    preItemID(i) = i
                    preParlines(i) = i & vbTab & PreCont(i) & vbTab & preModel(i) & vbTab & preCate(i) & vbTab & Format(preA(i, 1), "#0.000") & vbTab & Format(preB(i, 1), "#0.000") & vbTab & Format(preC(i, 1), "#0.000") & vbTab

                    ToolStripProgressBar3.Value = i
                    timing(i, preM)

                    Application.DoEvents()

                    ListBox2.Items.Add(preParlines(i))
                Next
            End If

            TextBox100.AppendText("[" & Now & "] Precalibrated item file, '" & wgi & "' has been loaded." & vbNewLine)


            TextBox100.AppendText("[" & Now & "] " & preM & " precalibrated items were loaded." & vbNewLine)

        Catch ex As Exception
            ' Both parse and file errors end up here. Items counted and read before the failure
            ' stay in the arrays.
            TextBox100.AppendText("[" & Now & "] MSTGen detected abnormalities in the item file, '" & wgi & "'." & vbNewLine)

            MessageBox.Show("Incorrect data or format in the line", "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Turns on the pre-item controls (Button8, ListBox2, TextBox12) while RadioButton2 is checked
    ''' and turns them off otherwise.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton2.Checked = True Then
            Button8.Enabled = True
            ListBox2.Enabled = True
            TextBox12.Enabled = True
        Else
            Button8.Enabled = False
            ListBox2.Enabled = False
            TextBox12.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Draws distinct items at random until preLength of them have been given, and scores each with
    ''' the probability from Prob3PLM at trueTheta. preLength must be between 1 and preM, or the
    ''' count never matches and the loop never ends. It returns one character per bank item: "1" or
    ''' "0" for a given item and a space for an item not given.
    ''' </summary>
    Private Function AdministerPreItems(ByVal trueTheta As Single)

        ' Sized preM so that indexes 1 to preM line up with the bank arrays.
        Dim itemscored(preM) As Integer
        Dim administered(preM) As Boolean
        Dim donesign As Boolean = False
        Dim xy As Integer = 0
        Dim retresponse As String
        Dim i As Integer
        Dim prob As Single
        Dim srand As Single

        While donesign = False

            ' Rnd returns a value in [0,1), so adding 0.0001 before Ceiling keeps the index at
            ' least 1. Example with preM = 20: Rnd = 0 gives Ceiling(0.0001) = 1, and Rnd =
            ' 0.99999 gives Ceiling(19.9999) = 20.
            i = Ceiling(Rnd() * preM + 0.0001)

            ' Guards the top edge, where the added 0.0001 could push the result to preM + 1.
            If i > preM Then
                i = preM
            End If

            ' An item already given is skipped and a new one is drawn. When preLength is close to
            ' preM, the last draws can take many tries.
            If administered(i) = False Then
                ' Items are loaded with a = 1 and c = 0 for 1PLM, and c = 0 for 2PLM, so this one
                ' three-parameter call covers all three models.
                prob = Prob3PLM(trueTheta, preA(i, 1), preB(i, 1), preC(i, 1))
                srand = Rnd()
                ' Scores 1 with probability prob.
                If prob >= srand Then
                    itemscored(i) = 1
                Else
                    itemscored(i) = 0
                End If
                administered(i) = True
                xy += 1
                If xy = preLength Then donesign = True

            End If

        End While

        ' Example: preM = 5, preLength = 2, item 2 scored 1 and item 4 scored 0. The loop builds "
        ' ", "1", " ", "0", " ", giving " 1 0 ".
        retresponse = ""

        For i = 1 To preM

            If administered(i) = False Then
                retresponse = retresponse & " "
            Else
                retresponse = retresponse & itemscored(i)
            End If

        Next

        Return (retresponse)

    End Function

    '***********************************************
    Private Sub ExitToolStripMenuItem_Click( _
     ByVal sender As System.Object, _
     ByVal e As System.EventArgs) _
     Handles ExitToolStripMenuItem.Click

        ' Closing the main form ends the application's message loop.
        Me.Close()

    End Sub

    '***********************************************
    Private Sub ToolStripMenuItem7_Click( _
     ByVal sender As Object, _
     ByVal e As EventArgs) _
     Handles ToolStripMenuItem7.Click

        ' Clearing FileName stops the dialog from showing the last path chosen.
        OpenFileDialog5.Filter = "MSTGen Syntax Files (*.mgs)|*.mgs|All Files (*.*)|*.*"
        OpenFileDialog5.FileName = ""


        ' AndAlso checks the name length only after the user has confirmed the dialog.
        If (OpenFileDialog5.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog5.FileName.Length > 0 Then

            ' The flag is reset before the load and read after it to choose between the success
            ' log line and the warning. A value left over from an earlier load would otherwise
            ' decide the message.
            syntaxError = False

            ' ProcessingModeOn and ProcessingModeOff bracket each loader in these handlers.
            ProcessingModeOn()

            readinSyntax(OpenFileDialog5.FileName)

            If syntaxError = False Then
                TextBox100.AppendText("[" & Now & "] Syntax file, '" & OpenFileDialog5.FileName & "'  has been loaded." & vbNewLine)
            Else
                TextBox100.AppendText("[" & Now & "] MSTGen detected abnormalities in the syntax file, '" & OpenFileDialog5.FileName & "'." & vbNewLine)
                MessageBox.Show("MSTGen detected abnormality in the syntax file.", "MSTGen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


            ProcessingModeOff()

        End If
    End Sub

    '***********************************************
    Private Sub ToolStripMenuItem8_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.BackColorChanged

    End Sub

    ''' <summary>
    ''' Runs a cue file and logs one line before and one after RunCue, so the log shows when the run
    ''' started and when it finished.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        OpenFileDialog6.Filter = "MSTGen Cue Files (*.cue)|*.cue|All Files (*.*)|*.*"
        OpenFileDialog6.FileName = ""

        If (OpenFileDialog6.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog6.FileName.Length > 0 Then
            ProcessingModeOn()

            TextBox100.AppendText("[" & Now & "] MSTGen started running the cue file, '" & OpenFileDialog6.FileName & "'." & vbNewLine)

            RunCue(OpenFileDialog6.FileName)

            TextBox100.AppendText("[" & Now & "] The cue file, '" & OpenFileDialog6.FileName & "', has been processed." & vbNewLine)

            ProcessingModeOff()
        End If
    End Sub

    ''' <summary>
    ''' Empties the examinee and item inputs, the theta grid and the item list, and unchecks
    ''' CheckBox3.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        TextBox_n.Clear()
        TextBox_m.Clear()
        TextBox9.Clear()
        TextBox8.Clear()
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox6.Clear()
        TextBox7.Clear()
        ThetaGrid.Rows.Clear()
        ItemBox.Items.Clear()
        CheckBox3.Checked = False
        TextBox3.Clear()
        TextBox4.Clear()

    End Sub

    ''' <summary>
    ''' Loads an examinee file through readinability and logs the examinee count n that it leaves
    ''' behind.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        OpenFileDialog2.Filter = "WinGen Examinee Data Files (*.wge)|*.wge|All Files (*.*)|*.*"
        OpenFileDialog2.FileName = ""

        If (OpenFileDialog2.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog2.FileName.Length > 0 Then
            ProcessingModeOn()

            Try

                readinability(OpenFileDialog2.FileName)

                TextBox100.AppendText("[" & Now & "] Examinee file, '" & OpenFileDialog2.FileName & "' has been loaded." & vbNewLine)
                TextBox100.AppendText("[" & Now & "] " & n & " examinees were loaded." & vbNewLine)

            Catch
                ' If readinability failed with file number 1 still open, closing it here frees
                ' that number for the next FileOpen.
                FileClose(1)

                TextBox100.AppendText("[" & Now & "] MSTGen detected abnormalities in the examinee file, '" & OpenFileDialog2.FileName & "'." & vbNewLine)

            End Try


            ProcessingModeOff()

        End If
    End Sub

    ''' <summary>
    ''' Unlike the examinee and module loaders, this handler has no Try or log lines of its own; it
    ''' hands the path straight to ReadInItem.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.Filter = "WinGen item parameter files (*.wgi; *.wgix)|*.wgi;*.wgix|All Files (*.*)|*.*"

        If (OpenFileDialog3.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog3.FileName.Length > 0 Then
            ProcessingModeOn()

            ReadInItem(OpenFileDialog3.FileName)

            ProcessingModeOff()
        End If
    End Sub

    ''' <summary>
    ''' Like the handler above, but it leaves TextBox12 alone.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton2.Checked = True Then

            Button8.Enabled = True
            ListBox2.Enabled = True

        Else

            Button8.Enabled = False
            ListBox2.Enabled = False

        End If
    End Sub

    Private Sub AboutToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem2.Click
        AboutBox1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Pools the parameters of the main item bank (m items) into three groups: a (slopes), b
    ''' (locations and thresholds) and c. Each model adds a set number of values to each group. It
    ''' then makes two passes, first for the means and then for the sample SDs. Both passes must
    ''' follow the same per-model rules so that every deviation matches a counted value.
    ''' </summary>
    Private Sub ComputeItemSummary()

        '='#########################################################
        'Compute & display mean & SD on the panel.
        '========================================================

        Dim intotala As Single
        Dim intotalb As Single
        Dim intotalc As Single
        Dim itema As Single
        Dim itemb As Single
        Dim itemc As Single

        Dim nitemsa As Integer
        Dim nitemsb As Integer
        Dim nitemsc As Integer
        Dim totaldifvara As Single
        Dim totaldifvarb As Single
        Dim totaldifvarc As Single
        Dim mysda As Double
        Dim mysdb As Double
        Dim mysdc As Double

        nitemsa = 0
        nitemsb = 0
        nitemsc = 0

        intotala = 0.0
        intotalb = 0.0
        intotalc = 0.0

        For i As Integer = 1 To m

            ' 1PLM adds only a b value; its slope is not counted in the a group.
            If model(i).ToUpper = "1PLM" Then
                intotalb = intotalb + b(i, 1)
                nitemsb = nitemsb + 1

            End If

            If model(i).ToUpper = "2PLM" Then
                intotala = intotala + a(i, 1)
                nitemsa = nitemsa + 1

                intotalb = intotalb + b(i, 1)
                nitemsb = nitemsb + 1


            End If

            If model(i).ToUpper = "3PLM" Then
                intotala = intotala + a(i, 1)
                nitemsa = nitemsa + 1

                intotalb = intotalb + b(i, 1)
                nitemsb = nitemsb + 1

                intotalc = intotalc + c(i, 1)
                nitemsc = nitemsc + 1

            End If

            'Subjected to a change with the new MC3PLM model
            'Given model, nDim, a, b, c
            'This covers slope (for all dimensions)
            If model(i).ToUpper = "MC3PLM" Then
                ' Each of the nDim slopes of an MC3PLM item counts as its own a value.
                For z As Integer = 1 To nDim
                    intotala = intotala + a(i, z)
                    nitemsa = nitemsa + 1

                Next

                intotalb = intotalb + b(i, 1)
                nitemsb = nitemsb + 1

                intotalc = intotalc + c(i, 1)
                nitemsc = nitemsc + 1

            End If

            If model(i).ToUpper = "GRM" Or model(i).ToUpper = "GPCM" Then
                intotala = intotala + a(i, 1)
                nitemsa = nitemsa + 1

                ' An item with cate(i) categories adds cate(i) - 1 thresholds. Example: 4
                ' categories add b(i,1) to b(i,3). One category or fewer adds nothing.
                For j As Integer = 1 To cate(i) - 1
                    intotalb = intotalb + b(i, j)
                    nitemsb = nitemsb + 1

                Next
            End If

            If model(i).ToUpper = "PCM" Then
                ' A PCM item adds a fixed slope of 1.0 to the a group, not a stored value.
                intotala = intotala + 1.0
                nitemsa = nitemsa + 1

                For j As Integer = 1 To cate(i) - 1
                    intotalb = intotalb + b(i, j)
                    nitemsb = nitemsb + 1
                Next

            End If

            If model(i).ToUpper = "RSM" Then

                intotalb = intotalb + b(i, 1)
                nitemsb = nitemsb + 1

                ' An RSM item adds one b location plus cate(i) - 1 values from c.
                For k As Integer = 1 To cate(i) - 1
                    intotalc = intotalc + c(i, k)
                    nitemsc = nitemsc + 1

                Next

            End If

            If model(i).ToUpper = "NRM" Then
                For j As Integer = 1 To cate(i) - 1
                    intotala = intotala + a(i, j)
                    nitemsa = nitemsa + 1

                    intotalb = intotalb + b(i, j)
                    nitemsb = nitemsb + 1

                Next

            End If

        Next


        ' The totals are Single, so a group with no values gives 0/0 = NaN rather than an error,
        ' and its label shows that result.
        itema = intotala / nitemsa
        itemb = intotalb / nitemsb
        itemc = intotalc / nitemsc

        '-------------------------------------------
        'Computing sd
        '-------------------------------------------
        totaldifvara = 0.0
        totaldifvarb = 0.0
        totaldifvarc = 0.0

        For i As Integer = 1 To m

            If model(i).ToUpper = "1PLM" Then
                totaldifvarb = totaldifvarb + CSng(((b(i, 1) - itemb) ^ 2))

            End If

            If model(i).ToUpper = "2PLM" Then
                totaldifvara = totaldifvara + CSng(((a(i, 1) - itema) ^ 2))
                totaldifvarb = totaldifvarb + CSng(((b(i, 1) - itemb) ^ 2))


            End If

            If model(i).ToUpper = "3PLM" Then
                totaldifvara = totaldifvara + CSng(((a(i, 1) - itema) ^ 2))
                totaldifvarb = totaldifvarb + CSng(((b(i, 1) - itemb) ^ 2))
                totaldifvarc = totaldifvarc + CSng(((c(i, 1) - itemc) ^ 2))


            End If

            'Subjected to a change with the new MC3PLM model
            'Given model, nDim, a, b, c
            'This covers slope (for all dimensions)
            If model(i).ToUpper = "MC3PLM" Then
                For z As Integer = 1 To nDim
                    totaldifvara = totaldifvara + CSng(((a(i, z) - itema) ^ 2))

                Next

                totaldifvarb = totaldifvarb + CSng(((b(i, 1) - itemb) ^ 2))
                totaldifvarc = totaldifvarc + CSng(((c(i, 1) - itemc) ^ 2))


            End If

            If model(i).ToUpper = "GRM" Or model(i).ToUpper = "GPCM" Then
                totaldifvara = totaldifvara + CSng(((a(i, 1) - itema) ^ 2))

                For j As Integer = 1 To cate(i) - 1

                    totaldifvarb = totaldifvarb + CSng(((b(i, j) - itemb) ^ 2))

                Next
            End If

            If model(i).ToUpper = "PCM" Then
                ' The fixed PCM slope of 1.0 counted in the first pass is matched here.
                totaldifvara = totaldifvara + CSng(((1.0 - itema) ^ 2))

                For j As Integer = 1 To cate(i) - 1

                    totaldifvarb = totaldifvarb + CSng(((b(i, j) - itemb) ^ 2))

                Next

            End If

            If model(i).ToUpper = "RSM" Then

                totaldifvarb = totaldifvarb + CSng(((b(i, 1) - itemb) ^ 2))

                For k As Integer = 1 To cate(i) - 1
                    totaldifvarc = totaldifvarc + CSng(((c(i, k) - itemc) ^ 2))

                Next

            End If

            If model(i).ToUpper = "NRM" Then
                For j As Integer = 1 To cate(i) - 1
                    totaldifvara = totaldifvara + CSng(((a(i, j) - itema) ^ 2))
                    totaldifvarb = totaldifvarb + CSng(((b(i, j) - itemb) ^ 2))

                Next

            End If

        Next

        ' Sample SD with an n - 1 divisor. Example: two 2PLM slopes of 1.0 and 1.4 give a mean of
        ' 1.2 and squared deviations of 0.04 + 0.04 = 0.08; 0.08 / 1 = 0.08, and its square root,
        ' 0.283, is shown. One value or none gives an SD of 0.
        If nitemsa > 1 Then
            mysda = totaldifvara / (nitemsa - 1)
            mysda = Math.Sqrt(mysda)

        Else
            mysda = 0.0
        End If

        If nitemsb > 1 Then
            mysdb = totaldifvarb / (nitemsb - 1)
            mysdb = Math.Sqrt(mysdb)
        Else
            mysdb = 0.0
        End If

        If nitemsc > 1 Then
            mysdc = totaldifvarc / (nitemsc - 1)
            mysdc = Math.Sqrt(mysdc)
        Else
            mysdc = 0.0
        End If

        Label37.Text = "a: " & "Mean=" & Format(itema, "0.000") & " / " & "SD=" & Format(mysda, "0.000")
        Label38.Text = "b: " & "Mean=" & Format(itemb, "0.000") & " / " & "SD=" & Format(mysdb, "0.000")
        Label39.Text = "c: " & "Mean=" & Format(itemc, "0.000") & " / " & "SD=" & Format(mysdc, "0.000")



    End Sub

    ''' <summary>
    ''' Only stores the chosen item parameter path in TextBox16; nothing is read here. The extended
    ''' format is listed first, so it is the default filter.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        OpenFileDialog10.FileName = ""
        OpenFileDialog10.Filter = "WinGen extended item parameter files (*.wgix)|*.wgix|WinGen item parameter files (*.wgi)|*.wgi|All Files (*.*)|*.*"

        If (OpenFileDialog10.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog10.FileName.Length > 0 Then
            TextBox16.Text = OpenFileDialog10.FileName

        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen usage file path in TextBox17 without reading it.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        OpenFileDialog11.FileName = ""
        OpenFileDialog11.Filter = "Item Usage Data File (tab-delimited) (*.scu)|*.scu|All Files (*.*)|*.*"

        If (OpenFileDialog11.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog11.FileName.Length > 0 Then
            TextBox17.Text = OpenFileDialog11.FileName
        End If

    End Sub

    ''' <summary>
    ''' Unchecking CheckBox3 empties TextBox3, so its value is not left in place once the option is
    ''' off.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox3.Checked = False Then
            TextBox3.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Stores the chosen examinee score file path in TextBox49.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        OpenFileDialog12.FileName = ""
        OpenFileDialog12.Filter = "WinGen examinee score file (*.wge)|*.wge|All Files (*.*)|*.*"

        If (OpenFileDialog12.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog12.FileName.Length > 0 Then
            TextBox49.Text = OpenFileDialog12.FileName
        End If
    End Sub

    ''' <summary>
    ''' GroupBox2 is enabled only while RadioButton22 is checked.
    ''' </summary>
    Private Sub RadioButton22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton22.Checked Then

            GroupBox2.Enabled = True

        Else

            GroupBox2.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen exposure parameter file path in TextBox19.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        OpenFileDialog13.FileName = ""
        OpenFileDialog13.Filter = "SimulCAT Exposure Parameter file (*.sce)|*.sce|All Files (*.*)|*.*"

        If (OpenFileDialog13.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog13.FileName.Length > 0 Then
            TextBox19.Text = OpenFileDialog13.FileName
        End If
    End Sub

    ''' <summary>
    ''' Either control is enough to enable GroupBox11, so clearing RadioButton201 leaves the group
    ''' enabled while CheckBox23 is checked.
    ''' </summary>
    Private Sub RadioButton201_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox23.Checked = True Or RadioButton201.Checked = True Then
            GroupBox11.Enabled = True
        Else
            GroupBox11.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' GroupBox14 is enabled only while RadioButton52 is checked.
    ''' </summary>
    Private Sub RadioButton52_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton52.Checked = True Then
            GroupBox14.Enabled = True
        Else
            GroupBox14.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' CheckBox401 and TextBox401 can be used only while CheckBox4 is checked.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            CheckBox401.Enabled = True
            TextBox401.Enabled = True

        Else
            CheckBox401.Enabled = False
            TextBox401.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Loads a module file through ReadInModuleFile and logs the module count nModule that it
    ''' leaves behind.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        OpenFileDialog14.Filter = "MSTGen Module Files (*.MGM)|*.mgm|All Files (*.*)|*.*"
        OpenFileDialog14.FileName = ""


        If (OpenFileDialog14.ShowDialog() = DialogResult.OK) AndAlso OpenFileDialog14.FileName.Length > 0 Then

            ProcessingModeOn()

            Try

                ReadInModuleFile(OpenFileDialog14.FileName)

                TextBox100.AppendText("[" & Now & "] Module data file, '" & OpenFileDialog14.FileName & "' has been loaded." & vbNewLine)
                TextBox100.AppendText("[" & Now & "] " & nModule & " modules were loaded." & vbNewLine)


            Catch
                ' If the load failed with file number 161 still open, closing it here frees that
                ' number for the next load.
                FileClose(161)

                TextBox100.AppendText("[" & Now & "] MSTGen detected abnormalities in the module file, '" & OpenFileDialog14.FileName & "'." & vbNewLine)

            End Try


            ProcessingModeOff()

        End If
    End Sub


End Class
