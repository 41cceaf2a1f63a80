''' <summary>
''' These tests drive the form's data tab through button clicks and menu items. They check generated
''' examinee thetas and item parameters, the dialogs raised on bad input, and round trips through
''' the examinee, item and PARSCALE file formats. Each test gets one form from WithForm and runs its
''' steps in order on it, so later steps depend on the state that earlier steps left. File dialogs
''' are answered with paths through FileAnswer, and Dialogs returns what was shown so it can be
''' compared as an array.
''' </summary>
Public Class DataTests
    <Fact>
    Sub GenerateThetasAndTheirMessages()
        WithForm(
            Sub(f)
                ' Button5 with no count in TextBox_n shows one Error dialog before anything is
                ' generated.
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button5.PerformClick()))
                f.TextBox_n.Text = "99999999999"
                ' A count too large for Integer shows ERROR in capitals, and the assertion tells
                ' the two spellings apart.
                Assert.Equal({"ERROR"}, Dialogs(Sub() f.Button5.PerformClick()))
                f.TextBox_n.Text = "400" : f.TextBox9.Text = "1" : f.TextBox8.Text = "0.5"
                f.Button5.PerformClick()
                Assert.Equal(400, f.Persons.Count)
                Assert.Equal("N = 400", f.Label21.Text)
                ' With mean 1 and SD 0.5 over 400 draws, the standard error of the mean is 0.5/20
                ' = 0.025, so the window 0.85 to 1.15 allows six standard errors either way.
                Assert.InRange(CDbl(f.Label35.Text.Replace("Mean = ", "")), 0.85, 1.15)
                Assert.InRange(CDbl(f.Label36.Text.Replace("SD = ", "")), 0.4, 0.6)

                ' With RadioButton5 checked, a first bound of 2 above a second bound of 1 is
                ' refused with Error.
                f.RadioButton5.Checked = True : f.TextBox9.Text = "2" : f.TextBox8.Text = "1"
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button5.PerformClick()))
                f.TextBox9.Text = "-1" : f.TextBox8.Text = "1"
                f.Button5.PerformClick()
                ' Entries after the first 400 are held to the bounds -1 and 1 given just above.
                Assert.All(f.Persons.Skip(400), Sub(p) Assert.InRange(p.theta(0), -1, 1))
            End Sub)
    End Sub

    <Fact>
    Sub GenerateItemsAndTheirMessages()
        WithForm(
            Sub(f)
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button3.PerformClick()))
                f.TextBox_m.Text = "40" : f.ComboBox4.Text = "Normal"
                ' Setting only the count and the ComboBox4 distribution is still not enough for
                ' Button3.
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button3.PerformClick()))
                ' The a parameters are drawn uniformly from 0.5 to 1.5, which is the range checked
                ' below for items 1 to 40.
                f.ComboBox2.Text = "Uniform" : f.TextBox1.Text = "0.5" : f.TextBox5.Text = "1.5"
                f.ComboBox4.Text = "Normal" : f.TextBox10.Text = "0" : f.TextBox2.Text = "1"
                f.ComboBox5.Text = "Uniform" : f.TextBox7.Text = "0" : f.TextBox6.Text = "0.2"
                f.Button3.PerformClick()
                Assert.Equal(40, f.ItemBox.Items.Count)
                Assert.Equal(40, f.Itempool.Count)
                ' Item parameters are indexed from 1, with a second index of 1.
                Assert.All(Enumerable.Range(1, 40), Sub(i) Assert.InRange(f.a(i, 1), 0.5, 1.5))
                Assert.StartsWith("a: Mean=", f.Label37.Text)

                ' A non-numeric TextBox13 makes generation fail, and the pool keeps its 40 items.
                f.TextBox_m.Text = "60" : f.TextBox13.Text = "x"
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button3.PerformClick()))
                Assert.Equal(40, f.m)
                ' Appending keeps the 40 items and adds 5, each once.
                f.CheckBox2.Checked = True : f.TextBox_m.Text = "5"
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button3.PerformClick()))
                ' After the refused append, the tabs are still enabled, so a failed click does not
                ' leave the form locked.
                Assert.True(f.TabControl1.Enabled)
                f.TextBox13.Text = "2"
                f.Button3.PerformClick()
                Assert.Equal(45, f.Itempool.Count)
                ' The appended fifth item is listed as item 45, with content area 2 taken from
                ' TextBox13.
                Assert.StartsWith("45" & vbTab & "2" & vbTab & "3PLM", CStr(f.ItemBox.Items(44)))
                ' The difabc rows 0, 1 and 2 for the new item start equal to its own a, b and c.
                Assert.Equal({f.a(45, 1), f.b(45, 1), f.c(45, 1)}, {f.difabc(0, 45), f.difabc(1, 45), f.difabc(2, 45)})
            End Sub)
    End Sub

    <Fact>
    Sub SelectedItemsAreDetailed()
        WithForm(
            Sub(f)
                ' Bank(5) steps x by 0.25, so item 1 has a = 0.8 and b = -2, item 5 has a = 1.2
                ' and b = 2, and every item has c = 0.1.
                Invoke(f, "ReadInItem", TempFile("detail.wgix", Bank(5)))
                f.ItemBox.SelectedIndices.Add(0) : f.ItemBox.SelectedIndices.Add(4)
                ' Selecting indices 0 and 4 lists a header and then items 1 and 5, with the DIF
                ' columns holding the negated a, b and c values shown.
                Assert.Equal({"Item" & vbTab & "a" & vbTab & "b" & vbTab & "c" & vbTab & "DIF_a" & vbTab & "DIF_b" & vbTab & "DIF_c",
                              "1" & vbTab & "0.800" & vbTab & "-2.000" & vbTab & "0.100" & vbTab & "-0.800" & vbTab & "2.000" & vbTab & "-0.100",
                              "5" & vbTab & "1.200" & vbTab & "2.000" & vbTab & "0.100" & vbTab & "-1.200" & vbTab & "-2.000" & vbTab & "-0.100"},
                             f.ListBox1.Items.Cast(Of String).ToArray)
            End Sub)
    End Sub

    <Fact>
    Sub ExamineesSaveAndOpen()
        WithForm(
            Sub(f)
                Dim target = TempFile("examinees.wge")
                ' The file is deleted first, so any file found afterwards was written by this
                ' save.
                If File.Exists(target) Then File.Delete(target)
                Dialogs(Sub() f.ToolStripMenuItem10.PerformClick(), FileAnswer(target))
                ' Saving with no examinees writes an empty file.
                Assert.Empty(File.ReadAllLines(target))
                File.Delete(target)
                f.TextBox_n.Text = "12" : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
                f.Button5.PerformClick()
                Dialogs(Sub() f.ToolStripMenuItem10.PerformClick(), FileAnswer(target))
                Dim saved = File.ReadAllLines(target)
                Assert.Equal(12, saved.Length)
                ' Each saved line is a 1-based number, a tab, and the theta as shown in ThetaGrid;
                ' row 2 is examinee 3.
                Assert.Equal("3" & vbTab & f.ThetaGrid.Rows(2).Cells(1).Value, saved(2))

                ' ToolStripMenuItem3 clears the form, so the reopen below is what brings n back to
                ' 12.
                f.ToolStripMenuItem3.PerformClick()
                Dialogs(Sub() f.ToolStripMenuItem5.PerformClick(), FileAnswer(target))
                Assert.Equal(12, f.n)
                Assert.Equal(CDbl(saved(11).Split(CChar(vbTab))(1)), f.Persons(11).theta(0))
                Assert.Contains("12 examinees were loaded.", f.TextBox100.Text)

                ' A third field that is not a number marks the examinee file as abnormal.
                Dialogs(Sub() f.ToolStripMenuItem5.PerformClick(), FileAnswer(TempFile("bad.wge", "1" & vbTab & "0.5" & vbTab & "x" & vbCrLf)))
                Assert.Contains("abnormalities in the examinee file", f.TextBox100.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ItemsOpenInBothLayoutsSaveAndReadBack()
        WithForm(
            Sub(f)
                ' The short .wgi layout has no content column. Items are renumbered 1 and 2
                ' whatever their numbers in the file, and a 1PLM line's single value 0.25 becomes
                ' b with a = 1.
                Dialogs(Sub() f.ToolStripMenuItem6.PerformClick(), FileAnswer(TempFile("short.wgi", "7" & vbTab & "2PLM" & vbTab & "2" & vbTab & "1.3" & vbTab & "-0.5" & vbCrLf & "8" & vbTab & "1PLM" & vbTab & "2" & vbTab & "0.25" & vbCrLf)))
                Assert.Equal(2, f.m)
                Assert.Equal({1.3F, -0.5F, 1.0F, 0.25F}, {f.a(1, 1), f.b(1, 1), f.a(2, 1), f.b(2, 1)})
                ' The list line adds content area 1 as the second field and ends with a tab.
                Assert.Equal("1" & vbTab & "1" & vbTab & "2PLM" & vbTab & "2" & vbTab & "1.300" & vbTab & "-0.500" & vbTab, f.ItemBox.Items(0))

                ' With content 1 + i Mod 2, odd items go to area 2 and even items to area 1.
                Dialogs(Sub() f.ToolStripMenuItem6.PerformClick(), FileAnswer(TempFile("long.wgix", Bank(25, Function(i) 1 + i Mod 2))))
                Dim lines = f.ItemBox.Items.Cast(Of String).ToArray
                Assert.Equal(25, lines.Length)
                ' Item 25 has x = 1, so b = -2 + 4 = 2.
                Assert.Equal(2.0F, f.b(25, 1))

                ' Both save menu items must write a file that reopens to exactly the same list
                ' lines.
                For Each menuItem In {f.ToolStripMenuItem11, f.ItemToolStripMenuItem1}
                    Dim target = TempFile("saved.wgix")
                    If File.Exists(target) Then File.Delete(target)
                    Dialogs(Sub() menuItem.PerformClick(), FileAnswer(target))
                    Dialogs(Sub() f.ToolStripMenuItem6.PerformClick(), FileAnswer(target))
                    Assert.Equal(lines, f.ItemBox.Items.Cast(Of String).ToArray)
                Next

                ' Dialogs reports the Open file dialog first and then the ERROR raised by the
                ' unreadable a value.
                Assert.Equal({"Open", "ERROR"}, Dialogs(Sub() f.ToolStripMenuItem6.PerformClick(), FileAnswer(TempFile("bad.wgi", "1" & vbTab & "3PLM" & vbTab & "2" & vbTab & "x" & vbCrLf))))
                Assert.Contains("abnormalities in the item file", f.TextBox100.Text)
            End Sub)
    End Sub

    <Fact>
    Sub EditingThetasUpdatesTheDescriptives()
        WithForm(
            Sub(f)
                Dialogs(Sub() f.ToolStripMenuItem5.PerformClick(), FileAnswer(TempFile("edit.wge", "1" & vbTab & "0" & vbCrLf & "2" & vbTab & "1" & vbCrLf & "3" & vbTab & "2" & vbCrLf)))
                ' The thetas 0, 1 and 2 give a mean of 1.
                Assert.Equal("Mean = 1.000", f.Label35.Text)
                f.ThetaGrid.Rows(0).Cells(1).Value = "3"
                ' Editing row 0 to 3 gives 3, 1 and 2, and the mean is recomputed at once to 2.
                Assert.Equal("Mean = 2.000", f.Label35.Text)

                f.ThetaGrid.CurrentCell = f.ThetaGrid.Rows(2).Cells(0)
                ' The protected OnDoubleClick is reached through reflection. With the current cell
                ' in row 2 it removes that examinee, leaving 3 and 1: N = 2 and the mean stays 2.
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.ThetaGrid, {New MouseEventArgs(MouseButtons.Right, 2, 5, 5, 0)})
                Assert.Equal(2, f.n)
                Assert.Equal("Mean = 2.000", f.Label35.Text)
                Assert.Equal("N = 2", f.Label21.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ParscaleItemsAreImported()
        WithForm(
            Sub(f)
                ' Each item line holds a name, a category field, and three numbers in 10-column
                ' fields separated by 10 spaces, which the import reads as a, b and c.
                Dim par = {"PARSCALE", "", "        " & "    1" & "    2" & "    1", "    2", "",
                           "ITEM0001" & "    2" & "    " & "     1.200" & Space(10) & "    -0.500" & Space(10) & "     0.150",
                           "ITEM0002" & "    2" & "    " & "     0.900" & Space(10) & "     1.000" & Space(10) & "     0.000",
                           "", ""}
                Dialogs(Sub() f.ToolStripMenuItem2.PerformClick(), FileAnswer(TempFile("import.par", String.Join(vbCrLf, par) & vbCrLf)))
                ' Unlike the .wgi reader, the PARSCALE import keeps the item name as the first
                ' field and marks every item 3PLM.
                Assert.Equal({"ITEM0001" & vbTab & "3PLM" & vbTab & "2" & vbTab & "1.200" & vbTab & "-0.500" & vbTab & "0.150" & vbTab,
                              "ITEM0002" & vbTab & "3PLM" & vbTab & "2" & vbTab & "0.900" & vbTab & "1.000" & vbTab & "0.000" & vbTab},
                             f.ItemBox.Items.Cast(Of String).ToArray)

                ' 30 blocks fill one size line exactly.
                Dim blocks = {"PARSCALE", "", "        " & "   30" & "   30" & "    1", String.Concat(Enumerable.Repeat("    1", 30)), ""}.Concat(
                    Enumerable.Range(1, 30).SelectMany(Function(i) {"ITEM" & Format(i, "0000") & "    2" & "    " & "     1.000" & Space(10) & "     0.500" & Space(10) & "     0.200", "", ""}))
                ' Here each of the 30 item lines is followed by two blank lines.
                Dialogs(Sub() f.ToolStripMenuItem2.PerformClick(), FileAnswer(TempFile("blocks.par", String.Join(vbCrLf, blocks) & vbCrLf)))
                Assert.Equal(30, f.ItemBox.Items.Count)
                ' Reaching ITEM0030 as the 30th entry shows that the reader stayed aligned across
                ' all the blocks.
                Assert.StartsWith("ITEM0030" & vbTab & "3PLM", CStr(f.ItemBox.Items(29)))
            End Sub)
    End Sub
End Class
