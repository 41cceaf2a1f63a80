''' <summary>
''' Checks that a syntax file of "name = value" lines, opened from ToolStripMenuItem7, sets up form1
''' so that a run writes the same output as the run configured by hand in SetByHand. It also checks
''' that a cue file, opened from ToolStripMenuItem8, runs each syntax file it lists. The tests also
''' check the error captions and messages for an unknown control name and a missing cue entry.
''' </summary>
Public Class SyntaxTests
    Private Shared Function Syntax(ByVal name As String, ByVal out As String) As String
        ' The syntax file points at the hand.* files written during the hand-set run, and only the
        ' output path changes; TempFile without text returns a path and writes nothing.
        Return TempFile(name, String.Join(vbCrLf, {
            "' the same run as set by hand",
            "readinability = " & TempFile("hand.wge"),
            "ReadInItem = " & TempFile("hand.wgix"),
            "ReadInModuleFile = " & TempFile("hand.mgm"),
            "RadioButton11 = True",
            "CheckBox7 = True",
            "TextBox18 = 2024",
            "TextBox4 = " & TempFile(out)}) & vbCrLf)
    End Function

    Private Shared Function SetByHand(ByVal f As form1) As String
        Prepare(f, 20, Bank(25), ThreeStages, "hand")
        f.RadioButton11.Checked = True
        Run(f)
        ' Saves the ThetaGrid pairs, tab-separated and without the new-row placeholder, as the
        ' hand.wge file that the syntax file names under readinability.
        File.WriteAllLines(TempFile("hand.wge"), f.ThetaGrid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & vbTab & CStr(r.Cells(1).Value)).ToArray)
        f.ToolStripMenuItem3.PerformClick()
        f.RadioButton14.Checked = True
        Return File.ReadAllText(TempFile("hand.txt"))
    End Function

    <Fact>
    Sub SyntaxFileSetsTheFormForTheSameRun()
        WithForm(
            Sub(f)
                Dim byHand = SetByHand(f)
                ' A single "Open" caption means loading the syntax file raised no message box.
                Assert.Equal({"Open"}, Dialogs(Sub() f.ToolStripMenuItem7.PerformClick(), FileAnswer(Syntax("run.mgs", "syntax.txt"))))
                Assert.Equal(TempFile("syntax.txt"), f.TextBox4.Text)
                Run(f)
                Assert.Equal(byHand, File.ReadAllText(TempFile("syntax.txt")))

                Dim bad = TempFile("bad.mgs", "CheckBox7 = True" & vbCrLf & "NoSuchControl = 1" & vbCrLf)
                ' An unknown control name adds an MSTGen box and a report in TextBox100.
                Assert.Equal({"Open", "MSTGen"}, Dialogs(Sub() f.ToolStripMenuItem7.PerformClick(), FileAnswer(bad)))
                Assert.Contains("abnormalities in the syntax file", f.TextBox100.Text)
            End Sub)
    End Sub

    <Fact>
    Sub CueFileRunsEachSyntaxFile()
        WithForm(
            Sub(f)
                Dim byHand = SetByHand(f)
                Syntax("cue1.mgs", "cue1.txt") : Syntax("cue2.mgs", "cue2.txt")
                ' Old outputs are removed so that the comparisons below can only read files this
                ' cue run wrote.
                For Each old In {"cue1.txt", "cue2.txt"}
                    File.Delete(TempFile(old))
                Next
                ' The cue entries are bare names of files in the cue file's own folder.
                Dim cue = TempFile("runs.cue", "cue1.mgs" & vbCrLf & "cue2.mgs" & vbCrLf)
                Assert.Equal({"Open"}, Dialogs(Sub() f.ToolStripMenuItem8.PerformClick(), FileAnswer(cue)))
                Assert.Equal(byHand, File.ReadAllText(TempFile("cue1.txt")))
                Assert.Equal(byHand, File.ReadAllText(TempFile("cue2.txt")))

                Dim missing = TempFile("missing.cue", "cue1.mgs" & vbCrLf & "nowhere.mgs" & vbCrLf)
                ' A cue entry that names no file adds one Error box.
                Assert.Equal({"Open", "Error"}, Dialogs(Sub() f.ToolStripMenuItem8.PerformClick(), FileAnswer(missing)))
            End Sub)
    End Sub
End Class
