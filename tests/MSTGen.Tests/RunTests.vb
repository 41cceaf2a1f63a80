''' <summary>
''' These tests run whole simulations. Prepare and Run do the setup on banks and module files from
''' Data, and the tests read the tab-separated result rows and the files written beside the output
''' path. Column 1 is the true theta, 2 the test length, 3 the estimate, 4 its SEE, 5 the modules
''' taken, 6 a number-right score and 7 the 0/1 response string. Column 8 is read as item numbers
''' when CheckBox91 is set and as interim thetas when CheckBox92 is set. Every run uses seed 2024,
''' so the tests compare runs with and without an option on the same examinees.
''' </summary>
Public Class RunTests
    ''' <summary>
    ''' CDbl is applied to one field of every row, so a non-numeric field throws.
    ''' </summary>
    Private Shared Function Column(ByVal rows As List(Of String()), ByVal index As Integer) As Double()
        Return rows.Select(Function(r) CDbl(r(index))).ToArray
    End Function

    ''' <summary>
    ''' Module numbers in the module file start at 1, while Modules is indexed from 0; the form's a,
    ''' b and c arrays and targetTIFs are passed through.
    ''' </summary>
    Private Shared Function Information(ByVal f As form1, ByVal aModule As Integer, ByVal theta As Double) As Double
        Return f.Modules(aModule - 1).computeSumOfModuleInformation(f.Modules(aModule - 1), CSng(theta), 0, 0, 0, f.a, f.b, f.c, f.targetTIFs)
    End Function

    <Fact>
    Sub RoutedRunWritesItsFilesAndRepeatsWithTheSeed()
        WithForm(
            Sub(f)
                Prepare(f, 40, Bank(25), ThreeStages, "routed")
                f.RadioButton11.Checked = True
                For Each option1 In {f.CheckBox91, f.CheckBox92, f.CheckBox93, f.CheckBox96, f.CheckBox99}
                    option1.Checked = True
                Next
                Dim rows = Run(f)
                Assert.Equal(40, rows.Count)
                ' ThreeStages gives every path three modules of five items, so each test length is
                ' 15.
                Assert.All(rows, Sub(r) Assert.Equal("15", r(2)))
                ' The .SCU file has one line per bank item, 25 in all, and the .DAT file one line
                ' per examinee, 40 in all.
                Assert.Equal(25, File.ReadAllLines(Beside(f, ".SCU")).Length)
                Assert.Equal(40, File.ReadAllLines(Beside(f, ".DAT")).Length)
                Assert.Contains("SEED value of 2024 was used.", File.ReadAllText(Beside(f, ".LOG")))

                ' The overall bias is the mean of estimate minus true theta over all examinees.
                Dim stats = File.ReadAllLines(Beside(f, "_ErrStats.txt"))
                Assert.Equal("N = 40", stats(0))
                ' The bias is taken from columns 3 and 1 and compared, to two decimals, with the
                ' number after "=" in the second line.
                Dim bias = Column(rows, 3).Zip(Column(rows, 1), Function(est, truth) est - truth).Average
                Assert.Equal(bias, CDbl(stats(1).Split("="c)(1)), 2)
                ' The tab fields after the label, with blanks dropped, add up to N, so each
                ' examinee is counted once.
                Assert.Equal(40, stats.First(Function(l) l.StartsWith("# of Cases")).Split(CChar(vbTab)).Skip(1).Where(Function(x) x <> "").Sum(Function(x) CInt(x)))

                Dim first = File.ReadAllText(f.TextBox4.Text)
                Run(f)
                ' With the same seed, a second run writes a byte-identical output file.
                Assert.Equal(first, File.ReadAllText(f.TextBox4.Text))

                ' Two replications double the rows to 80 and write a _2.DAT file for the second.
                f.CheckBox3.Checked = True : f.TextBox3.Text = "2"
                rows = Run(f)
                Assert.Equal(80, rows.Count)
                Assert.True(File.Exists(Beside(f, "_2.DAT")))

                f.CheckBox1.Checked = True
                rows = Run(f)
                ' Column 0 splits the rows into two groups of 40, and the two groups must not
                ' share the same column 2 sequence.
                Assert.Equal({40, 40}, rows.GroupBy(Function(r) r(0)).Select(Function(g) g.Count))
                Assert.NotEqual(rows.Take(40).Select(Function(r) r(2)), rows.Skip(40).Select(Function(r) r(2)))
            End Sub)
    End Sub

    <Fact>
    Sub EveryEstimationAndModuleSelectionRuns()
        WithForm(
            Sub(f)
                Prepare(f, 30, Bank(25), ThreeStages, "each")
                ' The loops cover all 12 pairs of estimation method and module selection, and each
                ' must give 30 rows with bounded estimates.
                For Each estimation In {f.RadioButton43, f.RadioButton44, f.RadioButton45, f.RadioButton46}
                    For Each selection In {f.RadioButton11, f.RadioButton14, f.RadioButton15}
                        estimation.Checked = True : selection.Checked = True
                        Dim rows = Run(f)
                        Assert.Equal(30, rows.Count)
                        Assert.All(Column(rows, 3), Sub(est) Assert.InRange(est, -11, 11))
                    Next
                Next
                ' MLEF's fences stand 3.5 prior SDs around the prior mean, not at the mean and SD.
                f.RadioButton46.Checked = True : f.RadioButton11.Checked = True
                ' True thetas of 6 and -6 for the first two examinees must give estimates past 2.5
                ' and -2.5.
                f.ThetaGrid.Rows(0).Cells(1).Value = "6" : f.ThetaGrid.Rows(1).Cells(1).Value = "-6"
                Dim fenced = Column(Run(f), 3)
                Assert.True(fenced(0) > 2.5 And fenced(1) < -2.5)
                Invoke(f, "ReadInItem", TempFile("each-d.wgix", DBank(25)))
                ' The module layout is read again after the D-scoring bank, in the same order
                ' Prepare uses.
                Invoke(f, "ReadInModuleFile", TempFile("each.mgm", ThreeStages))
                For Each selection In {f.RadioButton121, f.RadioButton122}
                    selection.Checked = True
                    ' D-scoring estimates are weighted proportions, so they stay between 0 and 1.
                    Assert.All(Column(Run(f), 3), Sub(est) Assert.InRange(est, 0, 1))
                Next
            End Sub)
    End Sub

    <Fact>
    Sub ModulesAreChosenByTheirCriterion()
        WithForm(
            Sub(f)
                Prepare(f, 40, Bank(25), ThreeStages, "criterion")
                f.CheckBox92.Checked = True
                ' Nearness is the negative gap between a module's mean b and theta, so a larger
                ' value is better, as with information.
                Dim nearness As Func(Of Integer, Double, Double) = Function(md, theta) -Math.Abs(f.Modules(md - 1).Mean_b - theta)
                ' Each selection radio button is paired with the criterion it should maximise:
                ' information for RadioButton11 and nearness for RadioButton14.
                For Each pair In {(f.RadioButton11, New Func(Of Integer, Double, Double)(Function(md, theta) Information(f, md, theta))), (f.RadioButton14, nearness)}
                    pair.Item1.Checked = True
                    For Each r In Run(f)
                        Dim path = r(5).Split(","c).Select(Function(x) CInt(x)).ToArray
                        ' interim(k) is the estimate after k stages, and interim(0) is the
                        ' starting theta, so interim(1) routes into stage 2.
                        Dim interim = r(8).Split(","c).Select(Function(x) CDbl(x)).ToArray
                        For Each stage In {2, 3}
                            Dim others = f.Stages(stage - 1).moduleList.Select(Function(md) md.moduleIndex)
                            Dim chosen = pair.Item2(path(stage - 1), interim(stage - 1))
                            ' The module taken at stage 2 or 3 must score at least as high as
                            ' every module of that stage, within 0.01, at the theta used for
                            ' routing.
                            Assert.All(others, Sub(other) Assert.True(chosen >= pair.Item2(other, interim(stage - 1)) - 0.01))
                        Next
                    Next
                Next
            End Sub)
    End Sub

    <Fact>
    Sub DScoringDividesByTheDeltasOfThePathOrOfTheHardestPath()
        WithForm(
            Sub(f)
                Prepare(f, 30, DBank(25), ThreeStages, "dscore")
                f.RadioButton121.Checked = True : f.CheckBox91.Checked = True
                ' These are DBank's deltas: item 1 has 0.1 and item 25 has 0.9.
                Dim delta = Function(item As Integer) 0.1 + 0.8 * (item - 1) / 24
                For Each hardest In {False, True}
                    f.CheckBox9.Checked = hardest
                    For Each r In Run(f)
                        Dim items = r(8).Split(","c).Select(Function(x) CInt(x)).ToArray
                        ' Each character of column 7 is the response to the item in the same
                        ' position in column 8, and right answers add that item's delta.
                        Dim score = Enumerable.Range(0, items.Length).Sum(Function(k) CInt(r(7).Substring(k, 1)) * delta(items(k)))
                        ' The hardest path takes modules 1, 3 (items 21-25) and 5 (items 16-20).
                        Dim total = If(hardest, Enumerable.Range(11, 5).Concat(Enumerable.Range(16, 10)).Sum(delta), items.Sum(delta))
                        ' For the hardest path the total is the sum of deltas for items 11 to 25.
                        ' The sum of (i - 1) there is 255, so the total is 1.5 + 0.8 × 255/24 =
                        ' 10.0. An examinee on an easier path therefore scores below 1 even when
                        ' every answer is right.
                        Assert.Equal(score / total, CDbl(r(3)), 2)
                        ' The SEE of a weighted proportion shrinks with the total delta.
                        Assert.InRange(CDbl(r(4)), 0, 0.5 * Math.Sqrt(items.Sum(Function(item) delta(item) ^ 2)) / items.Sum(delta) + 0.001)
                    Next
                Next
                ' The path names list every prefix of every route in this order: module 1, then 1
                ' with 2 or 3, then each of those with 4 or 5.
                Assert.Equal({"1", "1,2", "1,3", "1,2,4", "1,3,4", "1,2,5", "1,3,5"}, f.PathList.Select(Function(aPath) aPath.pathName))
            End Sub)
    End Sub

    <Fact>
    Sub ShapedRunBuildsModulesFromTheBank()
        WithForm(
            Sub(f)
                Prepare(f, 20, Bank(25), ThreeStages, "shaped")
                f.RadioButton62.Checked = True : f.RadioButton11.Checked = True : f.CheckBox91.Checked = True
                ' RadioButton62 builds the modules from the bank using this stage file, and each
                ' test comes out 8 items long.
                Invoke(f, "ReadInStageFile", TempFile("shaped.mgt", "1:4" & vbCrLf & "2:4" & vbCrLf & "(-1,1,3)" & vbCrLf & "1:2,3,2" & vbCrLf & "2:3,4,3" & vbCrLf))
                f.TextBox623.Text = "30"
                For Each r In Run(f)
                    Assert.Equal("8", r(2))
                    Dim items = r(8).Split(","c)
                    ' With TextBox623 at 30, no item from the first four recurs in the last four.
                    Assert.Empty(items.Take(4).Intersect(items.Skip(4)))
                Next
                f.TextBox623.Text = "1"
                ' With TextBox623 at 1, all eight items in each test are distinct.
                Assert.All(Run(f), Sub(r) Assert.Equal(8, r(8).Split(","c).Distinct.Count))
            End Sub)
    End Sub

    <Fact>
    Sub ContentScriptDecidesTheShapedItems()
        WithForm(
            Sub(f)
                ' Even items are in content area 1 and odd items in area 2.
                Prepare(f, 20, Bank(25, Function(i) 1 + i Mod 2), ThreeStages, "content")
                f.RadioButton62.Checked = True : f.RadioButton11.Checked = True : f.CheckBox91.Checked = True
                Invoke(f, "ReadInStageFile", TempFile("content.mgt", "1:3" & vbCrLf & "2:3" & vbCrLf & "(-1,1,3)" & vbCrLf & "1:2,3,2" & vbCrLf & "2:3,4,3" & vbCrLf))
                f.TextBox623.Text = "10"
                Reveal(f.Button6)
                ' A script file that holds only the word areas is refused with an MSTGen dialog
                ' after the Open dialog.
                Assert.Equal({"Open", "MSTGen"}, Dialogs(Sub() f.Button6.PerformClick(), FileAnswer(TempFile("bad.scc", "areas" & vbCrLf))))
                Dialogs(Sub() f.Button6.PerformClick(), FileAnswer(TempFile("even.scc", "script" & vbCrLf & "1" & vbTab & "1" & vbCrLf & "2" & vbTab & "1" & vbCrLf & ";" & vbCrLf)))
                Assert.Equal(2, f.ListBox1.Items.Count)
                Assert.True(f.RadioButton32.Checked)
                For Each r In Run(f)
                    ' Under this script every administered item is even-numbered, so all come from
                    ' area 1.
                    Assert.All(r(8).Split(","c), Sub(item) Assert.Equal(0, CInt(item) Mod 2))
                Next
                ' Weights listed for area 2, then area 1: the first item takes an area code as well,
                ' so the first two items of each test take different areas.
                Reveal(f.Button6)
                Dialogs(Sub() f.Button6.PerformClick(), FileAnswer(TempFile("weights.scc", "weight" & vbCrLf & "2" & vbTab & "1" & vbCrLf & "1" & vbTab & "1" & vbCrLf & ";" & vbCrLf)))
                Assert.True(f.RadioButton33.Checked)
                For Each r In Run(f)
                    ' The area of each of the first two items is recomputed here as 1 + item Mod
                    ' 2.
                    Dim areas = r(8).Split(","c).Take(2).Select(Function(item) 1 + CInt(item) Mod 2).ToArray
                    Assert.NotEqual(areas(0), areas(1))
                Next
            End Sub)
    End Sub

    <Fact>
    Sub PretestItemsAreAdministeredAndWritten()
        WithForm(
            Sub(f)
                Prepare(f, 25, Bank(25), ThreeStages, "pretest")
                f.RadioButton11.Checked = True
                Reveal(f.RadioButton2)
                f.RadioButton2.Checked = True
                Dialogs(Sub() f.Button8.PerformClick(), FileAnswer(TempFile("pretest.wgix", Bank(10))))
                ' The pretest list holds all 10 items of the second bank.
                Assert.Equal(10, f.ListBox2.Items.Count)
                f.TextBox12.Text = "4"
                Run(f)
                Dim lines = File.ReadAllLines(Beside(f, ".SCP"))
                Assert.Equal(25, lines.Length)
                ' The .SCP file has one line per examinee. Its last 10 columns, one per pretest
                ' item, hold exactly 4 non-blank marks, matching TextBox12.
                Assert.All(lines, Sub(l) Assert.Equal(4, l.Substring(l.Length - 10).Count(Function(ch) ch <> " "c)))
            End Sub)
    End Sub

    <Fact>
    Sub ExposureParametersAndPreviousUsageAreLoaded()
        WithForm(
            Sub(f)
                Prepare(f, 10, Bank(25), ThreeStages, "exposure")
                f.RadioButton11.Checked = True
                f.RadioButton22.Checked = True : f.RadioButton221.Checked = True
                ' Item i has an exposure parameter of i/50, so item 15 has 0.30.
                f.TextBox19.Text = TempFile("exposure.sce", String.Join(vbCrLf, Enumerable.Range(1, 25).Select(Function(i) i & vbTab & Format(i / 50, "0.00"))) & vbCrLf)
                f.CheckBox6.Checked = True
                ' Item i has a previous usage of 3i, so item 15 has 45.
                f.TextBox17.Text = TempFile("usage.scu", String.Join(vbCrLf, Enumerable.Range(1, 25).Select(Function(i) i & vbTab & i * 3 & vbTab & "0")) & vbCrLf)
                Run(f)
                Assert.Contains("item exposure parameters from", f.TextBox100.Text)
                Assert.Contains("previous item usage information from", f.TextBox100.Text)
                Assert.Equal(0.3, f.PAS(15), 5)
                Assert.Equal(45, f.prevItemUsage(15))
                ' A second run with the same files loaded must also complete.
                Run(f)

                f.RadioButton22.Checked = False
                ' A usage line with a space where a tab belongs makes Run Simulation show Error.
                f.TextBox17.Text = TempFile("usage-bad.scu", "1 5" & vbCrLf)
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button1.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Sub DifPoolMakesTheItemsHarder()
        WithForm(
            Sub(f)
                ' A single stage with one module of all 25 items gives every examinee the same
                ' items.
                Dim oneStage = "1:1" & vbCrLf & "MI" & vbCrLf & "1:" & String.Join(",", Enumerable.Range(1, 25)) & vbCrLf
                Prepare(f, 40, Bank(25), oneStage, "dif")
                f.RadioButton11.Checked = True
                Dim plain = Column(Run(f), 6)
                ' Field 5, the b parameter, is raised by 1.5 on every item of the DIF pool.
                Dim harder = String.Join(vbCrLf, Bank(25).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Select(
                    Function(l) String.Join(vbTab, l.Split(CChar(vbTab)).Select(Function(x, k) If(k = 5, Format(CDbl(x) + 1.5, "0.000"), x)))))
                Reveal(f.Button9)
                Dialogs(Sub() f.Button9.PerformClick(), FileAnswer(TempFile("harder.wgix", harder & vbCrLf)))
                f.CheckBox4.Checked = True
                Dim withDif = Column(Run(f), 6)
                Assert.Contains("DIF/drift item data file", f.TextBox100.Text)
                ' Under the same seed, every examinee's score with the harder pool is at most the
                ' plain score, and the total is lower.
                Assert.All(Enumerable.Range(0, 40), Sub(k) Assert.True(withDif(k) <= plain(k)))
                Assert.True(withDif.Sum < plain.Sum)
                Assert.True(f.CheckBox401.Enabled)
                f.CheckBox401.Checked = True : f.TextBox401.Text = "20"
                Dim firstOnly = Column(Run(f), 6)
                ' Limiting DIF to the first 20 examinees lets the last 20 score over 20 points
                ' more in total.
                Assert.True(firstOnly.Skip(20).Sum > withDif.Skip(20).Sum + 20)
                ' A DRFM3 pool whose guessing is 0.980 is answered right almost always.
                f.CheckBox401.Checked = False
                Invoke(f, "ReadInItem", TempFile("dif-d.wgix", DBank(25)))
                f.RadioButton121.Checked = True : f.CheckBox91.Checked = True
                ' Only the field written as 0.000 between tabs changes; b and delta start at
                ' 0.100, so they never match.
                Dim guessing = DBank(25).Replace(vbTab & "0.000" & vbTab, vbTab & "0.980" & vbTab)
                Dialogs(Sub() f.Button9.PerformClick(), FileAnswer(TempFile("guessing.wgix", guessing)))
                Dim responses = String.Concat(Run(f).Select(Function(r) r(7)))
                ' More than 90% of all response characters must be 1.
                Assert.True(responses.Count(Function(ch) ch = "1"c) > 0.9 * responses.Length)
            End Sub)
    End Sub

    <Fact>
    Sub TimeSlotsKeepEachExamineesThetaAndDifGroup()
        WithForm(
            Sub(f)
                Prepare(f, 40, Bank(25), ThreeStages, "slots")
                For k = 0 To 39
                    ' The first 10 examinees get theta -3 and the rest get 3.
                    f.ThetaGrid.Rows(k).Cells(1).Value = If(k < 10, "-3", "3")
                Next
                f.RadioButton11.Checked = True : f.CheckBox91.Checked = True : f.TextBox61.Text = "10"
                Dim plain = Run(f).Select(Function(r) r(7)).ToArray
                ' Examinees 11 to 40, at theta 3, answer at least 8 of their 15 items right.
                Assert.All(plain.Skip(10), Sub(answers) Assert.True(answers.Count(Function(ch) ch = "1"c) >= 8))
                ' With DIF for the first 20 only, examinees 21-40 answer at every stage as without it.
                Reveal(f.Button9)
                ' The DIF pool raises every c value from 0.100 to 0.999.
                Dialogs(Sub() f.Button9.PerformClick(), FileAnswer(TempFile("slots-dif.wgix", Bank(25).Replace(vbTab & "0.100", vbTab & "0.999"))))
                f.CheckBox4.Checked = True : f.CheckBox401.Checked = True : f.TextBox401.Text = "20"
                Assert.Equal(plain.Skip(20), Run(f).Skip(20).Select(Function(r) r(7)))
            End Sub)
    End Sub

    <Fact>
    Sub InitialThetasComeFromTheFile()
        WithForm(
            Sub(f)
                Prepare(f, 15, Bank(25), ThreeStages, "initial")
                f.RadioButton11.Checked = True : f.CheckBox92.Checked = True
                f.RadioButton47.Checked = True
                Reveal(f.Button11)
                ' Examinee i starts at i/10 - 0.8, from -0.7 up to 0.7, and the first interim
                ' value must match it to three decimals.
                Dialogs(Sub() f.Button11.PerformClick(), FileAnswer(TempFile("initial.wge", String.Join(vbCrLf, Enumerable.Range(1, 15).Select(Function(i) i & vbTab & Format(i / 10 - 0.8, "0.0"))) & vbCrLf)))
                Dim rows = Run(f)
                Assert.All(Enumerable.Range(0, 15), Sub(k) Assert.Equal((k + 1) / 10 - 0.8, CDbl(rows(k)(8).Split(","c)(0)), 3))
            End Sub)
    End Sub

    <Fact>
    Sub AMistakenExamineeFileLeavesTheNextOpenAndRunWorking()
        WithForm(
            Sub(f)
                Prepare(f, 20, Bank(25), ThreeStages, "reopen")
                f.RadioButton11.Checked = True
                ' The examinee file with abc as its second theta is opened first and fails. The
                ' good file of 30 must still load afterwards and replace Prepare's 20 examinees.
                Dialogs(Sub() f.ToolStripMenuItem5.PerformClick(), FileAnswer(TempFile("reopen-bad.wge", "1" & vbTab & "0.5" & vbCrLf & "2" & vbTab & "abc" & vbCrLf)))
                Dialogs(Sub() f.ToolStripMenuItem5.PerformClick(), FileAnswer(TempFile("reopen.wge", String.Join(vbCrLf, Enumerable.Range(1, 30).Select(Function(i) i & vbTab & "0.5")) & vbCrLf)))
                Assert.Contains("30 examinees were loaded.", f.TextBox100.Text)
                Assert.Equal(30, Run(f).Count)
            End Sub)
    End Sub

    <Fact>
    Sub AMistakenRunLeavesTheNextRunWorking()
        WithForm(
            Sub(f)
                Prepare(f, 15, Bank(25), ThreeStages, "retry")
                f.RadioButton11.Checked = True : f.RadioButton47.Checked = True
                f.TextBox49.Text = TempFile("retry-short.wge", "1" & vbTab & "0" & vbCrLf)
                Reveal(f.Button1)
                ' An initial-theta file with one line for 15 examinees is refused with Error.
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button1.PerformClick()))
                f.TextBox49.Text = TempFile("retry.wge", String.Join(vbCrLf, Enumerable.Range(1, 15).Select(Function(i) i & vbTab & "0")) & vbCrLf)
                Dim right = f.TextBox4.Text
                f.TextBox4.Text = Path.Combine(Path.GetTempPath(), "mstgen-missing", "retry.txt")
                ' An output path in a directory that does not exist gives one dialog with an empty
                ' title, and Button1 is enabled again afterwards.
                Assert.Equal({""}, Dialogs(Sub() f.Button1.PerformClick()))
                Assert.True(f.Button1.Enabled)
                f.TextBox4.Text = right
                ' In this layout stage 2 offers no usable module, so the run stops at examinee 1,
                ' stage 2, and logs the message checked below.
                Invoke(f, "ReadInModuleFile", TempFile("retry-none.mgm", "1:1" & vbCrLf & "2:0" & vbCrLf & "MI" & vbCrLf & "1:1,2,3,4,5" & vbCrLf & "0:6,7,8,9,10" & vbCrLf))
                f.CheckBox96.Checked = True
                Assert.Equal({""}, Dialogs(Sub() f.Button1.PerformClick()))
                Assert.Contains("No eligible module available for 1th examinee at 2th stage", f.TextBox100.Text)
                Invoke(f, "ReadInModuleFile", TempFile("retry.mgm", ThreeStages))
                ' Once ThreeStages is restored, the next run completes for all 15 examinees.
                Assert.Equal(15, Run(f).Count)
            End Sub)
    End Sub
End Class
