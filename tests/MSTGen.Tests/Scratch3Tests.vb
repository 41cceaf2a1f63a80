Imports MSTGen

Public Class Scratch3Tests
    <Fact>
    Sub SaveDialog()
        WithForm(
            Sub(f)
                f.TextBox_n.Text = "5" : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
                Dialogs(Sub() f.Button5.PerformClick())
                Dim target = TempFile("save.wge")
                If File.Exists(target) Then File.Delete(target)
                Dim seen = Dialogs(Sub() f.ToolStripMenuItem10.PerformClick(),
                                   Sub(dlg)
                                       Console.WriteLine("dialog type " & dlg.GetType.FullName)
                                       For Each c As Control In dlg.Controls
                                           Console.WriteLine(" ctl " & c.GetType.Name & " " & c.Name & " " & c.Text)
                                       Next
                                   End Sub)
                Console.WriteLine(String.Join("|", seen) & " exists=" & File.Exists(target))
            End Sub)
    End Sub
End Class
