' Handles item-parameter work on the main form. ImportItem reads a fixed-column parameter file
' into the shared arrays itemID, cate, model, a, b, c and difabc, and lists one tab-separated line
' per item in ItemBox. Selecting in ListBox1 copies three base values into text boxes, and other
' boxes add a shift to each. ComputePTBS turns the .wgr responses into a .wgd statistics report,
' and the ThetaGrid handlers keep the N, mean and SD labels current. The information functions and
' sortBestItems take sets of 1-based item numbers that index the same arrays, so those arrays must
' be filled first.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Numerics

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    'm: the number of items(also the number of item parameters)

    Private Sub textbox13_TextChanged(sender As Object, e As EventArgs)
        ' Sets the shifted value as base plus shift, written with three decimals (1.2 + 0.3 gives
        ' "1.500"). It runs only when a shift is present. An empty or non-numeric base, as when no
        ' item is selected, makes CSng throw and shows the message instead.
        Try
            If TextBox22.Text <> "" Then TextBox21.Text = Format(CSng(TextBox211.Text) + CSng(TextBox22.Text), "#0.000")
        Catch ex As Exception
            MsgBox("Please input valid number")
        End Try
    End Sub

    ''' <summary>
    ''' Same sum as above for the second parameter: base TextBox43 plus shift TextBox46 goes into
    ''' TextBox47.
    ''' </summary>
    Private Sub textbox14_TextChanged(sender As Object, e As EventArgs)
        Try
            If TextBox46.Text <> "" Then
                TextBox47.Text = Format(CSng(TextBox43.Text) + CSng(TextBox46.Text), "#0.000")
            End If
        Catch ex As Exception
            MsgBox("Please input valid number")
        End Try
    End Sub

    ''' <summary>
    ''' Same sum for the third parameter: base TextBox52 plus shift TextBox44 goes into TextBox51.
    ''' </summary>
    Private Sub textbox17_TextChanged(sender As Object, e As EventArgs)
        Try
            If TextBox44.Text <> "" Then TextBox51.Text = Format(CSng(TextBox52.Text) + CSng(TextBox44.Text), "#0.000")
        Catch ex As Exception
            MsgBox("Please input valid number")
        End Try
    End Sub

    ''' <summary>
    ''' Entry 0 of ListBox1 is treated like no selection, matching ListBox1_SelectedIndexChanged,
    ''' which clears the base fields for it.
    ''' </summary>
    Private Sub textbox13_TextChanged_1(sender As Object, e As EventArgs)
        If (ListBox1.SelectedIndex = 0) Or (ListBox1.SelectedIndex = -1) Then
            MsgBox("Select an item that is to be with DIF first")
        Else
        End If
    End Sub

    Private Sub textbox14_TextChanged_1(sender As Object, e As EventArgs)
        If (ListBox1.SelectedIndex = 0) Or (ListBox1.SelectedIndex = -1) Then
            MsgBox("Select an item that is to be with DIF first")
        Else
        End If
    End Sub

    Private Sub textbox17_TextChanged_1(sender As Object, e As EventArgs)
        If (ListBox1.SelectedIndex = 0) Or (ListBox1.SelectedIndex = -1) Then
            MsgBox("Select an item that is to be with DIF first")
        Else
        End If
    End Sub

    Private Sub textbox12_TextChanged_1(sender As Object, e As EventArgs)
        If (ListBox1.SelectedIndex = 0) Or (ListBox1.SelectedIndex = -1) Then
            MsgBox("Select an item that is to be with DIF first")
        Else
        End If
    End Sub

    Private Sub textbox15_TextChanged_1(sender As Object, e As EventArgs)
        If (ListBox1.SelectedIndex = 0) Or (ListBox1.SelectedIndex = -1) Then
            MsgBox("Select an item that is to be with DIF first")
        Else
        End If
    End Sub

    Private Sub textbox18_TextChanged_1(sender As Object, e As EventArgs)
        If (ListBox1.SelectedIndex = 0) Or (ListBox1.SelectedIndex = -1) Then
            MsgBox("Select an item that is to be with DIF first")
        Else
        End If
    End Sub

    ''' <summary>
    ''' Each ListBox1 entry past index 0 is tab-separated, with the three base parameters in fields
    ''' 1 to 3. An entry "x&lt;tab&gt;1.2&lt;tab&gt;0.5&lt;tab&gt;0.2" fills the bases with 1.2, 0.5
    ''' and 0.2. There is no Try here, so a non-numeric field throws when a sum is recomputed.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        If ListBox1.SelectedIndex = 0 Then
            TextBox211.Text = ""
            TextBox43.Text = ""
            TextBox52.Text = ""
        Else
            If ListBox1.SelectedIndex <> -1 Then
                Dim fields() As String
                fields = ListBox1.Items(ListBox1.SelectedIndex).split(vbTab)
                TextBox211.Text = fields(1)
                ' The sums here use CStr and not the three-decimal Format of the TextChanged
                ' handlers, so 1.2 + 0.3 may show more digits.
                If TextBox22.Text <> "" Then TextBox21.Text = CStr(CSng(TextBox211.Text) + CSng(TextBox22.Text))
                TextBox43.Text = fields(2)
                If TextBox46.Text <> "" Then TextBox47.Text = CStr(CSng(TextBox43.Text) + CSng(TextBox46.Text))
                TextBox52.Text = fields(3)
                If TextBox44.Text <> "" Then TextBox51.Text = CStr(CSng(TextBox52.Text) + CSng(TextBox44.Text))
            End If
        End If
    End Sub


    ''' <summary>
    ''' The plot dialog opens modally and only when at least one item is listed.
    ''' </summary>
    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click
        If ItemBox.Items.Count < 1 Then
            MessageBox.Show("There is no item to plot.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Form3.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Returns every input, list and grid to empty so the next import or generation starts from
    ''' nothing. RadioButton11 is selected as the default choice.
    ''' </summary>
    Private Sub NewToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem1.Click
        TextBox4.Text = ""
        TextBox_n.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox_m.Text = ""
        ComboBox1.Text = ""
        ComboBox3.Text = ""
        ComboBox2.Text = ""
        ComboBox4.Text = ""
        ComboBox5.Text = ""
        CheckBox3.Checked = False
        TextBox3.Text = ""
        ThetaGrid.Rows.Clear()
        ItemBox.Items.Clear()
        ListBox1.Items.Clear()
        TextBox211.Text = ""
        TextBox21.Text = ""
        TextBox22.Text = ""
        TextBox46.Text = ""
        TextBox47.Text = ""
        TextBox43.Text = ""
        TextBox44.Text = ""
        TextBox51.Text = ""
        TextBox52.Text = ""
        RadioButton11.Checked = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The catch closes file number 71 so a failed import does not leave that number open for the
    ''' next ImportItem call.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        OpenFileDialog7.FileName = ""
        OpenFileDialog7.Filter = "PARSCALE item parameter files (*.par)|*.par|All Files (*.*)|*.*"
        If OpenFileDialog7.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog7.FileName.Length > 0 Then
                Try
                    ImportItem(OpenFileDialog7.FileName)
                Catch ex As Exception
                    FileClose(71)
                    MessageBox.Show("Incorrect data or format in the line", "ERROR")
                End Try
            End If
        End If
    End Sub

    Private Sub ImportItem(ByVal parname)
        FileOpen(71, parname, OpenMode.Input)
        Dim totalcate, td, k, icate, orderk As Integer
        Dim countsLine, sizeLine As String

        LineInput(71)
        LineInput(71)
        countsLine = LineInput(71)

        totalcate = CInt(countsLine.Substring(8, 5))
        m = CInt(countsLine.Substring(13, 5))
        td = CInt(countsLine.Substring(18, 5))

        ' Column 0 of b later holds the location of a polytomous item, and its columns 1 and up
        ' hold the derived category values. difabc keeps the a, b and c read from each item line.
        ReDim itemID(m), cate(m), a(m, 20), b(m, 20), c(m, 10), model(m), difabc(2, m) 'initialize 
        ItemBox.Items.Clear()
        Dim ncate(totalcate) As Integer

        Dim totallines, leftcate As Integer
        ' Size lines needed, 30 sizes per line: 31 blocks give Int(30/30)+1 = 2 lines (30 then 1),
        ' and 30 blocks give 1 line.
        totallines = Int((totalcate - 1) / 30) + 1
        For icate = 1 To totallines
            sizeLine = LineInput(71)
            If icate = totallines Then
                leftcate = totalcate - 30 * (icate - 1)
            Else
                leftcate = 30
            End If
            For k = 1 To leftcate
                ncate(k + (icate - 1) * 30) = CInt(sizeLine.Substring(k * 5 - 5, 5))
            Next
            ' A separator line follows every size line except the last, and the single read after
            ' the loop skips the line after the last.
            If totallines = icate Then
                Continue For
            End If
            LineInput(71)
        Next
        LineInput(71)

        orderk = 0
        For icate = 1 To totalcate
            For k = 1 To ncate(icate)
                orderk += 1
                sizeLine = LineInput(71)
                ' Item line columns: ID 0 to 7, category count 8 to 12, a at 17, b at 37, c at 57,
                ' each 10 wide. If the block sizes add up to more than m, orderk passes the array
                ' bounds and the caller reports the error.
                itemID(orderk) = sizeLine.Substring(0, 8)
                cate(orderk) = CInt(sizeLine.Substring(8, 5))
                a(orderk, 1) = CSng(sizeLine.Substring(17, 10))
                b(orderk, 1) = CSng(sizeLine.Substring(37, 10))
                c(orderk, 1) = CSng(sizeLine.Substring(57, 10))

                difabc(0, orderk) = CSng(sizeLine.Substring(17, 10))
                difabc(1, orderk) = CSng(sizeLine.Substring(37, 10))
                difabc(2, orderk) = CSng(sizeLine.Substring(57, 10))

                ' Two categories always give 3PLM. For more categories, td 1 to 4 gives GRM and td
                ' 5 to 8 gives PCM, and any other td leaves the model empty.
                If cate(orderk) = 2 Then
                    model(orderk) = "3PLM"
                End If
                'check GRM or PCM using td
                If (cate(orderk) > 2) And (td >= 1 And td <= 4) Then model(orderk) = "GRM"
                If (cate(orderk) > 2) And (td >= 5 And td <= 8) Then model(orderk) = "PCM"
            Next

            ' The category count of the block's last item decides how many trailing lines the
            ' block has. The single values line is applied to every item in the block.
            If ncate(icate) >= 1 Then
                If cate(orderk) > 2 Then
                    sizeLine = LineInput(71)
                    ' For td 1 or 3, each category value is the location minus the nth 10-column
                    ' field, counting from the first field. A location of 0.5 and a field of 0.3
                    ' give 0.2.
                    If (td = 1) Or (td = 3) Then ' to read /b1 values
                        For k = 1 To ncate(icate)
                            b(orderk - ncate(icate) + k, 0) = b(orderk - ncate(icate) + k, 1)
                            For nPCM As Integer = 1 To cate(orderk - ncate(icate) + k)
                                b(orderk - ncate(icate) + k, nPCM) = b(orderk - ncate(icate) + k, 0) - CSng(sizeLine.Substring((nPCM - 1) * 10, 10))
                            Next
                        Next
                        LineInput(71)
                    ElseIf (td = 5) Or (td = 7) Then
                        For k = 1 To ncate(icate)
                            b(orderk - ncate(icate) + k, 0) = b(orderk - ncate(icate) + k, 1)
                            For nGRM As Integer = 1 To cate(orderk - ncate(icate) + k) - 1
                                b(orderk - ncate(icate) + k, nGRM) = b(orderk - ncate(icate) + k, 0) - CSng(sizeLine.Substring((nGRM - 1) * 10 + 10, 10))
                            Next
                        Next
                        LineInput(71)
                    End If
                Else
                    ' Blocks of two-category items carry two lines that are skipped.
                    sizeLine = LineInput(71)
                    sizeLine = LineInput(71)
                End If
            End If
        Next
        ReDim parlines(m)
        For iparline = 1 To m
            ' Listed line: ID, model, category count, a, then b and c for two categories, or b(1)
            ' to b(cate−1) otherwise, each followed by a tab.
            parlines(iparline) = itemID(iparline) & vbTab & model(iparline) & vbTab & cate(iparline) & vbTab & Format(a(iparline, 1), "0.000") & vbTab
            If cate(iparline) = 2 Then ' two categories 3PL
                parlines(iparline) += Format(b(iparline, 1), "0.000") & vbTab & Format(c(iparline, 1), "0.000") & vbTab
            Else ' more than two categories
                For iparline_b As Integer = 1 To cate(iparline) - 1
                    parlines(iparline) += Format(b(iparline, iparline_b), "0.000") & vbTab
                Next
            End If
            ItemBox.Items.Add(parlines(iparline))
        Next
        FileClose(71)
    End Sub


    ''' <summary>
    ''' Point-biserial statistics per item. Each .wgr line holds one examinee's 0/1 scores, with
    ''' item i at column 9+i. n, m, x, meanX, numberCorrectItem and pValue must already be set for
    ''' the same data. Both the covariance and the standard deviations divide by n−1.
    ''' </summary>
    Private Sub ComputePTBS()
        Dim iExaminee, iItem As Integer
        Dim resultstr As String
        Dim totalScoreSD As Single
        Dim itemTotalCrossSum, itemSquaredDevSum, itemSD As Single()

        FileOpen(33, fullfilename & ".wgr", OpenMode.Input)
        FileOpen(44, fullfilename & ".wgd", OpenMode.Output)

        ReDim itemTotalCrossSum(m), itemSquaredDevSum(m), itemSD(m)
        itemTotalCrossSum.Initialize()
        itemSquaredDevSum.Initialize()

        resultstr = "WinGen descriptive statistics for " & fullfilename & ".wgr"
        PrintLine(44, resultstr)
        resultstr = Date.Now
        PrintLine(44, resultstr)
        PrintLine(44)
        resultstr = "Number of examinees: " & n
        PrintLine(44, resultstr)
        resultstr = "Average number correct score: " & meanX
        PrintLine(44, resultstr)
        For iExaminee = 1 To n
            resultstr = LineInput(33)
            For iItem = 1 To m
                Dim itemScore As Integer = CInt(resultstr.Substring(9 + iItem, 1))
                itemTotalCrossSum(iItem) += (itemScore - numberCorrectItem(iItem) / n) * (x(iExaminee) - meanX)
                itemSquaredDevSum(iItem) += (itemScore - numberCorrectItem(iItem) / n) ^ 2
            Next
            totalScoreSD += (x(iExaminee) - meanX) ^ 2
        Next
        totalScoreSD /= n - 1
        totalScoreSD = CSng(Math.Sqrt(totalScoreSD))

        resultstr = "Standard deviation of number correct score: " & totalScoreSD
        PrintLine(44, resultstr)
        PrintLine(44)

        resultstr = "Number of items: " & m
        PrintLine(44, resultstr)
        PrintLine(44)

        resultstr = "ItemNo." & vbTab & "p-value" & vbTab & "Item*TestCorr."
        PrintLine(44, resultstr)
        PrintLine(44, "=====================")
        For iItem = 1 To m 'calculate the standard deviation of each item's score
            itemSD(iItem) = CSng(Math.Sqrt(itemSquaredDevSum(iItem) / (n - 1)))
            ' If every examinee scored an item the same way, its sums are both zero and the
            ' correlation comes out as 0/0, NaN.
            ptbs(iItem) = (itemTotalCrossSum(iItem) / (n - 1)) / (totalScoreSD * itemSD(iItem))
            resultstr = iItem & vbTab & Format(pValue(iItem), "0.000") & vbTab & Format(ptbs(iItem), "0.000")
            PrintLine(44, resultstr)
        Next
        PrintLine(44, "=====================")
        FileClose(44)
        FileClose(33)
    End Sub

    Private Sub ThetaGrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles ThetaGrid.CellEndEdit

        ComputeDescriptTheta()

    End Sub

    ''' <summary>
    ''' The grid's last row is left out of N, and theta is read from column 1. The SD uses N−1, so
    ''' values 1, 2 and 3 give Mean = 2.000 and SD = 1.000. With one row the SD is 0/0, NaN.
    ''' </summary>
    Private Sub ComputeDescriptTheta()
        Dim SumTheta, thetaSD As Single
        Dim countTheta As Single = ThetaGrid.RowCount - 1

        For ii As Integer = 0 To countTheta - 1
            Dim strTheta As String = ThetaGrid.Rows(ii).Cells(1).Value
            Dim valTheta As Single
            Try
                valTheta = CSng(strTheta)
            Catch ex As Exception
                ' Writing the cell fires CellValueChanged, which reruns this method on the
                ' corrected grid before this pass goes on. A warning appears for each invalid
                ' cell.
                ThetaGrid.Rows(ii).Cells(1).Value = "0"
                strTheta = "0"
                MessageBox.Show("WinGen found invalid values. Invalid values have been recoded as '0(zero)'. Check the data before moving forward", "Warning!",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            End Try
            SumTheta += CSng(strTheta)
        Next
        SumTheta /= countTheta

        For jj As Integer = 0 To countTheta - 1
            Dim datTheta As String = ThetaGrid.Rows(jj).Cells(1).Value
            thetaSD += (datTheta - SumTheta) ^ 2
        Next

        thetaSD /= countTheta - 1
        thetaSD = thetaSD ^ 0.5
        Label21.Text = "N = " & Format(countTheta, "0")
        Label35.Text = "Mean = " & Format(SumTheta, "0.000")
        Label36.Text = "SD = " & Format(thetaSD, "0.000")
    End Sub

    ''' <summary>
    ''' A right-button double click deletes the current row and lowers the examinee count n by one,
    ''' keeping n in step with the grid.
    ''' </summary>
    Private Sub ThetaGrid_DoubleClick(sender As Object, e As MouseEventArgs) Handles ThetaGrid.DoubleClick
        If (e.Button = MouseButtons.Right) Then
            Dim ithetaline As Integer = ThetaGrid.CurrentRow.Index
            ThetaGrid.Rows.RemoveAt(ithetaline)
            n -= 1
            ComputeDescriptTheta()
        End If
    End Sub

    Private Sub ThetaGrid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles ThetaGrid.CellValueChanged
        ComputeDescriptTheta()
        ' Lets pending messages run so the updated labels repaint while values are being changed.
        Application.DoEvents()
    End Sub

    Private Function ComputeTIF_SEE(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal theta As Single)
        Dim TIFpart, SEemup As Single
        For j = 1 To k
            Dim aJ As Single = a(itemSet(0, i, j), 1)
            Dim bJ As Single = b(itemSet(0, i, j), 1)
            Dim cJ As Single = c(itemSet(0, i, j), 1)
            Dim PJ As Single = cJ + (1 - cJ) * (Math.Exp(D * aJ * (theta - bJ)) / (1 + Math.Exp(D * aJ * (theta - bJ))))
            Dim P_dev_J As Single = Math.Exp(D * aJ * (theta - bJ)) / (1 + Math.Exp(D * aJ * (theta - bJ)))
            TIFpart += D ^ 2 * PJ * (1 - PJ) * aJ ^ 2 * (P_dev_J / PJ) ^ 2
        Next
        SEemup = 1 / Math.Sqrt(TIFpart)
        Return {TIFpart, SEemup}
    End Function

    Private Function ComputeTIF_SEE_Delta(ByVal itemSet(,,) As Integer, ByVal i As Integer, ByVal k As Integer, ByVal theta As Single)
        Dim TIFpart, SEemup As Single
        Dim Z2 As Double = 0.0
        Dim delta_cum As Double = 0.0
        For j = 1 To k
            ' Itempool is zero-based while item numbers start at 1. Only values above 1 are
            ' capped, and P = 1 exactly adds nothing to Z2.
            Dim _itema As Item = Itempool(itemSet(0, i, j) - 1)
            Dim PJ = _itema.SCRF(theta, 1)
            If (PJ > 1) Then PJ = 0.999999
            Z2 += ((_itema.delta ^ 2) * PJ * (1 - PJ))
            delta_cum += _itema.delta
        Next
        ' The SE of the weighted proportion is the square root of the delta-weighted sum over the
        ' total delta, and information is its reciprocal squared. One item with delta 2 at P = 0.5
        ' gives SE = 0.5 and information = 4.
        Z2 = Z2 ^ (1 / 2)
        SEemup = Z2 / delta_cum
        TIFpart = 1 / SEemup ^ 2
        Return {TIFpart, SEemup}
    End Function

    ''' <summary>
    ''' Same information sum as ComputeTIF_SEE over itemSet(1) to the last element. Element 0 is
    ''' skipped, and no SE is returned.
    ''' </summary>
    Private Function ComputeTIF(ByVal itemSet() As Integer, theta As Single)
        Dim TIFpart As Single
        For j = 1 To itemSet.Length - 1
            Dim aJ As Single = a(itemSet(j), 1)
            Dim bJ As Single = b(itemSet(j), 1)
            Dim cJ As Single = c(itemSet(j), 1)
            Dim PJ As Single = cJ + (1 - cJ) * (Math.Exp(D * aJ * (theta - bJ)) / (1 + Math.Exp(D * aJ * (theta - bJ))))
            Dim P_dev_J As Single = Math.Exp(D * aJ * (theta - bJ)) / (1 + Math.Exp(D * aJ * (theta - bJ)))
            TIFpart += D ^ 2 * PJ * (1 - PJ) * aJ ^ 2 * (P_dev_J / PJ) ^ 2
        Next
        Return TIFpart
    End Function

    ''' <summary>
    ''' Row 0 of itemset holds item numbers and row 1 holds their values, with column 0 unused. leng
    ''' is the number of items, so a 2×4 array gives 3. Both rows are reordered in place by value,
    ''' largest first. Items 5, 7 and 9 with values 0.2, 0.9 and 0.5 end as 7, 9 and 5 with 0.9, 0.5
    ''' and 0.2.
    ''' </summary>
    Private Sub sortBestItems(ByRef itemset(,) As Single)
        Dim leng As Int32 = CInt(itemset.Length / 2 - 1)
        Const itemsetRow As Int32 = 1
        Dim itemD(leng - 1) As Single
        Dim itemPos(leng - 1) As Integer
        For j = 0 To leng - 1
            itemD(j) = itemset(itemsetRow, j + 1)
        Next
        Array.Sort(itemD)
        For j = 0 To leng - 1
            For k = 0 To leng - 1
                ' Item numbers are matched back to their sorted positions by value; equal values
                ' take the free positions in turn.
                If itemD(k) = itemset(itemsetRow, j + 1) And itemPos(k) = 0 Then
                    itemPos(k) = itemset(0, j + 1)
                    Exit For
                End If
            Next
        Next
        ' Array.Sort left the values ascending, so reversing both arrays gives descending order
        ' with the item numbers still paired.
        Array.Reverse(itemD)
        Array.Reverse(itemPos)
        For j = 0 To leng - 1
            itemset(itemsetRow, j + 1) = itemD(j)
            itemset(0, j + 1) = itemPos(j)
        Next
    End Sub

End Class
