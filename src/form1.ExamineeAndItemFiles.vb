' Loads and saves examinee theta files and item parameter files, and handles several of the form's
' menu, button, list and text events. readinability splits each tab-separated examinee line into
' an ID and up to five values, fills ThetaGrid and Persons, trims unused theta columns and then
' calls ComputeDescriptTheta. ReadInItem reads an item file twice: first to count lines into m,
' then into parlines. It parses each line by model, rebuilds the item arrays and Itempool, and
' rewrites parlines in the long tab layout. The save handlers print ThetaGrid rows or parlines
' back out, so they depend on n, nDim, m and parlines set by an earlier read.
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Private Sub sort(ByVal nCategories As Integer, ByVal parameter As String, ByVal i As Integer)
        ' values holds nCategories - 1 entries. Columns 1 to nCategories - 1 of row i are sorted
        ' ascending, and column 0 is untouched. For example, nCategories = 4 sorts columns 1, 2 and
        ' 3. Any parameter other than "a", "b" or "c" leaves every array unchanged.
        Dim values(nCategories - 2) As Single
        Dim j As Integer

        ' Column j + 1 maps to slot j, so values(0) holds column 1; with nCategories = 1, values
        ' is empty, both loops skip and the row stays as it was.
        For j = 0 To nCategories - 2
            If parameter = "a" Then values(j) = a(i, j + 1)
            If parameter = "b" Then values(j) = b(i, j + 1)
            If parameter = "c" Then values(j) = c(i, j + 1)
        Next

        Array.Sort(values)

        For j = 0 To nCategories - 2
            If parameter = "a" Then a(i, j + 1) = values(j)
            If parameter = "b" Then b(i, j + 1) = values(j)
            If parameter = "c" Then c(i, j + 1) = values(j)
        Next

    End Sub
    Private Sub Genres()

    End Sub

    Private Sub readinability(wga As String)
        Dim wgaLineString() As System.String

        Dim wgaElement(5) As String
        Dim wgaLine As System.String
        Dim wgaUb As System.Int32
        Dim k As Integer


        'Clear grid view
        nDim = 5
        ' nDim starts at 5 so the grid is built with all five theta columns; the read loop resets
        ' it for every line, so after the loop it reflects the last line read.
        ThetaGrid.Columns.Clear()
        Persons.Clear()

        ThetaGrid.Columns.Add("ID", "ID")
        ThetaGrid.RowHeadersVisible = False

        For k = 1 To nDim
            Dim columnName = "theta_" & k
            Dim headerText = "θ" & k
            ThetaGrid.Columns.Add(columnName, headerText)

        Next k

        ThetaGrid.AutoResizeColumns()

        wgaUb = 2 - 1 'Upper bound of the string array.
        ReDim wgaLineString(wgaUb)

        ToolStripStatusLabel15.Text = ("Processing")

        FileOpen(1, wga, OpenMode.Input)
        n = 0


        Do While Not EOF(1)

            wgaLine = LineInput(1)

            If wgaLine = "" Then 'if line is blank, exit the file reading loop
                Exit Do
            End If
            ' n counts only the lines before the first blank one, and it is the row count that the
            ' examinee save handler walks.
            n = n + 1
            wgaLineString = wgaLine.Split(vbTab)
            ' Slots 2 to 5 are blanked so values from a longer earlier line do not carry into a
            ' shorter one; slots 0 and 1 are overwritten just below.
            Array.Clear(wgaElement, 2, 4)

            ' wgaUb becomes the field count, for example "P1<tab>0.5<tab>1.2" splits into three
            ' fields and gives 3.
            wgaUb = UBound(wgaLineString) + 1

            wgaElement(1) = wgaLineString(1)
            wgaElement(0) = wgaLineString(0)

            ' Two fields means an ID and one value. With three or more, field 2 goes through CSng
            ' and back, which rewrites its number text and throws on non-numeric text. Three
            ' fields, or more than six, match no Case and keep nDim = 2.
            If wgaUb = 2 Then
                nDim = 1
            Else
                wgaElement(2) = CStr(CSng(wgaLineString(2)))
                nDim = 2
                Select Case wgaUb
                    Case 6
                        ' Values are taken left to right and stop at the first empty field, so
                        ' nDim is the count of leading non-empty values; fields 3 and 4 filled
                        ' with 5 empty gives nDim = 4.
                        If wgaLineString(3) <> "" Then
                            wgaElement(3) = CStr(CSng(wgaLineString(3)))
                            nDim = 3
                            If wgaLineString(4) <> "" Then
                                wgaElement(4) = CStr(CSng(wgaLineString(4)))
                                nDim = 4
                                If wgaLineString(5) <> "" Then
                                    wgaElement(5) = CStr(CSng(wgaLineString(5)))
                                    nDim = 5
                                End If
                            End If
                        End If

                        wgaElement(2) = CStr(CSng(wgaLineString(2)))

                    Case 5
                        If wgaLineString(3) <> "" Then
                            wgaElement(3) = CStr(CSng(wgaLineString(3)))
                            nDim = 3
                            If wgaLineString(4) <> "" Then
                                wgaElement(4) = CStr(CSng(wgaLineString(4)))
                                nDim = 4
                            End If
                        End If

                        wgaElement(2) = CStr(CSng(wgaLineString(2)))

                    Case 4
                        If wgaLineString(3) <> "" Then
                            wgaElement(3) = CStr(CSng(wgaLineString(3)))
                            nDim = 3
                        End If
                        wgaElement(2) = CStr(CSng(wgaLineString(2)))


                End Select


            End If


            ' The grid row gets all six slots, blanks included, while Persons gets only the ID and
            ' field 1, which is stored in both theta and dScore.
            ThetaGrid.Rows.Add(wgaElement)
            Persons.Add(New Person(wgaElement(0), ""))
            Persons(Persons.Count - 1).theta.Add(wgaElement(1))
            Persons(Persons.Count - 1).dScore = wgaElement(1)
        Loop

        ' Columns are trimmed by the nDim of the last line read, and nDim = 5 removes none. For
        ' nDim = 1 the two remaining columns are sized to fill the grid width.
        If nDim = 1 Then
            ThetaGrid.Columns.Remove("theta_5")
            ThetaGrid.Columns.Remove("theta_4")
            ThetaGrid.Columns.Remove("theta_3")
            ThetaGrid.Columns.Remove("theta_2")
            ThetaGrid.Columns(0).Width = 80
            ThetaGrid.Columns(1).Width = ThetaGrid.Width - ThetaGrid.Columns(0).Width
        End If
        If nDim = 2 Then
            ThetaGrid.Columns.Remove("theta_5")
            ThetaGrid.Columns.Remove("theta_4")
            ThetaGrid.Columns.Remove("theta_3")
        End If
        If nDim = 3 Then
            ThetaGrid.Columns.Remove("theta_5")
            ThetaGrid.Columns.Remove("theta_4")
        End If
        If nDim = 4 Then
            ThetaGrid.Columns.Remove("theta_5")
        End If
        FileClose(1)

        ' ComputeDescriptTheta runs only after the file is closed and the grid holds every row.
        ComputeDescriptTheta()
        ToolStripStatusLabel15.Text = ("Ready")
    End Sub

    Private Sub ReadInItem(ByVal wgi As Object)
        Dim v As System.String
        Dim p() As System.String
        Dim i As Integer
        Dim long_format As Boolean = False


        Try
            time_started = Now
            ''updated 11Aug2021
            If wgi.ToString().ToLower().Substring(wgi.ToString().Length - 4, 4) = "wgix" Then
                long_format = True
            End If


            FileOpen(2, wgi, OpenMode.Input)
            ' The first pass only counts lines up to the first blank one; m is decremented there
            ' because it was incremented before the blank line was seen.
            m = 0
            Do While Not EOF(2)
                m = m + 1
                v = LineInput(2)
                If v = "" Then
                    m = m - 1
                    Exit Do
                End If

            Loop
            FileClose(2)

            FileOpen(2, wgi, OpenMode.Input)

            ' parlines is used from 1 to m with slot 0 unused. Appending two tabs makes each Split
            ' below yield two extra empty fields at the end.
            ReDim parlines(m)
            ItemBox.Items.Clear()
            Itempool.Clear()

            For i = 1 To m
                parlines(i) = LineInput(2) & vbTab & vbTab
            Next
            FileClose(2)

            ' ReDim without Preserve discards earlier contents, so every item array restarts at
            ' zero for the m new items, and only column 1 of a, b and c is set below.
            ReDim b(m, 10), a(m, 10), c(m, 10), delta(m), cont(m), model(m), cate(m), non(m, 1000), difabc(2, m), itemID(m)

            Dim parline As System.String

            ToolStripProgressBar3.Minimum = 0
            ToolStripProgressBar3.Maximum = m

            ' Model text is upper-cased, so "2plm" in the file matches. A model matching none of
            ' the four cases leaves cont, a, b, c and delta at zero for that item.
            For i = 1 To m


                parline = parlines(i)
                p = parline.Split(vbTab)

                itemID(i) = p(0)

                If long_format Then
                    model(i) = p(2).ToUpper()
                    cate(i) = p(3).ToUpper()
                Else
                    model(i) = p(1).ToUpper()
                    cate(i) = p(2).ToUpper()
                End If

                ' Short format fixes cont at 1 and reads b from field 3; long format reads cont
                ' from field 1 and b from field 4. For 1PLM, a is 1 and c is 0 in both.
                If (model(i).ToUpper = "1PLM") Then

                    If long_format Then
                        cont(i) = CInt(p(1))
                        a(i, 1) = 1
                        b(i, 1) = CSng(p(4))
                        c(i, 1) = 0
                    Else
                        cont(i) = 1
                        a(i, 1) = 1
                        b(i, 1) = CSng(p(3))
                        c(i, 1) = 0
                    End If
                End If

                If (model(i).ToUpper = "2PLM") Then

                    If long_format Then
                        cont(i) = CInt(p(1))
                        a(i, 1) = CSng(p(4))
                        b(i, 1) = CSng(p(5))
                        c(i, 1) = 0
                    Else
                        cont(i) = 1
                        a(i, 1) = CSng(p(3))
                        b(i, 1) = CSng(p(4))
                        c(i, 1) = 0
                    End If
                End If

                If (model(i).ToUpper = "3PLM") Then

                    If long_format Then
                        cont(i) = CInt(p(1))
                        a(i, 1) = CSng(p(4))
                        b(i, 1) = CSng(p(5))
                        c(i, 1) = CSng(p(6))
                    Else
                        cont(i) = 1
                        a(i, 1) = CSng(p(3))
                        b(i, 1) = CSng(p(4))
                        c(i, 1) = CSng(p(5))
                    End If
                End If

                ' DRFM3 also fills delta, from field 7 in long format or field 6 in short format.
                If (model(i).ToUpper = "DRFM3") Then

                    If long_format Then
                        cont(i) = CInt(p(1))
                        a(i, 1) = CSng(p(4))
                        b(i, 1) = CSng(p(5))
                        If CDbl(p(6)) = 1 Then p(6) = 0 'for some reason guessing is fixed to 0 in the nrm item file, it was a typo
                        c(i, 1) = CSng(p(6))
                        delta(i) = CSng(p(7))
                    Else
                        cont(i) = 1
                        a(i, 1) = CSng(p(3))
                        b(i, 1) = CSng(p(4))
                        c(i, 1) = CSng(p(5))
                        delta(i) = CSng(p(6))
                    End If

                End If

            Next

            ' itemID is overwritten with the 1-based position, so IDs from the file are not kept
            ' past this point; Itempool index i - 1 pairs with array index i.
            For i = 1 To m
                itemID(i) = i

                Itempool.Add(New Item(itemID(i), cont(i), model(i), D, Format(a(i, 1), "#0.000"), Format(b(i, 1), "#0.000"), Format(c(i, 1), "#0.000"), "1", -99, ""))
                Itempool(i - 1).delta = delta(i)

                If Itempool(i - 1).model.ToUpper = "1PLM" Then
                    ' parlines is rebuilt in the long layout (position, cont, model, cate, then
                    ' the model's values), which the wgix check above reads back. "#0.000" gives
                    ' three decimals, for example 1.5 becomes 1.500.
                    parlines(i) = i & vbTab & cont(i) & vbTab & model(i) & vbTab & cate(i) & vbTab & Format(b(i, 1), "#0.000") & vbTab

                ElseIf Itempool(i - 1).model.ToUpper = "2PLM" Then
                    parlines(i) = i & vbTab & cont(i) & vbTab & model(i) & vbTab & cate(i) & vbTab & Format(a(i, 1), "#0.000") _
        & vbTab & Format(b(i, 1), "#0.000") & vbTab

                ElseIf Itempool(i - 1).model.ToUpper = "3PLM" Then
                    parlines(i) = i & vbTab & cont(i) & vbTab & model(i) & vbTab & cate(i) & vbTab & Format(a(i, 1), "#0.000") _
        & vbTab & Format(b(i, 1), "#0.000") & vbTab & Format(c(i, 1), "#0.000") & vbTab

                ElseIf Itempool(i - 1).model.ToUpper = "DRFM3" Then
                    parlines(i) = i & vbTab & cont(i) & vbTab & model(i) & vbTab & cate(i) & vbTab & Format(a(i, 1), "#0.000") _
        & vbTab & Format(b(i, 1), "#0.000") & vbTab & Format(c(i, 1), "#0.000") & vbTab & Format(Itempool(i - 1).delta, "#0.000") & vbTab


                End If
                ' ItemBox gets one entry per item in order, so ItemBox index k maps to array index
                ' k + 1, which ItemBox_SelectedIndexChanged relies on.
                ToolStripProgressBar3.Value = i
                timing(i, m)
                System.Windows.Forms.Application.DoEvents()
                ItemBox.Items.Add(parlines(i))
            Next

            ' These log lines and ComputeItemSummary run only when every line parsed.
            TextBox100.AppendText("[" & Now & "] " & "Item file, '" & wgi & "' has been loaded." & vbCrLf)
            TextBox100.AppendText("[" & Now & "] " & m & " items were loaded." & vbCrLf)
            ComputeItemSummary()

        Catch exp As Exception
            ' Any failure lands here, including a bad number, a missing field or a short file
            ' name, and the item arrays may already be ReDimmed and partly filled.
            TextBox100.AppendText("[" & Now & "] " & "MSTGen detected abnormalities in the item file, '" & wgi & "'." & vbCrLf)
            MessageBox.Show("Incorrect data or format in the line", "ERROR")

        End Try
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The help file path is built from the application's startup folder.
        Help.ShowHelp(Me, Application.StartupPath & "\wingen.hlp")
    End Sub

    Private Sub ExamineeDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim s As System.Int32
        Dim v As System.Object
        Dim i As System.Int32

        SaveFileDialog2.Filter = "WinGen Examinee Data Files (*.wge)|*.wge|All Files (*.*)|*.*"

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog2.FileName.Length > 0 Then
                ' File 11 gets one tab-separated line per grid row: cells 0 and 1, then cells 2 to
                ' nDim.
                FileOpen(11, SaveFileDialog2.FileName, OpenMode.Output)

                time_started = Now
                ToolStripStatusLabel15.Text = ("Processing")

                ToolStripProgressBar3.Minimum = 0
                ' The maximum is n - 1 because rows are indexed from 0, and 0 with no rows.
                ToolStripProgressBar3.Maximum = Math.Max(0, n - 1)

                For s = 0 To n - 1
                    v = ThetaGrid.Rows(s).Cells(0).Value & vbTab & ThetaGrid.Rows(s).Cells(1).Value
                    If nDim >= 2 Then
                        For i = 2 To nDim
                            v = v + (vbTab & ThetaGrid.Rows(s).Cells(i).Value)
                        Next
                    End If

                    PrintLine(11, v)
                    ' With more than 10000 rows the bar moves only when s is a multiple of 5000. s
                    ' / 5000 is floating division compared with its rounded value, so s = 10000
                    ' gives 2 = 2, while s = 7500 gives 1.5 against 2.
                    If s / 5000 = CInt(s / 5000) Or n <= 10000 Then
                        ToolStripProgressBar3.Value = s
                        System.Windows.Forms.Application.DoEvents()
                        ' timing gets s + 1 because s is 0-based while the count is n.
                        timing(s + 1, n)
                    End If
                Next

                ToolStripStatusLabel15.Text = ("Ready")
                ToolStripProgressBar3.Value = 0
                FileClose(11)
            End If
        End If
    End Sub

    Private Sub ItemParameterDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click, ItemToolStripMenuItem1.Click
        Dim s As Integer

        SaveFileDialog3.Filter = "WinGen extended item paramater files (*.wgix)|*.wgix|All Files (*.*)|*.*"

        If SaveFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog3.FileName.Length > 0 Then
                FileOpen(22, SaveFileDialog3.FileName, OpenMode.Output)

                ' parlines is printed from 1 to m, so items loaded by ReadInItem save in the long
                ' layout, which reloads through a .wgix name.
                For s = 1 To m
                    PrintLine(22, parlines(s))
                Next s

                FileClose(22)
            End If
        End If
    End Sub

    Private Sub saveItemParameters_syntax()
        Dim s As Integer
        Dim filePathOut As String
        If toggle_GeneralUse = False Then
            ' The output goes beside the TextBox4 file, with the same base name and a .wgix
            ' extension, the layout of parlines. Nothing is written when toggle_GeneralUse is True.
            filePathOut = System.IO.Path.GetDirectoryName(TextBox4.Text) & "\" & System.IO.Path.GetFileNameWithoutExtension(TextBox4.Text) & ".wgix"

            ' OpenMode.Output replaces any existing file at that path.
            FileOpen(22, filePathOut, OpenMode.Output)

            For s = 1 To m
                PrintLine(22, parlines(s))
            Next s

            FileClose(22)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub histogram()

        Form2.ShowDialog()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        ' n counts the rows read into ThetaGrid, so n <= 0 means there are no theta values to
        ' plot.
        If n <= 0 Then
            MessageBox.Show("Please generate/read-in theta values first. Plotting has been aborted.", "Plotting Aborted", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        histogram()

    End Sub

    Private Sub ItemBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemBox.SelectedIndexChanged
        Dim line As String
        Dim i As System.Int32
        Dim k As System.Int32

        ' SelectedIndices are 0-based while model is 1-based, hence the + 1 below.
        k = ItemBox.SelectedIndices.Count

        For i = 1 To k
            ' The whole selection is checked before anything is shown, so one item of any other
            ' model ends the handler with ListBox1 left unchanged.
            If model(ItemBox.SelectedIndices(i - 1) + 1) = "1PLM" Or model(ItemBox.SelectedIndices(i - 1) + 1) = "2PLM" Or model(ItemBox.SelectedIndices(i - 1) + 1) = "3PLM" Then

            Else
                MsgBox("Items that are not of unidimensional dichatomous response have been selected. Multiple file readin mode should be used to introduce DIF for polytomous/multidimensional models")
                Exit Sub
            End If

        Next

        ListBox1.Items.Clear()

        line = "Item" & vbTab & "a" & vbTab & "b" & vbTab & "c" & vbTab & "DIF_a" & vbTab & "DIF_b" & vbTab & "DIF_c"

        ListBox1.Items.Add(line)

        For i = 1 To k
            ' Each DIF column shows difabc minus the item's own value, for example difabc 1.200
            ' against an a of 1.000 shows 0.200.
            line = itemID(ItemBox.SelectedIndices(i - 1) + 1) & vbTab & Format(a(ItemBox.SelectedIndices(i - 1) + 1, 1), "#0.000") _
                & vbTab & Format(b(ItemBox.SelectedIndices(i - 1) + 1, 1), "#0.000") _
                & vbTab & Format(c(ItemBox.SelectedIndices(i - 1) + 1, 1), "#0.000") _
                & vbTab & Format(difabc(0, ItemBox.SelectedIndices(i - 1) + 1) - a(ItemBox.SelectedIndices(i - 1) + 1, 1), "#0.000") _
                & vbTab & Format(difabc(1, ItemBox.SelectedIndices(i - 1) + 1) - b(ItemBox.SelectedIndices(i - 1) + 1, 1), "#0.000") _
                & vbTab & Format(difabc(2, ItemBox.SelectedIndices(i - 1) + 1) - c(ItemBox.SelectedIndices(i - 1) + 1, 1), "#0.000")

            ListBox1.Items.Add(line)
        Next

    End Sub

    Private Sub textbox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only a non-empty TextBox21 triggers the subtraction. An empty TextBox211 or any
            ' non-numeric text makes CSng throw and shows the message.
            If TextBox21.Text <> "" Then
                TextBox22.Text = CSng(TextBox21.Text) - CSng(TextBox211.Text)
            End If
        Catch ex As Exception
            MsgBox("Please input valid number")
        End Try
    End Sub

    Private Sub textbox15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only a non-empty TextBox47 triggers the subtraction. An empty or non-numeric
            ' TextBox43 makes CSng throw and shows the message.
            If TextBox47.Text <> "" Then
                TextBox46.Text = CSng(TextBox47.Text) - CSng(TextBox43.Text)
            End If
        Catch ex As Exception
            MsgBox("Please input valid number")
        End Try
    End Sub

    Private Sub textbox18_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only a non-empty TextBox51 triggers the subtraction. An empty or non-numeric
            ' TextBox52 makes CSng throw and shows the message.
            If TextBox51.Text <> "" Then
                TextBox44.Text = CSng(TextBox51.Text) - CSng(TextBox52.Text)
            End If
        Catch ex As Exception
            MsgBox("Please input valid number")
        End Try
    End Sub

End Class
