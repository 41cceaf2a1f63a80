' Generates a simulated set of test items from the parameter distributions chosen on the form.
' Depending on CheckBox2, it either replaces the current set or appends new items after it.
' GenItem reads the item count, the category count, the model and the distribution settings from
' the controls. It draws the a, b and c parameters into the shared form arrays, builds one
' tab-separated line per item in parlines and ItemBox, and adds one Item per new entry to
' Itempool. The shared count m must match the filled length of these arrays; in append mode it
' grows only after the new items are drawn and listed, because every loop uses the old m as its
' offset. In both branches the UI is locked during generation, then ComputeItemSummary runs and
' the UI is unlocked.
Option Explicit On
Partial Public Class form1
    Inherits Form

    ''' <summary>
    ''' CheckBox2 chooses the mode. Unchecked, all items are replaced by m0 new ones with ids 1 to
    ''' m0. Checked, the existing m items are kept and m0 more are added with ids m+1 to m+m0.
    ''' </summary>
    Sub GenItem()

        Dim a_par1, c_par1 As Single
        Dim a_par2, c_par2 As Single
        ' Range, Range1 and Range2 are the second setting minus the first for b, a and c, and only
        ' the uniform draws use them.
        Dim Range, Range1, Range2 As Single
        Dim j, k As Integer
        Dim m0 As Integer
        ' minmax (TextBox10) and minmax1 (TextBox2) hold the two b settings: minimum and maximum
        ' for uniform, mean and standard deviation for normal, and the two random_beta arguments
        ' for beta.
        Dim minmax As Single
        Dim minmax1 As Single
        ' firstDraw is True only for the first random_beta call of each beta loop and False for
        ' every later call in that loop.
        Dim firstDraw As Boolean

        If CheckBox2.Checked = False Then

            ' Only errors whose Err.Number is 13 are caught, which CInt raises for text that is
            ' not a number; any other exception from these conversions propagates out of GenItem.
            Try
                ' m itself changes only when the arrays are sized for it below.
                m0 = CInt(TextBox_m.Text)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please specify the number of items first", "Error")
                Exit Sub
            End Try

            Dim i0 As Integer

            Try
                ' i0 is parsed only to reject non-integer text early; the content ID actually
                ' stored is parsed again from TextBox13 for each item.
                i0 = CInt(TextBox13.Text)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("The content ID must be an integer between 1 and 999", "Error")
                Exit Sub
            End Try

            Try
                ' category is a shared field set before any drawing, because sort and the listing
                ' loops below read it to decide how many thresholds to print.
                category = CInt(ComboBox1.Text)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please specify the number of response categories first", "Error")
                Exit Sub
            End Try

            If ComboBox3.Text = "" Then
                MessageBox.Show("Please select model first", "Error")
                Exit Sub
            End If

            ' ReDim without Preserve drops every earlier parameter and id and resets the arrays to
            ' default values. cont therefore stays 0 for every model except 3PLM and D-SCORING,
            ' which set it below. Slot 0 of each per-item array is never filled; items occupy 1 to
            ' m.
            Try
                m = m0
                ReDim parlines(0 To m)
                ReDim cate(0 To m)
                ReDim model(0 To m)
                ReDim a(0 To m, 0 To 10)
                ReDim b(0 To m, 0 To 10)
                ReDim c(0 To m, 0 To 10)
                ReDim cont(0 To m)
                ReDim difabc(0 To 2, 0 To m)
                ReDim itemID(0 To m)
            Catch ex As Exception
                MessageBox.Show("The system resource on your machine is not sufficient to process the number of examinees/items. Please reduce the number of examinees/items or try to run the process on another machine with more available system resource.", "WARNING")
                TabControl1.Enabled = True
                Exit Sub
            End Try

            ' Both the list and the pool start empty, so the pool loop after this branch adds all
            ' m new items.
            ItemBox.Items.Clear()

            Itempool.Clear()

            ToolStripProgressBar3.Minimum = 0
            ' The maximum matches the last value j reaches in the listing loops, which run from 1
            ' to m.
            ToolStripProgressBar3.Maximum = m

            Try
                ' b is parsed for every model because every model draws b. If the ComboBox4 text
                ' matches none of the three names, the catch exits without any message.
                minmax = CSng(TextBox10.Text)
                minmax1 = CSng(TextBox2.Text)
                Range = minmax1 - minmax
            Catch ex As Exception When Err.Number = 13
                If ComboBox4.Text.ToLower = "uniform" Then MessageBox.Show("Please check minimum and maximum of the range for Par.b", "Error")
                If ComboBox4.Text.ToLower = "normal" Then MessageBox.Show("Please check the mean and the standard deviation for Par.b", "Error")
                If ComboBox4.Text.ToLower = "beta" Then MessageBox.Show("Please check a and b for Par.b", "Error")
                Exit Sub
            End Try

            ' 1PLM, PCM and RSM draw no a, so their a settings are not parsed, and a stays 0 for
            ' those items.
            If ComboBox3.Text.ToUpper <> "1PLM" And ComboBox3.Text.ToUpper <> "PCM" And ComboBox3.Text.ToUpper <> "RSM" Then
                Try
                    a_par1 = CSng(TextBox1.Text)
                    a_par2 = CSng(TextBox5.Text)
                    Range1 = a_par2 - a_par1
                Catch ex As Exception When Err.Number = 13
                    If ComboBox2.Text.ToLower = "uniform" Then MessageBox.Show("Please check minimum and maximum of the range for Par.a", "Error")
                    If ComboBox2.Text.ToLower = "normal" Then MessageBox.Show("Please check the mean and the standard deviation for Par.a", "Error")
                    If ComboBox2.Text.ToLower = "beta" Then MessageBox.Show("Please check a and b for Par.a", "Error")
                    Exit Sub
                End Try
            End If

            ' These are the same three models that draw c below; every other model keeps c at 0.
            If ComboBox3.Text.ToUpper = "3PLM" Or ComboBox3.Text.ToUpper = "RSM" Or ComboBox3.Text.ToUpper = "MC3PLM" Then

                Try
                    c_par1 = CSng(TextBox7.Text)
                    c_par2 = CSng(TextBox6.Text)
                    Range2 = c_par2 - c_par1
                Catch ex As Exception When Err.Number = 13
                    If ComboBox5.Text.ToLower = "uniform" Then MessageBox.Show("Please check minimum and maximum of the range for Par.c", "Error")
                    If ComboBox5.Text.ToLower = "normal" Then MessageBox.Show("Please check the mean and the standard deviation for Par.c", "Error")
                    If ComboBox5.Text.ToLower = "beta" Then MessageBox.Show("Please check a and b for Par.c", "Error")
                    Exit Sub
                End Try
            End If

            ' Locking the tabs and menu lets the DoEvents calls below repaint the status and
            ' progress bar while the user cannot start another action mid-run.
            TabControl1.Enabled = False
            MenuStrip1.Enabled = False

            ' Recorded just before drawing starts, ahead of the timing calls in the listing loops.
            time_started = Now

            ToolStripStatusLabel18.Image = My.Resources.red_pencil
            ToolStripStatusLabel15.Text = "Processing"
            ' Lets the "Processing" label and icon paint before the long loops start.
            Application.DoEvents()

            ' No Exit Sub lies between here and EndUpdate in this branch, so the list always
            ' resumes drawing.
            ItemBox.BeginUpdate()

            ' NRM draws b in columns 1 to 10 and every other model in columns 1 to 9, so the drawn
            ' columns cover category values up to 10.
            If ComboBox3.Text.ToUpper = "NRM" Then
                If ComboBox4.Text.ToLower = "uniform" Then
                    ' Each drawing loop also writes cate and model, so whichever b loop runs
                    ' labels all m items, and the a and c loops write the same values again.
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 10
                            ' Uniform between minmax and minmax1. For example, minmax -2 and
                            ' minmax1 2 give Range 4, and Rnd 0.25 gives 4 × 0.25 − 2 = −1.
                            b(j, k) = Range * Rnd() + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text.ToLower = "normal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 10
                            ' minmax is the mean and minmax1 the standard deviation. For example,
                            ' a normal draw of 1.5 with mean 0 and SD 0.8 gives 1.2.
                            b(j, k) = random_norm() * minmax1 + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text.ToLower = "beta" Then
                    firstDraw = True
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 10
                            ' The beta draw is scaled by 6 and shifted by −3. For example, 0.25
                            ' becomes −1.5 and 0.5 becomes 0.
                            b(j, k) = random_beta(minmax, minmax1, firstDraw) * 6 - 3
                            firstDraw = False
                        Next
                    Next
                End If
            Else
                ' Every model except NRM uses this block, filling columns 1 to 9.
                If ComboBox4.Text.ToLower = "uniform" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            b(j, k) = Range * Rnd() + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text.ToLower = "normal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            b(j, k) = random_norm() * minmax1 + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text.ToLower = "beta" Then
                    firstDraw = True
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            b(j, k) = random_beta(minmax, minmax1, firstDraw) * 6 - 3
                            firstDraw = False
                        Next
                    Next
                End If
            End If

            ' a is drawn for every model except NRM, 1PLM, PCM and RSM, in columns 1 to 9; NRM
            ' gets its own 10-column block below. A ComboBox2 value other than the three handled
            ' names leaves a at 0.
            If ComboBox3.Text.ToUpper <> "NRM" And ComboBox3.Text.ToUpper <> "1PLM" And ComboBox3.Text.ToUpper <> "PCM" And ComboBox3.Text.ToUpper <> "RSM" Then
                If ComboBox2.Text.ToLower = "uniform" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            a(j, k) = Range1 * Rnd() + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text.ToLower = "normal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            ' a_par1 is the mean and a_par2 the standard deviation of the normal
                            ' draw.
                            a(j, k) = random_norm() * a_par2 + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text.ToLower = "lognormal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            ' The normal draw is exponentiated, so a_par1 and a_par2 are the mean
                            ' and SD on the log scale. For example, a draw of 0 with a_par1 0
                            ' gives a = exp(0) = 1.
                            a(j, k) = Math.Exp(random_norm() * a_par2 + a_par1)
                        Next
                    Next
                End If
            End If

            ' NRM prints category a values per item, so it fills one more column than the other
            ' models.
            If ComboBox3.Text.ToUpper = "NRM" Then
                If ComboBox2.Text.ToLower = "uniform" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 10
                            a(j, k) = Range1 * Rnd() + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text.ToLower = "normal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 10
                            a(j, k) = random_norm() * a_par2 + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text.ToLower = "lognormal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 10
                            a(j, k) = Math.Exp(random_norm() * a_par2 + a_par1)
                        Next
                    Next
                End If
            End If

            ' c is drawn only for 3PLM, RSM and MC3PLM.
            If ComboBox3.Text.ToUpper = "3PLM" Or ComboBox3.Text.ToUpper = "RSM" Or ComboBox3.Text.ToUpper = "MC3PLM" Then
                If ComboBox5.Text.ToLower = "uniform" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            c(j, k) = Range2 * Rnd() + c_par1
                            ' Negative draws are raised to 0 for 3PLM and MC3PLM but kept for RSM.
                            ' For example, c_par1 −0.1, c_par2 0.3 and Rnd 0.1 give 0.4 × 0.1 −
                            ' 0.1 = −0.06, which becomes 0 for 3PLM.
                            If c(j, k) < 0 And (ComboBox3.Text.ToUpper = "3PLM" Or ComboBox3.Text.ToUpper = "MC3PLM") Then c(j, k) = 0
                        Next
                    Next
                End If
                If ComboBox5.Text.ToLower = "normal" Then
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            c(j, k) = random_norm() * c_par2 + c_par1
                            If c(j, k) < 0 And (ComboBox3.Text.ToUpper = "3PLM" Or ComboBox3.Text.ToUpper = "MC3PLM") Then c(j, k) = 0
                        Next
                    Next
                End If
                If ComboBox5.Text.ToLower = "beta" Then
                    firstDraw = True
                    For j = 1 To m : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text.ToUpper
                        For k = 1 To 9
                            ' The beta c draw is stored as returned, without the ×6 − 3 scaling
                            ' that b gets.
                            c(j, k) = CSng(random_beta(c_par1, c_par2, firstDraw))
                            firstDraw = False
                        Next
                    Next
                End If
            End If

            ' Only items labelled 1PLM, 2PLM or 3PLM copy their first a, b and c into difabc; for
            ' other models difabc keeps 0 from the ReDim.
            For j = 1 To m
                If model(j) = "1PLM" Or model(j) = "2PLM" Or model(j) = "3PLM" Then
                    difabc(0, j) = a(j, 1)
                    difabc(1, j) = b(j, 1)
                    difabc(2, j) = c(j, 1)
                End If
            Next

            ' Each model has its own line layout: item id, model and category count, then the
            ' parameters, each followed by a tab and formatted to three decimals.
            If ComboBox3.Text.ToUpper = "1PLM" Then
                For j = 1 To m
                    itemID(j) = j
                    ' 1PLM lists only b(j, 1).
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(b(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next
            End If


            If ComboBox3.Text.ToUpper = "2PLM" Then
                For j = 1 To m
                    itemID(j) = j
                    ' For example, item 3 with category "2", a 1.25 and b −0.5 gives
                    ' "3<tab>2PLM<tab>2<tab>1.250<tab>-0.500<tab>".
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(a(j, 1), "#0.000") & vbTab & Format(b(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next

            End If

            ' Only this layout carries a content ID column, placed after the item id. D-SCORING
            ' items print c as 0.000 because no c loop runs for them.
            If ComboBox3.Text.ToUpper = "3PLM" Or ComboBox3.Text.ToUpper = "D-SCORING" Then
                For j = 1 To m
                    itemID(j) = j
                    ' TextBox13 is parsed again for each item, so all items get the same content
                    ' ID.
                    cont(j) = CInt(TextBox13.Text)
                    parlines(j) = j & vbTab & cont(j) & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(a(j, 1), "#0.000") & vbTab & Format(b(j, 1), "#0.000") & vbTab & Format(c(j, 1), "#0.000") & vbTab

                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next
            End If

            If ComboBox3.Text.ToUpper = "MC3PLM" Then
                For j = 1 To m
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab
                    ' nDim decides how many a columns are printed, while only columns 1 to 9 are
                    ' drawn for MC3PLM.
                    For k = 1 To nDim
                        parlines(j) += Format(a(j, k), "#0.000") & vbTab
                    Next
                    parlines(j) += Format(b(j, 1), "#0.000") & vbTab & Format(c(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next
            End If

            If ComboBox3.Text.ToUpper = "GRM" Or ComboBox3.Text.ToUpper = "GPCM" Then
                For j = 1 To m
                    ' sort runs on item j before its b values are read, so the listed thresholds
                    ' are whatever sort leaves in b for that item.
                    sort(category, "b", j)
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(a(j, 1), "#0.000") & vbTab
                    ' category − 1 thresholds are printed after a(j, 1). For example, category 4
                    ' prints b(j, 1) to b(j, 3).
                    For k = 1 To category - 1
                        Dim c1 As Object
                        c1 = Format(b(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next

            End If

            If ComboBox3.Text.ToUpper = "PCM" Then
                For j = 1 To m
                    sort(category, "b", j)
                    itemID(j) = j
                    ' PCM prints no a; only the sorted b thresholds follow the category count.
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab
                    For k = 1 To category - 1
                        Dim c1 As Object
                        c1 = Format(b(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next

            End If

            If ComboBox3.Text.ToUpper = "RSM" Then
                For j = 1 To m
                    itemID(j) = j
                    ' RSM sorts c instead of b, then prints b(j, 1) as one location value followed
                    ' by category − 1 c values.
                    sort(category, "c", j)
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(b(j, 1), "#0.000") & vbTab
                    For k = 1 To category - 1
                        Dim c1 As Object
                        c1 = Format(c(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next

            End If

            If ComboBox3.Text.ToUpper = "NRM" Then

                For j = 1 To m
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab
                    ' NRM prints category a values and then category b values, with no threshold
                    ' reduction.
                    For k = 1 To category
                        Dim c1 As Object
                        c1 = Format(a(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    For k = 1 To category
                        Dim c1 As Object
                        c1 = Format(b(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next

            End If

            ' Runs after every item is listed, with m already equal to the new item count.
            ComputeItemSummary()

            TabControl1.Enabled = True
            MenuStrip1.Enabled = True
            ToolStripProgressBar3.Value = 0
            ToolStripStatusLabel18.Image = My.Resources.blank
            ToolStripStatusLabel15.Text = "Ready"

            ItemBox.EndUpdate()

            ' The bar is reset a second time after EndUpdate.
            ToolStripProgressBar3.Value = 0
        End If

        ' This loop runs whether or not CheckBox2 is checked, for the items not yet in the pool:
        ' all m after a new set, none when appending. Only the first a, b and c of each item
        ' reach the pool, as strings rounded to three decimals.
        For jj = Itempool.Count + 1 To m
            Itempool.Add(New Item(itemID(jj), cont(jj), model(jj), D, Format(a(jj, 1), "#0.000"), Format(b(jj, 1), "#0.000"), Format(c(jj, 1), "#0.000"), 1, -99, ""))
        Next

        ' ar1, ar2 and ar3 are temporary copies for rebuilding a, b and c in append mode.
        Dim ar1(0 To m, 0 To 10) As Single, ar2(0 To m, 0 To 10) As Single, ar3(0 To m, 0 To 10) As Single
        Dim dif1(0 To m, 0 To 2) As Single

        If CheckBox2.Checked = True Then

            Try
                ' Here m0 is the number of items to add; m keeps the existing count until the end
                ' of this branch.
                m0 = CInt(TextBox_m.Text)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please specify the number of items first", "Error")
                Exit Sub
            End Try

            Try
                ' Parsed only to stop early on non-integer text, as for a new set.
                Dim i0 As Integer = CInt(TextBox13.Text)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("The content ID must be an integer between 1 and 999", "Error")
                Exit Sub
            End Try

            Try
                category = CInt(ComboBox1.Text)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please specify the number of response categories first", "Error")
                Exit Sub
            End Try

            If ComboBox3.Text = "" Then
                MessageBox.Show("Please select model first", "Error")
                Exit Sub
            End If

            ' ReDim Preserve can resize only the last dimension. That is enough for these
            ' one-dimensional arrays and for difabc, whose item index is last.
            ReDim Preserve parlines(0 To m + m0)
            ReDim Preserve cate(0 To m + m0)
            ReDim Preserve model(0 To m + m0)
            ReDim Preserve difabc(0 To 2, 0 To m + m0)

            ' Sized to the old m, enough to hold every existing item before a, b and c are
            ' rebuilt.
            ReDim ar1(0 To m, 0 To 10)
            ReDim ar2(0 To m, 0 To 10)
            ReDim ar3(0 To m, 0 To 10)
            ReDim dif1(0 To m, 0 To 2)

            ' a, b and c keep the item index in their first dimension, which ReDim Preserve cannot
            ' grow, so their contents are copied out, the arrays are recreated larger, and the
            ' contents are copied back.
            For j = 1 To m
                For k = 1 To 10
                    ar1(j, k) = a(j, k)
                    ar2(j, k) = b(j, k)
                    ar3(j, k) = c(j, k)
                Next
            Next

            ' These ReDims clear all values, so the copy-back loop below must run before any new
            ' draw.
            ReDim a(0 To m + m0, 0 To 10)
            ReDim b(0 To m + m0, 0 To 10)
            ReDim c(0 To m + m0, 0 To 10)

            ReDim Preserve cont(0 To m + m0)
            ReDim Preserve itemID(0 To m + m0)

            For j = 1 To m
                For k = 1 To 10
                    a(j, k) = ar1(j, k)
                    b(j, k) = ar2(j, k)
                    c(j, k) = ar3(j, k)
                Next
            Next

            ToolStripProgressBar3.Minimum = 0
            ' The progress values continue from m+1 to m+m0 in the loops below, so the bar starts
            ' with the existing items already counted.
            ToolStripProgressBar3.Maximum = m0 + m
            Try
                ' These settings are read after the arrays were enlarged, so an exit here leaves m
                ' at its old value while the arrays are larger.
                minmax = CSng(TextBox10.Text)
                minmax1 = CSng(TextBox2.Text)
                Range = minmax1 - minmax
            Catch ex As Exception When Err.Number = 13
                ' In this branch the names are compared case-sensitively against "Uniform",
                ' "Normal" and "Beta", while the new-set branch lowercases ComboBox4 first.
                If ComboBox4.Text = "Uniform" Then MessageBox.Show("Please check minimum and maximum of the range for Par.b", "Error")
                If ComboBox4.Text = "Normal" Then MessageBox.Show("Please check the mean and the standard deviation for Par.b", "Error")
                If ComboBox4.Text = "Beta" Then MessageBox.Show("Please check a and b for Par.b", "Error")
                Exit Sub
            End Try

            ' The model names are also compared exactly as typed in this branch, and model(j)
            ' below stores ComboBox3.Text without upper-casing.
            If ComboBox3.Text <> "1PLM" And ComboBox3.Text <> "PCM" And ComboBox3.Text <> "RSM" Then
                Try
                    a_par1 = CSng(TextBox1.Text)
                    a_par2 = CSng(TextBox5.Text)
                    Range1 = a_par2 - a_par1
                Catch ex As Exception When Err.Number = 13
                    If ComboBox2.Text = "Uniform" Then MessageBox.Show("Please check minimum and maximum of the range for Par.a", "Error")
                    If ComboBox2.Text = "Normal" Then MessageBox.Show("Please check the mean and the standard deviation for Par.a", "Error")
                    If ComboBox2.Text = "Beta" Then MessageBox.Show("Please check a and b for Par.a", "Error")
                    Exit Sub
                End Try
            End If

            If ComboBox3.Text = "3PLM" Or ComboBox3.Text = "RSM" Or ComboBox3.Text = "MC3PLM" Then

                Try
                    c_par1 = CSng(TextBox7.Text)
                    c_par2 = CSng(TextBox6.Text)
                    Range2 = c_par2 - c_par1
                Catch ex As Exception When Err.Number = 13
                    If ComboBox5.Text = "Uniform" Then MessageBox.Show("Please check minimum and maximum of the range for Par.c", "Error")
                    If ComboBox5.Text = "Normal" Then MessageBox.Show("Please check the mean and the standard deviation for Par.c", "Error")
                    If ComboBox5.Text = "Beta" Then MessageBox.Show("Please check a and b for Par.c", "Error")
                    Exit Sub
                End Try
            End If

            TabControl1.Enabled = False
            MenuStrip1.Enabled = False

            time_started = Now

            ToolStripStatusLabel18.Image = My.Resources.red_pencil
            ToolStripStatusLabel15.Text = "Processing"
            Application.DoEvents()

            ItemBox.BeginUpdate()

            If ComboBox3.Text = "NRM" Then
                If ComboBox4.Text = "Uniform" Then
                    ' Only the new slots m+1 to m+m0 are drawn; the copied-back items keep their
                    ' parameters.
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 10
                            b(j, k) = Range * Rnd() + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text = "Normal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 10
                            b(j, k) = random_norm() * minmax1 + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text = "Beta" Then
                    firstDraw = True
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 10
                            ' Same scaling as the new-set branch. For example, a beta draw of 0.75
                            ' becomes 0.75 × 6 − 3 = 1.5.
                            b(j, k) = random_beta(minmax, minmax1, firstDraw) * 6 - 3
                            firstDraw = False
                        Next
                    Next
                End If
            Else
                If ComboBox4.Text = "Uniform" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            b(j, k) = Range * Rnd() + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text = "Normal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            b(j, k) = random_norm() * minmax1 + minmax
                        Next
                    Next
                End If
                If ComboBox4.Text = "Beta" Then
                    firstDraw = True
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            b(j, k) = random_beta(minmax, minmax1, firstDraw) * 6 - 3
                            firstDraw = False
                        Next
                    Next
                End If
            End If

            If ComboBox3.Text <> "NRM" And ComboBox3.Text <> "1PLM" And ComboBox3.Text <> "PCM" And ComboBox3.Text <> "RSM" Then
                If ComboBox2.Text = "Uniform" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            a(j, k) = Range1 * Rnd() + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text = "Normal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            a(j, k) = random_norm() * a_par2 + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text = "Lognormal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            a(j, k) = Math.Exp(random_norm() * a_par2 + a_par1)
                        Next
                    Next
                End If
            End If

            If ComboBox3.Text = "NRM" Then
                If ComboBox2.Text = "Uniform" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 10
                            a(j, k) = Range1 * Rnd() + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text = "Normal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 10
                            a(j, k) = random_norm() * a_par2 + a_par1
                        Next
                    Next
                End If
                If ComboBox2.Text = "Lognormal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 10
                            a(j, k) = Math.Exp(random_norm() * a_par2 + a_par1)
                        Next
                    Next
                End If
            End If

            If ComboBox3.Text = "3PLM" Or ComboBox3.Text = "RSM" Or ComboBox3.Text = "MC3PLM" Then
                If ComboBox5.Text = "Uniform" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            c(j, k) = Range2 * Rnd() + c_par1
                            ' Same rule as before: only 3PLM and MC3PLM raise negative c to 0.
                            If c(j, k) < 0 And (ComboBox3.Text = "3PLM" Or ComboBox3.Text = "MC3PLM") Then c(j, k) = 0
                        Next
                    Next
                End If
                If ComboBox5.Text = "Normal" Then
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            c(j, k) = random_norm() * c_par2 + c_par1
                            If c(j, k) < 0 And (ComboBox3.Text = "3PLM" Or ComboBox3.Text = "MC3PLM") Then c(j, k) = 0
                        Next
                    Next
                End If
                If ComboBox5.Text = "Beta" Then
                    firstDraw = True
                    For j = 1 + m To m + m0 : cate(j) = ComboBox1.Text : model(j) = ComboBox3.Text
                        For k = 1 To 9
                            ' As in the new-set branch, the beta c draw is stored unscaled.
                            c(j, k) = random_beta(c_par1, c_par2, firstDraw)
                            firstDraw = False
                        Next
                    Next
                End If
            End If
            ' difabc is rebuilt over all items. The old entries are recomputed from the copied a,
            ' b and c, so they come out unchanged.
            For j = 1 To m + m0
                If model(j) = "1PLM" Or model(j) = "2PLM" Or model(j) = "3PLM" Then
                    difabc(0, j) = a(j, 1)
                    difabc(1, j) = b(j, 1)
                    difabc(2, j) = c(j, 1)
                End If
            Next

            If ComboBox3.Text = "1PLM" Then
                For j = 1 + m To m + m0
                    ' Ids continue from the old count. For example, m 20 and m0 5 give ids 21 to
                    ' 25.
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(b(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    ' The total passed to timing is m + m0, the size of the combined set.
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next

            End If

            If ComboBox3.Text = "2PLM" Then
                For j = 1 + m To m + m0
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(a(j, 1), "#0.000") & vbTab & Format(b(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next
            End If

            ' Here "3PLM" must match exactly, while D-SCORING is still matched after ToUpper.
            If ComboBox3.Text = "3PLM" Or ComboBox3.Text.ToUpper = "D-SCORING" Then
                For j = 1 + m To m + m0
                    itemID(j) = j
                    cont(j) = CInt(TextBox13.Text)
                    parlines(j) = j & vbTab & cont(j) & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(a(j, 1), "#0.000") & vbTab & Format(b(j, 1), "#0.000") & vbTab & Format(c(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next
            End If

            If ComboBox3.Text = "MC3PLM" Then
                For j = 1 + m To m + m0
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab
                    For k = 1 To nDim
                        parlines(j) += Format(a(j, k), "#0.000") & vbTab
                    Next
                    parlines(j) += Format(b(j, 1), "#0.000") & vbTab & Format(c(j, 1), "#0.000") & vbTab
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j))
                Next
            End If

            If ComboBox3.Text = "GRM" Or ComboBox3.Text = "GPCM" Then
                For j = 1 + m To m + m0
                    sort(category, "b", j)
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(a(j, 1), "#0.000") & vbTab
                    For k = 1 To category - 1
                        Dim c1 As Object
                        c1 = Format(b(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ' In this branch the GRM, GPCM, PCM, RSM and NRM list entries get one more
                    ' trailing tab than the stored parlines line.
                    ItemBox.Items.Add(parlines(j) & vbTab)
                Next

            End If

            If ComboBox3.Text = "PCM" Then
                For j = 1 + m To m + m0
                    sort(category, "b", j)
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab
                    For k = 1 To category - 1
                        Dim c1 As Object
                        c1 = Format(b(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j) & vbTab)
                Next

            End If

            If ComboBox3.Text = "RSM" Then
                For j = 1 + m To m + m0
                    sort(category, "c", j)
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab & Format(b(j, 1), "#0.000") & vbTab
                    For k = 1 To category - 1
                        Dim c1 As Object
                        c1 = Format(c(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j) & vbTab)
                Next

            End If

            If ComboBox3.Text = "NRM" Then

                For j = 1 + m To m + m0
                    itemID(j) = j
                    parlines(j) = j & vbTab & model(j) & vbTab & cate(j) & vbTab
                    For k = 1 To category
                        Dim c1 As Object
                        c1 = Format(a(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    For k = 1 To category
                        Dim c1 As Object
                        c1 = Format(b(j, k), "#0.000") & vbTab
                        parlines(j) += c1
                    Next
                    ToolStripProgressBar3.Value = j
                    timing(j, m + m0)
                    Application.DoEvents()

                    ItemBox.Items.Add(parlines(j) & vbTab)
                Next

            End If
            ' Only the new items are added; the pool loop above the append branch added nothing
            ' new when the pool already held the existing m items.
            For j = 1 + m To m + m0
                Itempool.Add(New Item(itemID(j), cont(j), model(j), D, Format(a(j, 1), "#0.000"), Format(b(j, 1), "#0.000"), Format(c(j, 1), "#0.000"), 1, -99, ""))
            Next

            ' m grows only here because every loop above uses the old m as the offset of the first
            ' new item; updating it earlier would shift those ranges past the arrays.
            m = m + m0

            ' The summary now runs over the combined m items.
            ComputeItemSummary()
            TabControl1.Enabled = True
            MenuStrip1.Enabled = True
            ToolStripProgressBar3.Value = 0
            ToolStripStatusLabel18.Image = My.Resources.blank
            ToolStripStatusLabel15.Text = "Ready"

            ItemBox.EndUpdate()

            ToolStripProgressBar3.Value = 0

        End If
    End Sub

End Class
