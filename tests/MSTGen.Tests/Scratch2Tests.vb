Imports MSTGen

Public Class Scratch2Tests
    Shared Function Items(n As Integer) As String
        Dim sb As New System.Text.StringBuilder
        For i = 1 To n
            sb.AppendLine(i & vbTab & "1" & vbTab & "DRFM3" & vbTab & "2" & vbTab & "1.5" & vbTab & Format(0.1 + 0.8 * (i - 1) / (n - 1), "0.000") & vbTab & "0" & vbTab & Format(0.2 + 0.6 * (i - 1) / (n - 1), "0.000"))
        Next
        Return sb.ToString
    End Function
    <Fact>
    Sub MstsAndDscoring()
        WithForm(
            Sub(f)
                f.TextBox_n.Text = "30" : f.RadioButton5.Checked = True : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
                Dialogs(Sub() f.Button5.PerformClick())
                Console.WriteLine("J8 " & String.Join("|", Dialogs(Sub() Invoke(f, "ReadInItem", TempFile("d.wgix", Items(25)))))) 
                Console.WriteLine(f.ItemBox.Items(0))
                Dim mgm = TempFile("d.mgm", "1:1" & vbCrLf & "2:2,3" & vbCrLf & "MI" & vbCrLf & "1:1,2,3,4,5" & vbCrLf & "2:6,7,8,9,10" & vbCrLf & "3:21,22,23,24,25" & vbCrLf)
                Invoke(f, "ReadInModuleFile", mgm)
                f.TabControl1.SelectedIndex = 2
                f.RadioButton121.Checked = True : f.CheckBox9.Checked = True : f.CheckBox99.Checked = True
                f.CheckBox7.Checked = True : f.TextBox18.Text = "7"
                f.TextBox4.Text = TempFile("ds.txt")
                Console.WriteLine("J15 D " & String.Join("|", Dialogs(Sub() f.Button1.PerformClick())))
                Console.WriteLine(f.TextBox100.Text)
                Console.WriteLine(String.Join(vbLf, File.ReadAllLines(f.TextBox4.Text).Take(4)))
                Console.WriteLine(String.Join(vbLf, File.ReadAllLines(TempFile("ds_ErrStats.txt"))))
                ' MST-S
                f.RadioButton62.Checked = True
                f.RadioButton11.Checked = True : f.CheckBox9.Checked = False
                Invoke(f, "ReadInStageFile", TempFile("s.mgt", "1:4" & vbCrLf & "2:4" & vbCrLf & "(-1,1,3)" & vbCrLf & "1:2,3,2" & vbCrLf & "2:3,4,3" & vbCrLf))
                Console.WriteLine(f.TextBox26.Text)
                f.TextBox623.Text = "20"
                f.TextBox4.Text = TempFile("ms.txt")
                Console.WriteLine("J16 " & String.Join("|", Dialogs(Sub() f.Button1.PerformClick())))
                Console.WriteLine(f.TextBox100.Text)
                Console.WriteLine(String.Join(vbLf, File.ReadAllLines(f.TextBox4.Text).Take(4)))
            End Sub)
    End Sub
End Class
