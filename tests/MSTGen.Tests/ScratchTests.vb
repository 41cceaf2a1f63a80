Imports MSTGen

Public Class ScratchTests
    <Fact>
    Sub Flow()
        WithForm(
            Sub(f)
                f.TextBox_n.Text = "50" : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
                Console.WriteLine("J2 dialogs: " & String.Join("|", Dialogs(Sub() f.Button5.PerformClick())))
                Console.WriteLine("rows " & f.ThetaGrid.Rows.Count & " " & f.Label35.Text & " " & f.Label36.Text)
                f.TextBox_m.Text = "25"
                f.ComboBox2.Text = "Normal" : f.TextBox1.Text = "1" : f.TextBox5.Text = "0.2"
                f.ComboBox4.Text = "Normal" : f.TextBox10.Text = "0" : f.TextBox2.Text = "1"
                f.ComboBox5.Text = "Uniform" : f.TextBox7.Text = "0" : f.TextBox6.Text = "0.2"
                Console.WriteLine("J4 dialogs: " & String.Join("|", Dialogs(Sub() f.Button3.PerformClick())))
                Console.WriteLine("items " & f.ItemBox.Items.Count & " pool " & f.Itempool.Count & " " & f.Label37.Text)
                Console.WriteLine(f.ItemBox.Items(0))
                Dim mgm = TempFile("a.mgm", "1:1" & vbCrLf & "2:2,3" & vbCrLf & "3:4,5" & vbCrLf & "MI" & vbCrLf & "1:1,2,3,4,5" & vbCrLf & "2:6,7,8,9,10" & vbCrLf & "3:11,12,13,14,15" & vbCrLf & "4:16,17,18,19,20" & vbCrLf & "5:21,22,23,24,25" & vbCrLf)
                Console.WriteLine("J12 dialogs: " & String.Join("|", Dialogs(Sub() Invoke(f, "ReadInModuleFile", mgm))))
                Console.WriteLine(f.TextBox26.Text)
                f.TabControl1.SelectedIndex = 2 : f.RadioButton11.Checked = True
                f.CheckBox99.Checked = True : f.CheckBox91.Checked = True : f.CheckBox92.Checked = True : f.CheckBox93.Checked = True : f.CheckBox96.Checked = True
                f.CheckBox7.Checked = True : f.TextBox18.Text = "123"
                f.TextBox4.Text = TempFile("run1.txt")
                Console.WriteLine("J15 dialogs: " & String.Join("|", Dialogs(Sub() f.Button1.PerformClick())))
                Console.WriteLine(f.TextBox100.Text)
                For Each fn In Directory.GetFiles(Path.GetDirectoryName(f.TextBox4.Text), "run1*")
                    Console.WriteLine("== " & fn) : Console.WriteLine(String.Join(vbLf, File.ReadAllLines(fn).Take(6)))
                Next
            End Sub)
    End Sub
End Class
