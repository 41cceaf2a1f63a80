''' <summary>
''' Drives form1's stage tab: an item file is read through the private ReadInItem, then module and
''' target-TIF files are read through buttons whose file dialogs FileAnswer fills in. The tests
''' check the summary in TextBox26 and the form's stage, module-size and target arrays, and they
''' check error paths by the window captions that Dialogs collects.
''' </summary>
Public Class StructureTests
    <Fact>
    Sub ModuleFileFillsStagesAndModules()
        WithForm(
            Sub(f)
                Invoke(f, "ReadInItem", TempFile("structure.wgix", Bank(25)))
                ' The buttons clicked below sit on tab 1, so that tab must be selected before they
                ' can be clicked.
                f.TabControl1.SelectedIndex = 1
                Dialogs(Sub() f.Button14.PerformClick(), FileAnswer(TempFile("structure.mgm", ThreeStages)))
                Assert.Contains("Total # of Stages: 3", f.TextBox26.Text)
                Assert.Contains("Total # of Modules: 5", f.TextBox26.Text)
                Assert.Contains(" Stage   2 (2 modules): 2,3", f.TextBox26.Text)
                Assert.Contains(" Module   2 (5 items): Mean(A)= 0.83, SD(A)= 0.03, Mean(B)= -1.67, SD(B)= 0.26", f.TextBox26.Text)
                ' Stage numbers are read module by module, in stage order: one module in stage 1
                ' and two each in stages 2 and 3 gives 1,2,2,3,3, which matches the 5 modules
                ' reported.
                Assert.Equal({1, 2, 2, 3, 3}, f.Stages.SelectMany(Function(s) s.moduleList).Select(Function(md) md.stageNumber).ToArray)

                ' After this edit the module text refers to item 99, and Button13 must reject it
                ' with one Error box.
                f.TextBox24.Text = f.TextBox24.Text.Replace("21,22", "21,99")
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button13.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Sub TargetTifFileFillsTheShapingTargets()
        WithForm(
            Sub(f)
                f.TabControl1.SelectedIndex = 1
                f.RadioButton62.Checked = True
                Assert.Equal({"Error"}, Dialogs(Sub() f.Button15.PerformClick()))
                Dialogs(Sub() f.Button16.PerformClick(), FileAnswer(TempFile("bad.mgt", "1:4" & vbCrLf & "no targets" & vbCrLf)))
                Assert.Contains("abnormalities in the stage data file", f.TextBox100.Text)
                ' The first lines give stage:size and the later lines give stage:values. So "2:6"
                ' sets moduleSize(2) to 6, and targetTIFs(2,1) takes 4.5, the second number on the
                ' "2:" line.
                Dialogs(Sub() f.Button16.PerformClick(), FileAnswer(TempFile("targets.mgt", "1:4" & vbCrLf & "2:6" & vbCrLf & "(-1,1,3)" & vbCrLf & "1:2,3,2" & vbCrLf & "2:3,4.5,3" & vbCrLf)))
                Assert.Contains("Total # of Stages: 2", f.TextBox26.Text)
                Assert.Equal({4, 6}, {f.moduleSize(1), f.moduleSize(2)})
                Assert.Equal(4.5F, f.targetTIFs(2, 1))
            End Sub)
    End Sub
End Class
